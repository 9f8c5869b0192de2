' A user control that shows and edits IPP authentication settings: an on/off flag, an
' authentication type, a user name, a password flag, a password and a realm. InitControl must run
' first: it loads the combo items, stores the parameter info and column titles, and hooks the
' combo handler. SetData copies a CIppAuthentication into the inputs, keeps a snapshot of it, and
' sets which inputs are enabled. GetData, GetValue and GetText read the settings back. A disabled
' input yields its snapshot value instead of the shown one, and a disabled control yields the
' whole snapshot. The input change handlers raise DataChanged.
Option Explicit On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Parameter

Namespace GUI.MdiChild.AdminSetting.UserControl
''' <summary>
''' IPP認証設定を表示するコントロール
''' </summary>
''' <remarks></remarks>
Public Class UCtlAdminIppAuthSetting

    ''' <summary>
    ''' Raised by each input's change handler with this control as sender. Because SetData assigns
    ''' Checked, SelectedValue and Text, loading data can raise it too whenever a loaded value
    ''' differs from the one shown.
    ''' </summary>
    Public Event DataChanged(sender As Object, e As EventArgs)

    ' 管理項目「IPP認証」文字列
    Private myAuthenticationTitle As String
    ''' <summary>
    ''' Column titles read from resources in InitControl; GetText writes them as "title=value"
    ''' labels.
    ''' </summary>
    Private myUserNameTitle As String
    Private myRealmTitle As String

    '外部クラス定義名称オブジェクト
    Private myParameterInfo As CParameterInfo

    '削除モード定義文字列情報オブジェクト
    Private myDispSpread As Boolean

#Region " 初期値 "
    ' 初期値
    Private myInitIsEnable As Boolean
    ''' <summary>
    ''' Snapshot written only by SetData. Getters return it for any input that the current mode has
    ''' disabled, and for every field when the control itself is disabled, so values hidden on
    ''' screen go back out unchanged.
    ''' </summary>
    Private myInitAuthenticationType As String
    Private myInitUserName As String
    Private myInitIsPasswordEnable As Boolean
    Private myInitPassword As String
    Private myInitRealm As String

#End Region

