' Edits the LDAP authentication settings: method, user name, password-enable flag, password and
' domain name. InitControl must run first; it fills the method combo, stores the message source
' and column titles, and attaches the combo's change handler last. SetData loads the first user
' entry into the controls, keeps the same values as a baseline and sets which inputs are enabled.
' GetData, GetValue and GetText read the values back, taking each field from its control only
' while that control is enabled and from the baseline otherwise. Each edit raises DataChanged.
Imports System.Windows.Forms
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define

Namespace GUI.MdiChild.AdminSetting.UserControl
''' <summary>
''' LDAP:認証 親コントロール（枠）
''' </summary>
''' <remarks>
''' 認証種別に応じてユーザー名・パスワード・ドメイン名の入力可否を切り替えます。
''' </remarks>
Public Class UCtlAdminLdapAuthSetting

    ''' <summary>
    ''' Raised with Me as sender by every text, checkbox and combo handler below. The combo raises
    ''' it only after InitControl attaches its handler, and SetData's own assignments also raise it.
    ''' </summary>
    Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

#Region "変数定義"
    ' スプレッド表示に使用する文字列
    Private myAuthenticationTitle As String
    ''' <summary>
    ''' These titles and myAuthenticationTitle above are loaded from resources in InitControl.
    ''' GetText uses them as the "title=value" prefixes.
    ''' </summary>
    Private myUserNameTitle As String
    Private myDomainNameTitle As String

    ' モードにより変わる定型メッセージを保持
    Private myParameterInfo As CParameterInfo
    ' 非表示でも情報を表示するか否かを表すフラグ
    Private myDispSpread As Boolean
    ''' <summary>
    ''' 承認された時点の認証種別を保持します
    ''' </summary>
    ''' <remarks></remarks>
    Private myInitAuthenticationType As String
    ''' <summary>
    ''' 承認された時点のユーザー名を保持します
    ''' </summary>
    ''' <remarks></remarks>
    Private myInitUserName As String
    ''' <summary>
    ''' 承認された時点のパスワード許可フラグを保持します
    ''' </summary>
    ''' <remarks></remarks>
    Private myInitIsPasswordEnable As Boolean
    ''' <summary>
    ''' 承認された時点のパスワードを保持します
    ''' </summary>
    ''' <remarks></remarks>
    Private myInitPassword As String
    ''' <summary>
    ''' 承認された時点のドメイン名を保持します
    ''' </summary>
    ''' <remarks></remarks>
    Private myInitDomainName As String
