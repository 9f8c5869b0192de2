' Edits the mail-send authentication settings, including the authentication type, the
' POP-before-SMTP time and the SMTP-auth user, password switch, password and realm. SetData fills
' the controls and keeps a copy of the incoming values in the myInit fields, then SetEnabled turns
' on only the fields the chosen type uses. GetData and GetValue read each field from its control
' while that control is enabled and from the kept copy otherwise, and they use the copy for
' everything when the whole control is disabled. GetText relies on the parameter info and title
' strings that InitControl stores. Every edit raises DataChanged.
Namespace GUI.MdiChild.AdminSetting.UserControl
''' <summary>SMTP認証設定ユーザーコントロール</summary>
''' <remarks></remarks>
Public Class UCtlAdminSmtpAuthSetting

#Region "イベント"
    ''' <summary>データ変更イベントタイプ</summary>
    ''' <param name="sender">イベントの送信元</param>
    ''' <param name="e">イベントbんジュメント</param>
    ''' <remarks></remarks>
    Public Delegate Sub DataChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>データ変更イベント</summary>
    ''' <remarks></remarks>
    Public Event DataChanged As DataChangedEventHandler
#End Region
#Region "変数"
    ''' <summary>
    ''' The four title strings are loaded from resources in InitControl and used only as the left
    ''' side of the "title=value" pairs built by GetText and its helpers.
    ''' </summary>
    Private myAuthenticationTitle As String
    Private myPopBeforeSmtpTitle As String
    Private myUserNameTitle As String
    Private myRealmTitle As String
    ''' <summary>
    ''' Supplies the no-setting message and the password enable/disable messages used by GetText, so
    ''' GetText needs InitControl to have run first.
    ''' </summary>
    Private myParameterInfo As GUI.CParameterInfo
    ''' <summary>
    ''' When True, GetText builds the summary even while the control is disabled, instead of
    ''' returning the no-setting message.
    ''' </summary>
    Private myDispSpread As Boolean

    '初期値
    Private myInitAuthenticationType As String
    ''' <summary>
    ''' These values are captured by SetData and returned in place of a field's content whenever
    ''' that field, or the whole control, is disabled, so hidden fields pass back the values they
    ''' were loaded with.
    ''' </summary>
    Private myInitSmtpTime As String
    Private myInitUserName As String
    Private myInitIsPasswordEnable As Boolean
    Private myInitPassword As String
    Private myInitRealm As String
#End Region
#Region "プロパティ"
    ''' <summary>SMTP時間のタイトル</summary>
    ''' <value>設定するSMTP時間タイトル</value>
    ''' <returns>SMTP時間タイトル</returns>
    ''' <remarks></remarks>
    Public Property TitleSmtpTime() As String
        Get
            Return lblSmtpTime_Acs.Text
        End Get
        Set(ByVal value As String)
            lblSmtpTime_Acs.Text = value
        End Set
    End Property

    ''' <summary>認証方式のタイトル</summary>
    ''' <value>設定する認証方式タイトル</value>
    ''' <returns>認証方式タイトル</returns>
    ''' <remarks></remarks>
    Public Property TitleAuthMode() As String
        Get
            Return lblAuthType_Acs.Text
        End Get
        Set(ByVal value As String)
            lblAuthType_Acs.Text = value
        End Set
    End Property

    ''' <summary>ユーザー名のタイトル</summary>
    ''' <value>設定するユーザー名タイトル</value>
    ''' <returns>ユーザー名タイトル</returns>
    ''' <remarks></remarks>
    Public Property TitleUserName() As String
        Get
            Return lblUserName_Acs.Text
        End Get
        Set(ByVal value As String)
            lblUserName_Acs.Text = value
        End Set
    End Property

    ''' <summary>パスワード有効指定のタイトル</summary>
    ''' <value>設定するパスワード有効指定タイトル</value>
    ''' <returns>パスワード有効指定タイトル</returns>
    ''' <remarks></remarks>
    Public Property TitleEnablePassword() As String
        Get
            Return chkEnablePassword_Acs.Text
        End Get
        Set(ByVal value As String)
            chkEnablePassword_Acs.Text = value
        End Set
    End Property

    ''' <summary>パスワードのタイトル</summary>
    ''' <value>設定するパスワードタイトル</value>
    ''' <returns>パスワードタイトル</returns>
    ''' <remarks></remarks>
    Public Property TitlePassword() As String
        Get
            Return lblPassword_Acs.Text
        End Get
        Set(ByVal value As String)
            lblPassword_Acs.Text = value
        End Set
    End Property

    ''' <summary>レルムのタイトル</summary>
    ''' <value>設定するレルムタイトル</value>
    ''' <returns>レルムタイトル</returns>
    ''' <remarks></remarks>
    Public Property TitleRealm() As String
        Get
            Return lblRealm_Acs.Text
        End Get
        Set(ByVal value As String)
            lblRealm_Acs.Text = value
        End Set
    End Property

    ''' <summary>ヘルプテキスト</summary>
    ''' <value>設定するヘルプテキスト</value>
    ''' <returns>ヘルプテキスト</returns>
    ''' <remarks></remarks>
    Public Property HelpText() As String
        Get
            Return lblDetail.Text
        End Get
        Set(ByVal value As String)
            lblDetail.Text = value
        End Set
    End Property