#Region " パブリック設定・取得処理 "
    ''' <summary>
    ''' 「設定する」の表示文字列の設定・取得
    ''' </summary>
    Public Property TitleDoSetting() As String
        Get
            ' The Title properties only read and write the Text of their label or checkbox; they
            ' hold no state of their own.
            Return chkDoSetting_Acs.Text
        End Get
        Set(ByVal value As String)
            chkDoSetting_Acs.Text = value
        End Set
    End Property
    ''' <summary>
    ''' 「認証方式」の表示文字列の設定・取得
    ''' </summary>
    Public Property TitleAuthMode() As String
        Get
            Return lblTitleName_Acs.Text
        End Get
        Set(ByVal value As String)
            lblTitleName_Acs.Text = value
        End Set
    End Property
    ''' <summary>
    ''' 「ユーザー名」の表示文字列の設定・取得
    ''' </summary>
    Public Property TitleUserName() As String
        Get
            Return lblUserName_Acs.Text
        End Get
        Set(ByVal value As String)
            lblUserName_Acs.Text = value
        End Set
    End Property

    ''' <summary>
    ''' 「パスワードあり」の表示文字列の設定・取得
    ''' </summary>
    Public Property TitleEnablePassword() As String
        Get
            Return chkEnablePassword_Acs.Text
        End Get
        Set(ByVal value As String)
            chkEnablePassword_Acs.Text = value
        End Set
    End Property
    ''' <summary>
    ''' 「パスワード」の表示文字列の設定・取得
    ''' </summary>
    Public Property TitlePassword() As String
        Get
            Return lblPassword_Acs.Text
        End Get
        Set(ByVal value As String)
            lblPassword_Acs.Text = value
        End Set
    End Property

    ''' <summary>
    ''' 「レルム」の表示文字列の設定・取得
    ''' </summary>
    Public Property TitleRealm() As String
        Get
            Return lblRealm_Acs.Text
        End Get
        Set(ByVal value As String)
            lblRealm_Acs.Text = value
        End Set
    End Property
    ''' <summary>
    ''' ヘルプ文字列の設定・取得
    ''' </summary>
    Public Property HelpText() As String
        Get
            Return lblDetail.Text
        End Get
        Set(value As String)
            lblDetail.Text = value
        End Set
    End Property

#End Region

#Region " パブリック関数 "
    ''' <summary>
    ''' 画面にﾃﾞｰﾀを表示します
    ''' </summary>
    ''' <param name="_IppAuthentication"></param>
    ''' <remarks></remarks>
    Public Sub SetData(ByVal _IppAuthentication As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.Parameter.CIppAuthentication)
        With _IppAuthentication
            chkDoSetting_Acs.Checked = .IsEnable
            ' The combo's SelectedValueChanged handler is attached in InitControl, so after that
            ' this assignment can also run SetUserEnabled and raise DataChanged.
            Me.cmbAuthenticationType.SelectedValue = .AuthenticationType
            Me.txtUserName.Text = .UserName
            Me.chkEnablePassword_Acs.Checked = .IsPasswordEnable
            Me.txtPassword.Text = .Password
            Me.txtRealm.Text = .Realm

            '初期値を保持
            Me.myInitIsEnable = .IsEnable
            ' Snapshot is stored before SetSettingEnabled runs below, so every fallback value is
            ' in place by the time enablement is decided.
            Me.myInitAuthenticationType = .AuthenticationType
            Me.myInitUserName = .UserName
            Me.myInitIsPasswordEnable = .IsPasswordEnable
            Me.myInitPassword = .Password
            Me.myInitRealm = .Realm

            ' Runs last so that enablement matches the loaded values. With IsEnable True it reads
            ' the combo value set above; with False it disables everything except the do-setting
            ' checkbox.
            SetSettingEnabled(.IsEnable)
        End With
    End Sub

    ''' <summary>
    ''' 表示中のコントロールの値またはデータクラスの値を返す
    ''' </summary>
    ''' <returns>認証種別</returns>
    ''' <remarks></remarks>
    Private Function GetDispAuthenticationType() As String

        ' A disabled combo means the control is switched off, so the loaded type is returned
        ' unchanged.
        If Me.cmbAuthenticationType.Enabled Then
            ' SelectedValue holds the setting string, not the display text; it is Nothing when no
            ' item is selected.
            Return CType(Me.cmbAuthenticationType.SelectedValue(), String)
        Else
            Return Me.myInitAuthenticationType
        End If

    End Function

    ''' <summary>
    ''' 表示中のコントロールの値またはデータクラスの値を返す
    ''' </summary>
    ''' <returns>認証ユーザー名</returns>
    ''' <remarks></remarks>
    Private Function GetDispUserName() As String

        ' The user name box is disabled when "RequestUserName" is selected, so a name loaded
        ' earlier survives a switch to that mode and back.
        If Me.txtUserName.Enabled Then
            Return Me.txtUserName.Text
        Else
            Return Me.myInitUserName
        End If

    End Function

    ''' <summary>
    ''' 表示中のコントロールの値またはデータクラスの値を返す
    ''' </summary>
    ''' <returns>IsPasswordEnableの値</returns>
    ''' <remarks></remarks>
    Private Function GetDispIsPasswordEnable() As Boolean

        ' The checkbox is enabled only while setting is on and the type is not "RequestUserName".
        If Me.chkEnablePassword_Acs.Enabled Then
            Return Me.chkEnablePassword_Acs.Checked
        Else
            Return Me.myInitIsPasswordEnable
        End If

    End Function

    ''' <summary>
    ''' 表示中のコントロールの値またはデータクラスの値を返す
    ''' </summary>
    ''' <returns>認証パスワード</returns>
    ''' <remarks></remarks>
    Private Function GetDispPassword() As String

        ' The password box is enabled only when the password checkbox is enabled and checked.
        ' Unchecking it therefore returns the loaded password, not the text typed into the box.
        If Me.txtPassword.Enabled Then
            Return Me.txtPassword.Text
        Else
            Return Me.myInitPassword
        End If

    End Function

    ''' <summary>
    ''' 表示中のコントロールの値またはデータクラスの値を返す
    ''' </summary>
    ''' <returns>レルム</returns>
    ''' <remarks></remarks>
    Private Function GetDispRealm() As String

        If Me.txtRealm.Enabled Then
            Return Me.txtRealm.Text
        Else
            Return Me.myInitRealm
        End If

    End Function


    ''' <summary>
    ''' 設定データを取得します
    ''' </summary>
    ''' <param name="_IppAuthentication"></param>
    ''' <remarks></remarks>
    Public Sub GetData(ByRef _IppAuthentication As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.Parameter.CIppAuthentication)

        With _IppAuthentication
            ' The caller's object is updated in place. With the whole control disabled, every
            ' field comes from the snapshot and no input is read.
            If Me.Enabled = True Then
                ' IsEnable is read directly because nothing here ever disables the do-setting
                ' checkbox on its own.
                .IsEnable = Me.chkDoSetting_Acs.Checked
                .AuthenticationType = GetDispAuthenticationType()
                .UserName = GetDispUserName()
                .IsPasswordEnable = GetDispIsPasswordEnable()
                .Password = GetDispPassword()
                .Realm = GetDispRealm()

            Else
                .IsEnable = Me.myInitIsEnable
                .AuthenticationType = Me.myInitAuthenticationType
                .UserName = Me.myInitUserName
                .IsPasswordEnable = Me.myInitIsPasswordEnable
                .Password = Me.myInitPassword
                .Realm = Me.myInitRealm
            End If
        End With

    End Sub

    ''' <summary>
    ''' カンマ区切りの文字列を取得します
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetText() As String

        ' myDispSpread defaults to True in InitControl, so a disabled control still gets a summary
        ' unless the host passed False. Unlike GetValue, this reads the inputs directly, so it
        ' reflects what is on screen even for disabled inputs.
        If (Me.Enabled = True) Or (Me.myDispSpread = True) Then

            Dim strTemp As String = ""
            'IPP認証　有効 OR IPP認証  無効
            If chkDoSetting_Acs.Checked Then
                ' myParameterInfo comes from InitControl; calling this earlier throws a
                ' NullReferenceException.
                strTemp &= myParameterInfo.ManageOnMessage
            Else
                strTemp &= myParameterInfo.ManageOffMessage
            End If
            ' Uses the combo's display Text here, while the Select below branches on the
            ' SelectedValue setting string.
            strTemp = String.Concat(strTemp, ", ", myAuthenticationTitle,
                "=", Me.cmbAuthenticationType.Text)

            '※cmbAuthenticationType.SelectedValue:設定文字列　cmbAuthenticationType.Text:表示文字列'
            Select Case CType(Me.cmbAuthenticationType.SelectedValue, String)

                'AuthMode="RequestUserName"
                Case "RequestUserName"
                    ' ユーザー名、パスワード、レルムの表示をさせない（共通部分で処理する

                    'AuthMode="Basic" or "Digest"（ユーザー名とパスワードを設定する）
                Case Else

                    ' With type Basic, user "u" and the password checked, the text grows to "<on>,
                    ' <type title>=Basic, <user title>=u, <password enabled message>". The
                    ' password itself is never written into the summary.
                    strTemp = String.Concat(strTemp, ", ", myUserNameTitle, "=", Me.txtUserName.Text)

                    If Me.chkEnablePassword_Acs.Checked Then
                        strTemp = String.Concat(strTemp, ", ", myParameterInfo.PasswordEnableMessage)
                    Else
                        strTemp = String.Concat(strTemp, ", ", myParameterInfo.PasswordDisableMessage)
                    End If
            End Select

            ' レルムを表示
            If Me.chkDoSetting_Acs.Checked = True Then
                ' The realm is appended only when setting is on, whatever the authentication type.
                strTemp = String.Concat(strTemp, ", ", myRealmTitle, "=", txtRealm.Text)
            End If
            Return strTemp
        Else
            ' The no-setting message is returned when the control is disabled and the host passed
            ' False for the spread display.
            Return myParameterInfo.GetNoSettingMessage

        End If

    End Function

    ''' <summary>
    ''' カンマ区切りの設定文字列を作成します
    ''' </summary>
    ''' <param name="_DoSetting"></param>
    ''' <param name="_AuthenticationType"></param>
    ''' <param name="_UserName"></param>
    ''' <param name="_EnablePassword"></param>
    ''' <param name="_Password"></param>
    ''' <param name="_Realm"></param>
    ''' <returns>カンマ区切りの設定文字列</returns>
    ''' <remarks></remarks>
    Public Function CreateValueList(ByVal _DoSetting As Boolean, ByVal _AuthenticationType As String, _
                             ByVal _UserName As String, ByVal _EnablePassword As Boolean, _
                             ByVal _Password As String, ByVal _Realm As String) As String

        If Not _DoSetting Then
            ' CType of False to String gives "False", so a disabled setting yields that single
            ' field with no commas.
            Return CType(_DoSetting, String)
        End If

        ' When setting is on, the result always has five comma-separated fields: type, user,
        ' password flag, password, realm. Commas inside the values are not escaped.
        Dim createText As String = _AuthenticationType

        Select Case _AuthenticationType
            Case "RequestUserName"
                ' Leaves three empty fields so the realm stays in fifth position:
                ' "RequestUserName" with realm "r" gives "RequestUserName,,,,r".
                createText = String.Concat(createText, ",,,")
            Case Else
                ' Type "Basic", user "u", flag True, password "p", realm "r" gives
                ' "Basic,u,True,p,r".
                createText = String.Concat(createText, ",", _
                                           _UserName, ",", _
                                           CType(_EnablePassword, String), ",", _
                                           _Password)
        End Select
        createText = String.Concat(createText, ",", _Realm)

        Return createText

    End Function

    ''' <summary>
    ''' 設定文字列を取得します
    ''' </summary>
    ''' <returns>設定文字列</returns>
    ''' <remarks></remarks>
    Public Function GetValue() As String

        ' Uses the same split as GetData, so GetValue and GetData agree on which values are sent.
        If Me.Enabled = True Then
            Return CreateValueList(Me.chkDoSetting_Acs.Checked, _
                                   GetDispAuthenticationType(), _
                                   GetDispUserName(), _
                                   GetDispIsPasswordEnable(), _
                                   GetDispPassword(), _
                                   GetDispRealm())
        Else
            Return CreateValueList(Me.myInitIsEnable, Me.myInitAuthenticationType, Me.myInitUserName, _
                                   Me.myInitIsPasswordEnable, Me.myInitPassword, Me.myInitRealm)
        End If

    End Function