#End Region

    ''' <summary>
    ''' Each Title property and HelpText reads and writes the Text of its label or checkbox
    ''' directly, so nothing is cached. The titles used by GetText are separate fields.
    ''' </summary>
    Public Property TitleAuthMode() As String
        Get
            Return Me.lblAuthType_Acs.Text
        End Get
        Set(ByVal value As String)
            Me.lblAuthType_Acs.Text = value
        End Set
    End Property

    Public Property TitleUserName() As String
        Get
            Return Me.lblUserName_Acs.Text
        End Get
        Set(ByVal value As String)
            Me.lblUserName_Acs.Text = value
        End Set
    End Property

    Public Property TitleEnablePassword() As String
        Get
            Return Me.chkEnablePassword_Acs.Text
        End Get
        Set(ByVal value As String)
            Me.chkEnablePassword_Acs.Text = value
        End Set
    End Property

    Public Property TitlePassword() As String
        Get
            Return Me.lblPassword_Acs.Text
        End Get
        Set(ByVal value As String)
            Me.lblPassword_Acs.Text = value
        End Set
    End Property

    Public Property TitleDomainName() As String
        Get
            Return Me.lblDomainName_Acs.Text
        End Get
        Set(ByVal value As String)
            Me.lblDomainName_Acs.Text = value
        End Set
    End Property

    Public Property HelpText() As String
        Get
            Return Me.lblDetail.Text
        End Get
        Set(ByVal value As String)
            Me.lblDetail.Text = value
        End Set
    End Property

    ''' <summary>
    '''  DataObject → 画面
    ''' </summary>
    ''' <param name="_LdapServer">DataObject</param>
    ''' <remarks></remarks>
    Public Sub SetData(ByVal _LdapServer As DataObject.Device.AdminSetting.Network.Parameter.CLdapServer)
        ' Precondition: AuthenticationUserList must hold at least one entry. Only index 0 is read
        ' here and written back by GetData.
        With _LdapServer
            ' Once InitControl has run, a changed SelectedValue raises SelectedValueChanged, which
            ' calls SetEnabled and raises DataChanged before the text boxes below are filled.
            Me.cmbAuthenticationType.SelectedValue = .AuthenticationMethod

            With .AuthenticationUserList(0)
                Me.txtUserName.Text = .User
                ' Setting Checked runs chkEnable_Acs_CheckedChanged, which enables the password
                ' box from the flag alone. Under Anonymous this can leave it enabled until the
                ' SetEnabled call at the end.
                Me.chkEnablePassword_Acs.Checked = .IsPasswordEnable
                Me.txtPassword.Text = .Password
                Me.txtDomainName.Text = .DomainName
            End With

            '起動時の値をMemberに保持
            Me.myInitAuthenticationType = .AuthenticationMethod
            ' The baseline is taken from the data object, not from the controls. Later edits never
            ' change it, and the GetDisp functions fall back to it for disabled inputs.
            With .AuthenticationUserList(0)
                myInitUserName = .User
                myInitIsPasswordEnable = .IsPasswordEnable
                myInitPassword = .Password
                myInitDomainName = .DomainName
            End With

            ' Called explicitly because SelectedValueChanged does not fire when the method is
            ' unchanged. The checkbox was also set after the combo, so the password enablement has
            ' to be worked out again here.
            Call SetEnabled(.AuthenticationMethod)
        End With
    End Sub

    ''' <summary>
    ''' 表示されている認証種別を返します
    ''' </summary>
    ''' <returns>認証種別（文字列）</returns>
    ''' <remarks>
    ''' 表示されている認証種別で一番近い設定を返します
    ''' </remarks>
    Private Function GetDispAuthenticationType() As String
        ' A disabled combo means the shown choice is not used. The method stored by SetData is
        ' returned instead.
        If (Me.cmbAuthenticationType.Enabled) Then
            Return CType(Me.cmbAuthenticationType.SelectedValue, String)
        Else
            Return myInitAuthenticationType
        End If
    End Function

    ''' <summary>
    ''' 表示されているユーザー名を返します
    ''' </summary>
    ''' <returns>ユーザー名（文字列）</returns>
    ''' <remarks>
    ''' 表示されているユーザー名で一番近いユーザー名を返します
    ''' </remarks>
    Private Function GetDispUserName() As String
        ' Example: under Anonymous, SetEnabled disables txtUserName, so the user name stored by
        ' SetData is returned whatever the box shows.
        If (Me.txtUserName.Enabled) Then
            Return Me.txtUserName.Text
        Else
            Return myInitUserName
        End If
    End Function

    ''' <summary>
    ''' 表示されているパスワード許可フラグを返します
    ''' </summary>
    ''' <returns>パスワード許可フラグ</returns>
    ''' <remarks>
    ''' 表示されているパスワード許可フラグで一番近いパスワード許可フラグを返します
    ''' </remarks>
    Private Function GetDispIsPasswordEnable() As Boolean
        ' The checkbox's Enabled state follows the user name's in SetEnabled, so under Anonymous
        ' the stored flag is returned.
        If (Me.chkEnablePassword_Acs.Enabled) Then
            Return Me.chkEnablePassword_Acs.Checked
        Else
            Return myInitIsPasswordEnable
        End If
    End Function

    ''' <summary>
    ''' 表示されているパスワードを返します
    ''' </summary>
    ''' <returns>パスワード</returns>
    ''' <remarks>
    ''' 表示されているパスワードで一番近いパスワードを返します
    ''' </remarks>
    Private Function GetDispPassword() As String
        ' The password box is enabled only when the user name is enabled and the checkbox is
        ' checked. For a Simple-type method with the box unchecked, the stored password is
        ' returned rather than the typed text.
        If (Me.txtPassword.Enabled) Then
            Return Me.txtPassword.Text
        Else
            Return myInitPassword
        End If
    End Function

    ''' <summary>
    ''' 表示されているドメイン名を返します
    ''' </summary>
    ''' <returns>ドメイン名</returns>
    ''' <remarks>
    ''' 表示されているドメイン名で一番近いドメイン名を返します
    ''' </remarks>
    Private Function GetDispDomainName() As String
        ' Only the "ActiveDirectory" method enables the domain box. For every other method the
        ' stored domain name comes back.
        If (Me.txtDomainName.Enabled) Then
            Return Me.txtDomainName.Text
        Else
            Return myInitDomainName
        End If
    End Function

    ''' <summary>
    ''' 値の取得
    ''' </summary>
    ''' <param name="_LdapServer">DataObject</param>
    ''' <remarks></remarks>
    Public Sub GetData(ByRef _LdapServer As DataObject.Device.AdminSetting.Network.Parameter.CLdapServer)
        ' Control.Enabled is also False when a parent is disabled. In that case every field is
        ' written from the SetData baseline and no control is read.
        If (Me.Enabled) Then
            'このコントロールが有効時
            With _LdapServer
                .AuthenticationMethod = Me.GetDispAuthenticationType
                With .AuthenticationUserList(0)
                    .User = Me.GetDispUserName
                    .IsPasswordEnable = Me.GetDispIsPasswordEnable
                    .Password = Me.GetDispPassword
                    .DomainName = Me.GetDispDomainName
                End With
            End With
        Else
            'このコントロールが無効時は、デバイスから取得時の値を設定
            With _LdapServer
                .AuthenticationMethod = myInitAuthenticationType
                With .AuthenticationUserList(0)
                    .User = myInitUserName
                    .IsPasswordEnable = myInitIsPasswordEnable
                    .Password = myInitPassword
                    .DomainName = myInitDomainName
                End With
            End With
        End If
    End Sub

    ''' <summary>
    ''' 値の取得（スプレッド表示用）
    ''' </summary>
    ''' <returns>設定値文字列</returns>
    ''' <remarks></remarks>
    Public Function GetText() As String

        'Enabled属性判定
        If Me.Enabled Or myDispSpread Then

            ' The section is shown when the control is enabled or when InitControl's blnDispSpread
            ' was True, its default. Only when both are False is the no-setting message returned.
            Dim Auth As String = ""
            Dim tmpAuth As String = Me.GetTextAuthentication()

            ' Uses the combo's display Text, not SelectedValue, and reads it even when the combo
            ' is disabled. GetData works differently and falls back to the baseline.
            Auth = Auth & myAuthenticationTitle & "=" & cmbAuthenticationType.Text

            ' Under Anonymous every input is disabled, so tmpAuth is "" and no trailing separator
            ' is added.
            If tmpAuth <> "" Then
                Auth = Auth & ", " & tmpAuth

            End If
            Return Auth
        Else

            '非表示の場合、無設定を示す値を返す
            Return myParameterInfo.GetNoSettingMessage()
        End If

    End Function

    ''' <summary>
    ''' 認証（スプレッド表示用）
    ''' </summary>
    ''' <returns>設定値文字列（スプレッド表示用）</returns>
    ''' <remarks></remarks>
    Private Function GetTextAuthentication() As String
        Dim Text As String = ""

        ' The user name starts the text with no leading comma. SetEnabled enables the checkbox and
        ' the domain box only together with the user name, so the later ", " pieces always follow
        ' it.
        If Me.txtUserName.Enabled Then
            Text = Text & myUserNameTitle & "=" & Me.txtUserName.Text
        End If

        ' Only the enable or disable message from myParameterInfo is shown; the password text
        ' never appears. InitControl must have run first, or myParameterInfo is Nothing here.
        If Me.chkEnablePassword_Acs.Enabled Then
            If Me.chkEnablePassword_Acs.Checked Then
                Text = Text & ", " & myParameterInfo.PasswordEnableMessage
            Else
                Text = Text & ", " & myParameterInfo.PasswordDisableMessage
            End If
        End If

        If Me.txtDomainName.Enabled Then
            Text = Text & ", " & myDomainNameTitle & "=" & Me.txtDomainName.Text
        End If

        Return Text
    End Function
    ''' <summary>
    ''' 指定した項目をカンマを区切り文字として送る形の文字列を返します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreateValueList(_AuthenticationType As String, _UserName As String, _EnablePassword As Boolean, _Password As String, _DomainName As String) As String
        ' The fields are joined in a fixed order with "&", so the Boolean becomes "True" or
        ' "False". Example: ("Simple", "u", True, "p", "") gives "Simple,u,True,p," with an empty
        ' last field.
        Dim strValue As String = ""

        '各項目情報の取得
        strValue = strValue & _AuthenticationType & ","
        strValue = strValue & _UserName & "," & _EnablePassword & "," & _Password & "," & _DomainName

        Return strValue
    End Function

    ''' <summary>
    ''' 各コントロールの項目をカンマを区切り文字として送る形の文字列を返します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetValue() As String
        ' Follows the same enabled/baseline choice as GetData, so the string matches what GetData
        ' would write.
        If Me.Enabled Then
            Return CreateValueList(Me.GetDispAuthenticationType, Me.GetDispUserName, Me.GetDispIsPasswordEnable, Me.GetDispPassword, Me.GetDispDomainName)
        Else
            Return CreateValueList(myInitAuthenticationType, myInitUserName, myInitIsPasswordEnable, myInitPassword, myInitDomainName)
        End If
    End Function

    ''' <summary>
    ''' 認証種別に応じて各コントロールの有効/無効を設定します。
    ''' </summary>
    ''' <param name="strAuthenticationType"></param>
    ''' <remarks></remarks>
    Private Sub SetEnabled(ByVal strAuthenticationType As String)

        Dim blnEnabledUserName As Boolean
        Dim blnEnabledPassword As Boolean
        Dim blnEnabledDomainName As Boolean

        ' Only "Anonymous" and "ActiveDirectory" are named. Any other value, including Nothing
        ' from an empty combo, takes Case Else: user name on, domain off.
        Select Case strAuthenticationType
            Case "Anonymous"
                'Anonymousが選択されていたら全て選択不可
                blnEnabledUserName = False
                blnEnabledPassword = False
                blnEnabledDomainName = False

            Case "ActiveDirectory"
                'ActiveDirectoryが選択されていたら、全てEnable
                blnEnabledUserName = True
                ' The password box depends on the checkbox state at this moment. Example:
                ' ActiveDirectory with the box unchecked gives user name and domain on and
                ' password off.
                blnEnabledPassword = Me.chkEnablePassword_Acs.Checked
                blnEnabledDomainName = True

            Case Else
                'それ以外がシンプルとすれば、ドメイン名のみ無効
                blnEnabledUserName = True
                blnEnabledPassword = Me.chkEnablePassword_Acs.Checked
                blnEnabledDomainName = False
        End Select

        'ユーザー名までは同じ
        Me.lblUserName_Acs.Enabled = blnEnabledUserName
        Me.txtUserName.Enabled = blnEnabledUserName
        ' The checkbox follows the user name, so it cannot be toggled under Anonymous. That keeps
        ' its handler from enabling the password box there.
        Me.chkEnablePassword_Acs.Enabled = blnEnabledUserName
        'パスワードは他の状態に依存する
        SetPasswordControlEnabled(blnEnabledPassword)

        '最後にドメイン名
        Me.lblDomainName_Acs.Enabled = blnEnabledDomainName
        Me.txtDomainName.Enabled = blnEnabledDomainName

    End Sub

    ''' <summary>
    ''' パスワード関連のコントロールのイネーブル設定を行います。
    ''' </summary>
    ''' <param name="blnEnabledPassword">パスワードや許可の有効/無効を決定するフラグ</param>
    ''' <remarks></remarks>
    Private Sub SetPasswordControlEnabled(ByVal blnEnabledPassword As Boolean)
        ' Only the label and text box change here. The checkbox's own Enabled state is set in
        ' SetEnabled, so this call does not undo it.
        Me.lblPassword_Acs.Enabled = blnEnabledPassword
        Me.txtPassword.Enabled = blnEnabledPassword
    End Sub

    ''' <summary>
    ''' AuthenticationTypeが変更されたら、各コントロールの有効/無効を設定し、
    ''' DataChangedを発行します
    ''' </summary>
    ''' <param name="sender">Sender</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub cmbAuthenticationType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A SelectedValue of Nothing casts to Nothing and falls into SetEnabled's Case Else.
        Call SetEnabled(CType(Me.cmbAuthenticationType.SelectedValue, String))
        RaiseEvent DataChanged(Me, e)
    End Sub

    ''' <summary>
    ''' The text handlers below only forward DataChanged. They also fire during SetData's
    ''' assignments.
    ''' </summary>
    Private Sub txtPassword_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPassword.TextChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

    Private Sub txtUserName_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtUserName.TextChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

    Private Sub chkEnable_Acs_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEnablePassword_Acs.CheckedChanged
        ' Enables the password box from Checked alone, ignoring the method. The checkbox is
        ' disabled under Anonymous, and SetData's programmatic change is put right by its final
        ' SetEnabled call.
        SetPasswordControlEnabled(Me.chkEnablePassword_Acs.Checked)
        RaiseEvent DataChanged(Me, e)
    End Sub

    Private Sub txtDomainName_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDomainName.TextChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <param name="objDefineLdapCServer">Define</param>
    ''' <param name="aryComboList">Array</param>
    ''' <param name="objParameterInfo">CParameterInfo</param>
    ''' <param name="objToolTip">ToolTip</param>
    ''' <param name="blnDispSpread">Boolean</param>
    ''' <remarks></remarks>
    Public Sub InitControl( _
        ByVal objDefineLdapCServer As Objects.DeviceInfoDetail.Parameter.Ldap.CServer, _
        ByVal aryComboList As System.Collections.ArrayList, _
        ByVal objParameterInfo As CParameterInfo, _
        ByRef objToolTip As ToolTip, _
        Optional ByVal blnDispSpread As Boolean = True)

        'ComboBox初期処理
        Call Library.CFormUtility.SetComboBoxItem(Me.cmbAuthenticationType, aryComboList)

        '定型文情報の保持
        Me.myParameterInfo = objParameterInfo

        'コントロールの初期化
        GUI.UserComponent.CComboBox.InitControl(objDefineLdapCServer.AuthenticationMethod, Me.cmbAuthenticationType, Me.lblAuthType_Acs, objToolTip)
        GUI.UserComponent.CCheckBox.InitControl(Me.chkEnablePassword_Acs, objToolTip)
        ' Each input gets its field's definition from objDefineLdapCServer, its label and the
        ' shared tooltip. The three text boxes are set up the same way.
        Me.txtUserName.InitControl(objDefineLdapCServer.AuthenticationUserList.AuthenticationUser.User,
                                     GUI.UserComponent.PsaInputText.ControlType.All,
                                     Me.lblUserName_Acs, Nothing, objToolTip)
        Me.txtPassword.InitControl(objDefineLdapCServer.AuthenticationUserList.AuthenticationUser.Password,
                                     GUI.UserComponent.PsaInputText.ControlType.All,
                                     Me.lblPassword_Acs, Nothing, objToolTip)

        ' After this the titles and display flag are stored, and the SelectedValueChanged handler
        ' is attached last. Filling the combo above therefore does not call SetEnabled or raise
        ' DataChanged, and SetData must follow to set the enabled states.
        Me.txtDomainName.InitControl(objDefineLdapCServer.AuthenticationUserList.AuthenticationUser.DomainName,
                                     GUI.UserComponent.PsaInputText.ControlType.All,
                                     Me.lblDomainName_Acs, Nothing, objToolTip)

        ' 認証ラベルの取得
        Me.myAuthenticationTitle = Library.CResource.GetResource("ColumnName_LdapAuthMethod", "", "")
        ' ユーザー名ラベルの取得
        Me.myUserNameTitle = Library.CResource.GetResource("ColumnName_LdapUserName", "", "")
        ' ドメイン名ラベルの取得
        Me.myDomainNameTitle = Library.CResource.GetResource("ColumnName_LdapDomainName", "", "")

        ' 表示フラグの保持
        Me.myDispSpread = blnDispSpread

        'AuthenticationTypeが変更されたら、AuthenticationTypeに依存して
        '各入力項目を有効/無効とする。
        AddHandler Me.cmbAuthenticationType.SelectedValueChanged, AddressOf cmbAuthenticationType_SelectedValueChanged

    End Sub
End Class
End Namespace