#End Region
#Region "メソッド"
    ''' <summary>データコントロールに表示するデータをセットする</summary>
    ''' <param name="_MailSendAuthentication">SMTP認証設定データ</param>
    ''' <remarks></remarks>
    Public Sub SetData(ByVal _MailSendAuthentication As DataObject.Device.AdminSetting.Network.Parameter.CMailSendAuthentication)
        ' The controls are assigned first, then the copy is taken, then SetEnabled runs.
        ' SetEnabled reads chkEnablePassword_Acs.Checked, so the checkbox must already hold the
        ' loaded value. The assignments can raise DataChanged through the change handlers.
        With _MailSendAuthentication
            cmbAuthenticationType.SelectedValue = .Type
            txtSmtpTime.Text = .PopBeforeSmtpSetting
            With .SmtpAuthSetting
                txtUserName.Text = .User
                chkEnablePassword_Acs.Checked = .IsPasswordEnable
                txtPassword.Text = .Password
                txtRealm.Text = .Realm
            End With
            myInitAuthenticationType = .Type
            myInitSmtpTime = .PopBeforeSmtpSetting
            With .SmtpAuthSetting
                myInitUserName = .User
                myInitIsPasswordEnable = .IsPasswordEnable
                myInitPassword = .Password
                myInitRealm = .Realm
            End With
            ' Called directly because SelectedValueChanged fires only when the value actually
            ' changes, and the combo handler is attached only by InitControl.
            SetEnabled(.Type)
        End With
    End Sub

    ''' <summary>
    ''' Each GetDisp function follows the same rule. For example, with type PopBeforeSmtp the user
    ''' name box is disabled, so GetDispUserName returns myInitUserName even if the box shows other
    ''' text.
    ''' </summary>
    Private Function GetDispAuthenticationType() As String
        If cmbAuthenticationType.Enabled Then
            Return CStr(cmbAuthenticationType.SelectedValue)
        Else
            Return myInitAuthenticationType
        End If
    End Function

    Private Function GetDispPopBeforeSmtpSetting() As String
        If txtSmtpTime.Enabled Then
            Return txtSmtpTime.Text
        Else
            Return myInitSmtpTime
        End If
    End Function

    Private Function GetDispUserName() As String
        If txtUserName.Enabled Then
            Return txtUserName.Text
        Else
            Return myInitUserName
        End If
    End Function

    ''' <summary>
    ''' The checkbox is enabled only for SmtpAuthentication or Both, so for the other types the
    ''' loaded flag is returned.
    ''' </summary>
    Private Function GetDispIsPasswordEnable() As Boolean
        If chkEnablePassword_Acs.Enabled Then
            Return chkEnablePassword_Acs.Checked
        Else
            Return myInitIsPasswordEnable
        End If
    End Function

    ''' <summary>
    ''' SetEnabled enables txtPassword only for SmtpAuthentication or Both with the checkbox
    ''' checked, and the checkbox handler toggles it after that.
    ''' </summary>
    Private Function GetDispPassword() As String
        If txtPassword.Enabled Then
            Return txtPassword.Text
        Else
            Return myInitPassword
        End If
    End Function

    Private Function GetDispRealm() As String
        If txtRealm.Enabled Then
            Return txtRealm.Text
        Else
            Return myInitRealm
        End If
    End Function

    ''' <summary>データコントロールに設定されたデータを取得する</summary>
    ''' <param name="_MailSendAuthentication">SMTP認証設定データ</param>
    ''' <remarks></remarks>
    Public Sub GetData(ByRef _MailSendAuthentication As DataObject.Device.AdminSetting.Network.Parameter.CMailSendAuthentication)
        ' Writes into the properties of the object passed in. When the whole control is disabled,
        ' it writes back exactly the values SetData received.
        With _MailSendAuthentication
            If Me.Enabled Then
                .Type = GetDispAuthenticationType()
                .PopBeforeSmtpSetting = GetDispPopBeforeSmtpSetting()
                With .SmtpAuthSetting
                    .User = GetDispUserName()
                    .IsPasswordEnable = GetDispIsPasswordEnable()
                    .Password = GetDispPassword()
                    .Realm = GetDispRealm()
                End With
            Else
                .Type = myInitAuthenticationType
                .PopBeforeSmtpSetting = myInitSmtpTime
                With .SmtpAuthSetting
                    .User = myInitUserName
                    .IsPasswordEnable = myInitIsPasswordEnable
                    .Password = myInitPassword
                    .Realm = myInitRealm
                End With
            End If
        End With
    End Sub

    ''' <summary>データコントロールに設定されている内容の文字列を取得する</summary>
    ''' <returns>データコントロールに設定されている内容の文字列</returns>
    ''' <remarks></remarks>
    Public Function GetText() As String
        '非表示の場合空白を返す
        If Me.Enabled Or myDispSpread Then '表示・詳細設定表示の場合
            ' The display text of the combo is used for the type, while the branch below matches
            ' on SelectedValue codes. For Both with the checkbox checked, the result is "type
            ' title=text, POP title=time, user title=name, enable message, realm title=realm".
            Dim strText As String = ""

            strText = strText & myAuthenticationTitle & "=" & cmbAuthenticationType.Text

            ' Off, and any value not listed, appends nothing. Unlike GetValue, this reads the
            ' controls directly and never the kept copy.
            Select Case CStr(cmbAuthenticationType.SelectedValue)
                Case "Off"
                Case "PopBeforeSmtp"
                    strText = strText & ", " & GetTextPopBeforeSmtp()
                Case "SmtpAuthentication"
                    strText = strText & ", " & GetTextSmtpAuthentication()
                Case "Both"
                    strText = strText & ", " & GetTextPopBeforeSmtp()
                    strText = strText & ", " & GetTextSmtpAuthentication()
            End Select

            Return strText
        Else 'スプレッド表示の場合
            Return myParameterInfo.GetNoSettingMessage()
        End If
    End Function

    ''' <summary>
    ''' Only enabled fields are included. The user name part starts without a separator, and each
    ''' later part prepends ", ". The password itself is never written, only the enable or disable
    ''' message.
    ''' </summary>
    Private Function GetTextSmtpAuthentication() As String
        Dim strText As String = ""

        'ユーザ名
        If txtUserName.Enabled Then
            strText = strText & myUserNameTitle & "=" & txtUserName.Text
        End If

        'パスワード有効指定/無効指定
        If chkEnablePassword_Acs.Enabled Then
            ' The enable or disable message depends only on the checkbox state, so it is written
            ' even when the password box is empty.
            If chkEnablePassword_Acs.Checked Then
                strText = strText & ", " & myParameterInfo.PasswordEnableMessage
            Else
                strText = strText & ", " & myParameterInfo.PasswordDisableMessage
            End If
        End If

        'レルム
        If txtRealm.Enabled Then
            strText = strText & ", " & myRealmTitle & "=" & txtRealm.Text
        End If

        Return strText
    End Function

    ''' <summary>
    ''' Returns an empty string when the time box is disabled, so the caller still appends its ", "
    ''' separator.
    ''' </summary>
    Private Function GetTextPopBeforeSmtp() As String
        'SMTP時間
        If txtSmtpTime.Enabled Then
            Return myPopBeforeSmtpTitle & "=" & txtSmtpTime.Text
        End If
        Return ""
    End Function

    ''' <summary>指定された値を整形した文字列を作成する</summary>
    ''' <param name="_AuthenticationType">認証方式</param>
    ''' <param name="_SmtpTime">SMTP時間</param>
    ''' <param name="_UserName">ユーザー名</param>
    ''' <param name="_EnablePassword">パスワード有効指定</param>
    ''' <param name="_Password">パスワード</param>
    ''' <param name="_Realm">レルム</param>
    ''' <returns>整形された文字列</returns>
    ''' <remarks></remarks>
    Public Function CreateValueList(ByVal _AuthenticationType As String, ByVal _SmtpTime As String, ByVal _UserName As String, ByVal _EnablePassword As Boolean, _
                                    ByVal _Password As String, ByVal _Realm As String) As String
        ' Joins the six values with commas in a fixed order, with no quoting. The Boolean becomes
        ' "True" or "False" through string concatenation. For example, ("SmtpAuthentication", "",
        ' "user1", True, "pw", "r1") gives "SmtpAuthentication,,user1,True,pw,r1".
        Dim strText As String = ""

        strText = strText & _AuthenticationType & ","
        strText = strText & _SmtpTime & ","
        strText = strText & _UserName & "," & _EnablePassword & "," & _Password & "," & _Realm

        Return strText
    End Function

    ''' <summary>データコントロールに設定されている内容の文字列を取得する</summary>
    ''' <returns>データコントロールに設定されている内容の文字列</returns>
    ''' <remarks></remarks>
    Public Function GetValue() As String
        ' Uses the same source rule as GetData, so the two always describe the same values.
        If Me.Enabled Then
            Return CreateValueList(GetDispAuthenticationType(), GetDispPopBeforeSmtpSetting(), GetDispUserName(), GetDispIsPasswordEnable(), _
                                   GetDispPassword(), GetDispRealm())
        Else
            Return CreateValueList(myInitAuthenticationType, myInitSmtpTime, myInitUserName, myInitIsPasswordEnable, _
                                                       myInitPassword, myInitRealm)
        End If
    End Function

    ''' <summary>認証方式に応じた、有効無効</summary>
    ''' <param name="strAuthenticationType">認証方式</param>
    Private Sub SetEnabled(ByVal strAuthenticationType As String)
        ' The flags default to False, so a type outside the four listed cases disables every
        ' dependent field. The password flag follows the checkbox only when SMTP auth is in use.
        Dim blnEnableSmtpTime As Boolean
        Dim blnEnableSmtpAuth As Boolean
        Dim blnEnableSmtpAuth_Password As Boolean
        Select Case strAuthenticationType
            Case "PopBeforeSmtp"
                blnEnableSmtpTime = True
                blnEnableSmtpAuth = False
                blnEnableSmtpAuth_Password = False
            Case "SmtpAuthentication"
                blnEnableSmtpTime = False
                blnEnableSmtpAuth = True
                blnEnableSmtpAuth_Password = chkEnablePassword_Acs.Checked
            Case "Both"
                blnEnableSmtpTime = True
                blnEnableSmtpAuth = True
                blnEnableSmtpAuth_Password = chkEnablePassword_Acs.Checked
            Case "Off"
                blnEnableSmtpTime = False
                blnEnableSmtpAuth = False
                blnEnableSmtpAuth_Password = False
        End Select

        'SMTP時間
        lblSmtpTime_Acs.Enabled = blnEnableSmtpTime
        txtSmtpTime.Enabled = blnEnableSmtpTime

        'ユーザー名
        lblUserName_Acs.Enabled = blnEnableSmtpAuth
        txtUserName.Enabled = blnEnableSmtpAuth
        ' The checkbox shares the user name's enabled state, so the password switch can be changed
        ' only while SMTP auth fields are active.
        chkEnablePassword_Acs.Enabled = blnEnableSmtpAuth

        '有効指定
        SetPasswordControlEnabled(blnEnableSmtpAuth_Password)

        'レルム
        lblRealm_Acs.Enabled = blnEnableSmtpAuth
        txtRealm.Enabled = blnEnableSmtpAuth
    End Sub

    ''' <summary>
    ''' Shared by SetEnabled and the checkbox handler, so the label and the text box always switch
    ''' together.
    ''' </summary>
    Private Sub SetPasswordControlEnabled(ByVal blnEnabledPassword As Boolean)
        lblPassword_Acs.Enabled = blnEnabledPassword
        txtPassword.Enabled = blnEnabledPassword
    End Sub

    ''' <summary>
    ''' Not bound with Handles. InitControl attaches it after filling the combo, so filling the list
    ''' cannot run SetEnabled or raise DataChanged.
    ''' </summary>
    Private Sub cmbAuthenticationType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        SetEnabled(CStr(cmbAuthenticationType.SelectedValue))
        RaiseEvent DataChanged(Me, e)
    End Sub

    Private Sub txtSmtpTime_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSmtpTime.TextChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

    Private Sub txtPassword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

    Private Sub txtUserName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserName.TextChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

    ''' <summary>
    ''' Re-enables or disables the password box at once without re-running SetEnabled for the other
    ''' fields.
    ''' </summary>
    Private Sub chkEnable_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnablePassword_Acs.CheckedChanged
        SetPasswordControlEnabled(chkEnablePassword_Acs.Checked)
        RaiseEvent DataChanged(Me, e)
    End Sub

    Private Sub txtRealm_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRealm.TextChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

    ''' <summary>コントロール初期化</summary>
    ''' <param name="objDefineEmailAuthentication">デバイスから取得した定義情報</param>
    ''' <param name="aryComboList">コンボリスト（認証方式）</param>
    ''' <param name="objParameterInfo">パラメータ情報</param>
    ''' <param name="objToolTip">ツールチップ</param>
    ''' <remarks></remarks>
    Public Sub InitControl(ByVal objDefineEmailAuthentication As Define.Objects.DeviceInfoDetail.Parameter.MailSend.CAuthentication, _
                           ByVal aryComboList As System.Collections.ArrayList, _
                           ByVal objParameterInfo As GUI.CParameterInfo, _
                           ByRef objToolTip As ToolTip, _
                           Optional ByVal blnDispSpread As Boolean = True)
        '認証方式
        Library.CFormUtility.SetComboBoxItem(cmbAuthenticationType, aryComboList)
        ' Stored before anything else reads it. GetText dereferences this field, so it must be set
        ' before GetText is called.
        myParameterInfo = objParameterInfo

        GUI.UserComponent.CComboBox.InitControl(objDefineEmailAuthentication.Type, cmbAuthenticationType, lblAuthType_Acs, objToolTip)
        GUI.UserComponent.CCheckBox.InitControl(chkEnablePassword_Acs, objToolTip)

        'SMTP時間
        txtSmtpTime.InitControl(objDefineEmailAuthentication.PopBeforeSmtpSetting, UserComponent.PsaInputText.ControlType.OnlyNumeric, lblSmtpTime_Acs, Nothing, objToolTip)
        'ユーザー名
        txtUserName.InitControl(objDefineEmailAuthentication.SmtpAuthSetting.User, UserComponent.PsaInputText.ControlType.AlphabetAndNumeric, lblUserName_Acs, Nothing, objToolTip)
        'パスワード
        txtPassword.InitControl(objDefineEmailAuthentication.SmtpAuthSetting.Password, UserComponent.PsaInputText.ControlType.AlphabetAndNumeric, lblPassword_Acs, Nothing, objToolTip)
        'レルム
        txtRealm.InitControl(objDefineEmailAuthentication.SmtpAuthSetting.Realm, UserComponent.PsaInputText.ControlType.AlphabetAndNumeric, lblRealm_Acs, Nothing, objToolTip)


        ' The titles are read once here. Changing the resources later does not update GetText
        ' output until InitControl runs again.
        myAuthenticationTitle = Library.CResource.GetResource("ColumnName_MailSendAuthType", "", "")
        myPopBeforeSmtpTitle = Library.CResource.GetResource("ColumnName_MailSendPopBeforeSmtpSetting", "", "")
        myUserNameTitle = Library.CResource.GetResource("ColumnName_MailSendUserId", "", "")
        myRealmTitle = Library.CResource.GetResource("ColumnName_MailSendRealm", "", "")

        ' Defaults to True through the optional parameter, which keeps the summary visible in
        ' GetText for a disabled control.
        myDispSpread = blnDispSpread

        ' Attached last, after the items and initial state are in place. Calling InitControl twice
        ' would attach the handler twice, so each selection change would run SetEnabled and raise
        ' DataChanged twice.
        AddHandler cmbAuthenticationType.SelectedValueChanged, AddressOf Me.cmbAuthenticationType_SelectedValueChanged
    End Sub
#End Region
End Class
End Namespace