#End Region

#Region " プライベート関数 "

    ''' <summary>
    ''' 初期表示時の有効/無効を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetSettingEnabled(ByVal blnDoSetting As Boolean)

        Me.lblTitleName_Acs.Enabled = blnDoSetting
        ' The combo is enabled before the branch below, because GetDispAuthenticationType reads
        ' the combo only while it is enabled.
        Me.cmbAuthenticationType.Enabled = blnDoSetting
        If blnDoSetting = True Then
            SetUserEnabled(GetDispAuthenticationType())
        Else

            ' 有効チェックは外れていてもラジオは選ばれていることを想定し処理を迂回する
            SetUserEnabled("RequestUserName")
        End If

        ' The realm follows only the do-setting flag, not the authentication type.
        Me.lblRealm_Acs.Enabled = blnDoSetting       'レルム
        Me.txtRealm.Enabled = blnDoSetting

    End Sub

    ''' <summary>
    ''' ユーザー名／パスワードの活性制御を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUserEnabled(ByVal strAuthenticationType As String)
        ' The comparison is an exact, case-sensitive string match; any other value, including
        ' Nothing, takes the Case Else path.
        Select Case strAuthenticationType

            Case "RequestUserName"
                Me.lblUserName_Acs.Enabled = False
                Me.txtUserName.Enabled = False
                Me.chkEnablePassword_Acs.Enabled = False
                SetPasswordControlEnabled(False)

            Case Else
                Me.lblUserName_Acs.Enabled = True
                Me.txtUserName.Enabled = True
                Me.chkEnablePassword_Acs.Enabled = True
                ' The password box then follows the password checkbox's current Checked state.
                SetPasswordControlEnabled(Me.chkEnablePassword_Acs.Checked)

        End Select
    End Sub

    ''' <summary>
    ''' パスワードの活性制御を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPasswordControlEnabled(ByVal blnEnabledPassword As Boolean)

        Me.lblPassword_Acs.Enabled = blnEnabledPassword
        Me.txtPassword.Enabled = blnEnabledPassword

    End Sub

    ''' <summary>
    ''' 設定する/設定しないのチェックの切替を行う
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkDoSetting_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDoSetting_Acs.CheckedChanged

        ' Enablement is updated before DataChanged is raised, so a listener calling GetValue sees
        ' the new enabled and fallback split.
        SetSettingEnabled(Me.chkDoSetting_Acs.Checked)
        RaiseEvent DataChanged(Me, e)

    End Sub

    ''' <summary>
    ''' 認証方式の切替を行う
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbAuthenticationType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Attached by AddHandler in InitControl rather than by Handles. Selection changes made
        ' before InitControl therefore leave the user and password enablement unchanged.
        SetUserEnabled(CType(Me.cmbAuthenticationType.SelectedValue, String))
        RaiseEvent DataChanged(Me, e)

    End Sub

    ''' <summary>
    ''' パスワードの変更を行う
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged

        ' Text edits only raise DataChanged; they never change enablement.
        RaiseEvent DataChanged(Me, e)

    End Sub

    ''' <summary>
    ''' ユーザー名の変更を行う
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtUserName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserName.TextChanged

        RaiseEvent DataChanged(Me, e)

    End Sub

    ''' <summary>
    ''' パスワード入力欄の有効無効制御
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkEnable_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnablePassword_Acs.CheckedChanged

        ' The password box follows this checkbox, and GetDispPassword switches between typed and
        ' loaded text as a result.
        SetPasswordControlEnabled(Me.chkEnablePassword_Acs.Checked)
        RaiseEvent DataChanged(Me, e)

    End Sub

    ''' <summary>
    ''' レルムの変更を行う
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtRealm_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRealm.TextChanged

        RaiseEvent DataChanged(Me, e)

    End Sub

#End Region

#Region " 初期化処理 "
    ''' <summary>
    ''' コントロールの初期化を行います。
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitControl(ByVal objDefineIppAuthentication As Define.Objects.DeviceInfoDetail.Parameter.Ipp.CIppAuthentication,
                           ByVal aryComboList As ArrayList,
                           ByVal objParameterInfo As CParameterInfo,
                           ByRef objToolTip As ToolTip,
                           Optional blnDispSpread As Boolean = True)
        ' コンボボックス追加
        Library.CFormUtility.SetComboBoxItem(Me.cmbAuthenticationType, aryComboList)

        '外部クラス定義オブジェクト初期化
        Me.myParameterInfo = objParameterInfo

        ' 各コントロール初期化
        GUI.UserComponent.CCheckBox.InitControl(Me.chkDoSetting_Acs, objToolTip)
        ' The combo items are loaded before this call; the authentication-type definition, the
        ' title label and the shared tooltip are passed to the helper.
        GUI.UserComponent.CComboBox.InitControl(objDefineIppAuthentication.AuthenticationType, Me.cmbAuthenticationType, Me.lblTitleName_Acs, objToolTip) '認証方式
        GUI.UserComponent.CCheckBox.InitControl(Me.chkEnablePassword_Acs, objToolTip)
        ' The three text boxes are set up from their definitions in objDefineIppAuthentication,
        ' each paired with its title label.
        Me.txtUserName.InitControl(objDefineIppAuthentication.UserName, GUI.UserComponent.PsaInputText.ControlType.All, Me.lblUserName_Acs, Nothing, objToolTip)  'ユーザー名
        Me.txtPassword.InitControl(objDefineIppAuthentication.Password, GUI.UserComponent.PsaInputText.ControlType.All, Me.lblPassword_Acs, Nothing, objToolTip)  'パスワード
        Me.txtRealm.InitControl(objDefineIppAuthentication.Realm, GUI.UserComponent.PsaInputText.ControlType.All, Me.lblRealm_Acs, Nothing, objToolTip)    'レルム

        ' 項目タイトル文字列取得
        Me.myAuthenticationTitle = Library.CResource.GetResource("ColumnName_IppAuthType", "", "")
        ' The titles read from resources here are used only by GetText.
        Me.myUserNameTitle = Library.CResource.GetResource("ColumnName_IppUserName", "", "")
        Me.myRealmTitle = Library.CResource.GetResource("ColumnName_IppRealm", "", "")

        ' 削除モード設定
        Me.myDispSpread = blnDispSpread

        ' Attached after the combo items are loaded, so filling the list does not reach this
        ' handler. Call InitControl only once, because each call adds another subscription and the
        ' handler would then run once for each.
        AddHandler Me.cmbAuthenticationType.SelectedValueChanged, AddressOf Me.cmbAuthenticationType_SelectedValueChanged

    End Sub
#End Region

End Class
End Namespace
