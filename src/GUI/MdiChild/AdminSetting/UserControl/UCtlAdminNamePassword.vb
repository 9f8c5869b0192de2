' Edits a user name, a password-enabled flag and a password as one setting, using two input text
' boxes, a check box and labels. A caller first runs InitControl to bind the text boxes to their
' definitions and to store the parameter info, title and display flag. It then runs SetData to
' load the values, which are also kept as the initial values. GetData and GetValue read the
' current inputs while the control is enabled and fall back to those initial values otherwise,
' while GetText builds a one-line summary. Every edit to the inputs is reported outward through
' DataChanged.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent

Namespace GUI.MdiChild.AdminSetting.UserControl

    ''' <summary>
    ''' ユーザー名、パスワードを表すユーザーコントロールの厳密設定クラス
    ''' </summary>
    Public Class UCtlAdminNamePassword


#Region "プロパティ"

        'ユーザー名タイトル文字列を取得または設定します
        ''' <summary>
        ''' ユーザー名タイトル文字列を取得または設定します
        ''' </summary>
        ''' <value>ユーザー名タイトル文字列</value>
        ''' <returns>ユーザー名タイトル文字列</returns>
        Public Property TitleTextUserName As String
            Get
                Return lblUserName_Acs.Text
            End Get
            Set(ByVal value As String)
                lblUserName_Acs.Text = value
            End Set
        End Property

        'パスワードタイトル文字列を取得または設定します
        ''' <summary>
        ''' パスワードタイトル文字列を取得または設定します
        ''' </summary>
        ''' <value>パスワードタイトル文字列</value>
        ''' <returns>パスワードタイトル文字列</returns>
        Public Property TitleTextPassword As String
            Get
                Return lblPassword_Acs.Text
            End Get
            Set(ByVal value As String)
                lblPassword_Acs.Text = value
            End Set
        End Property

        'パスワード有効タイトル文字列を取得または設定します
        ''' <summary>
        ''' パスワード有効タイトル文字列を取得または設定します
        ''' </summary>
        ''' <value>パスワード有効タイトル文字列</value>
        ''' <returns>パスワード有効タイトル文字列</returns>
        Public Property TitleEnablePassword As String
            Get
                Return chkEnable_Acs.Text
            End Get
            Set(ByVal value As String)
                chkEnable_Acs.Text = value
            End Set
        End Property

        'ヘルプ文字列を取得または設定します
        ''' <summary>
        ''' ヘルプ文字列を取得または設定します
        ''' </summary>
        ''' <value>ヘルプ文字列</value>
        ''' <returns>ヘルプ文字列</returns>
        Public Property HelpText As String
            Get
                Return lblDetail.Text
            End Get
            Set(ByVal value As String)
                lblDetail.Text = value
            End Set
        End Property

#End Region

#Region "イベント"

        '値更新通知イベント
        ''' <summary>値更新通知イベント</summary>
        Public Event DataChanged(sender As Object, e As System.EventArgs)

#End Region

#Region "データ設定と取得"

        ''' <summary>
        ''' コントロールにデータをセットする
        ''' </summary>
        ''' <param name="_ValueUserName">ユーザー名</param>
        ''' <param name="_EnablePassword">パスワード有効</param>
        ''' <param name="_ValuePassword">パスワード</param>
        Public Sub SetData(ByVal _ValueUserName As String, ByVal _EnablePassword As Boolean, ByVal _ValuePassword As String)
            ' Assigning the inputs here can run their change handlers, so DataChanged may fire
            ' while data is being loaded, before the initial copies below are updated.
            txtUserName.Text = _ValueUserName
            chkEnable_Acs.Checked = _EnablePassword
            txtPassword.Text = _ValuePassword
            ' The initial copies are what GetData and GetValue return when the control is
            ' disabled, and the password they fall back to while the check box is cleared.
            myInitName = _ValueUserName
            myInitCheck = _EnablePassword
            myInitPassword = _ValuePassword
            ' Called directly because CheckedChanged fires only when the value actually changes,
            ' so loading the same flag as the box already shows would otherwise leave the password
            ' box's enabled state untouched.
            SetControlEnabled(_EnablePassword)
        End Sub

        ''' <summary>
        ''' コントロールからデータを返す
        ''' </summary>
        ''' <param name="_ValueUserName">ユーザー名</param>
        ''' <param name="_EnablePassword">パスワード有効</param>
        ''' <param name="_ValuePassword">パスワード</param>
        Public Sub GetData(ByRef _ValueUserName As String, ByRef _EnablePassword As Boolean, ByRef _ValuePassword As String)
            ' Me.Enabled is the enabled state of this whole control, not the check box; a disabled
            ' control reports exactly the values last passed to SetData.
            If (Me.Enabled) Then
                _ValueUserName = txtUserName.Text
                _EnablePassword = chkEnable_Acs.Checked
                If (_EnablePassword) Then
                    '有効時のみ入力値をセット
                    _ValuePassword = txtPassword.Text
                Else
                    ' With the password turned off, the typed text is ignored and the loaded
                    ' password is handed back, so clearing the check box does not discard the
                    ' stored password.
                    _ValuePassword = myInitPassword
                End If
            Else
                '無効の場合は初期値を返す
                _ValueUserName = myInitName
                _EnablePassword = myInitCheck
                _ValuePassword = myInitPassword
            End If
        End Sub

        ''' <summary>
        ''' コントロールの表示内容を文字列として返す
        ''' </summary>
        ''' <returns>表示内容</returns>
        Public Function GetText() As String
            ' Or evaluates both sides. With myDispSpread True, the InitControl default, the
            ' summary shows the current inputs even when the control is disabled. InitControl must
            ' have run first, since both branches read myParameterInfo.
            If Me.Enabled Or myDispSpread Then
                Dim strStatus3 As String = ""
                ' If myTitleName is "User" and the name box holds "admin", this gives "User=admin,
                ' ", followed by the enable or disable message from the parameter info; the
                ' password text itself never appears in the summary.
                strStatus3 = myTitleName & "=" & txtUserName.Text & ", "
                If (chkEnable_Acs.Checked) Then
                    strStatus3 = strStatus3 & myParameterInfo.PasswordEnableMessage
                Else
                    strStatus3 = strStatus3 & myParameterInfo.PasswordDisableMessage
                End If
                Return strStatus3
            Else
                ' Used only when the control is disabled and myDispSpread is False, so the summary
                ' reports no setting instead of the inputs.
                Return myParameterInfo.GetNoSettingMessage()
            End If
        End Function

        ''' <summary>
        ''' コントロールの表示内容から、変更チェッカーに渡す文字列を作成する
        ''' </summary>
        ''' <param name="_ValueUserName">ユーザー名</param>
        ''' <param name="_EnablePassword">パスワード有効</param>
        ''' <param name="_ValuePassword">パスワード</param>
        ''' <returns>チェッカーに渡す文字列</returns>
        Public Function CreateValueList(ByVal _ValueUserName As String, ByVal _EnablePassword As Boolean, ByVal _ValuePassword As String) As String
            ' Five slots, indexes 0 to 4, alternating the three values with comma separators.
            Dim strValueList(4) As String
            strValueList(0) = _ValueUserName
            strValueList(1) = ","
            strValueList(2) = _EnablePassword.ToString
            strValueList(3) = ","
            strValueList(4) = _ValuePassword
            ' Example: ("admin", True, "pw") gives "admin,True,pw". Boolean.ToString writes True
            ' or False, so the middle part is always one of those two words.
            Return String.Concat(strValueList)
        End Function

        ''' <summary>
        ''' コントロールの表示内容から、変更チェッカーに渡す文字列を作成する
        ''' </summary>
        ''' <returns>チェッカーに渡す文字列</returns>
        Public Function GetValue() As String
            ' Makes the same choices as GetData, so the change checker compares the same values
            ' that GetData would return.
            If Me.Enabled Then
                'コントロールの内容を取得
                If chkEnable_Acs.Checked Then
                    Return CreateValueList(txtUserName.Text, chkEnable_Acs.Checked, txtPassword.Text)
                Else
                    ' The loaded password is used here rather than the typed text, matching
                    ' GetData while the password is turned off.
                    Return CreateValueList(txtUserName.Text, chkEnable_Acs.Checked, myInitPassword)
                End If
            Else
                '初期値を取得
                Return CreateValueList(myInitName, myInitCheck, myInitPassword)
            End If
        End Function

#End Region

#Region "プライベートメソッド"

        ''' <summary>
        ''' 入力可能、不可能状態を設定する
        ''' </summary>
        ''' <param name="blnEnabled">可能の場合trueを設定する</param>
        Private Sub SetControlEnabled(ByVal blnEnabled As Boolean)
            ' Only the password label and box follow the flag; the user name stays editable either
            ' way.
            lblPassword_Acs.Enabled = blnEnabled
            txtPassword.Enabled = blnEnabled
        End Sub

#End Region

#Region "メンバー"

        'パラメーター管理クラスを保持する
        ''' <summary>パラメーター管理クラスを保持する</summary>
        Private myParameterInfo As CParameterInfo

        '初期チェックボックス値を保持する
        ''' <summary>初期チェックボックス値を保持する</summary>
        Private myInitCheck As Boolean

        '初期名称値を保持する
        ''' <summary>初期名称値を保持する</summary>
        Private myInitName As String

        '初期パスワード値を保持する
        ''' <summary>初期パスワード値を保持する</summary>
        Private myInitPassword As String

        'タイトル名変数
        Private myTitleName As String

        'データ表示フラグ
        Private myDispSpread As Boolean

#End Region

#Region "プライベートイベントハンドラ"

        ''' <summary>パスワードテキストボックスの内容が変更された場合のイベントハンドラ</summary>
        ''' <param name="sender">イベントの送信側</param>
        ''' <param name="e">イベントのデータを含む、イベントデータ</param>
        Private Sub txtPassword_TextChanged(sender As Object, e As System.EventArgs) Handles txtPassword.TextChanged
            ' Forwards the event with this control as sender, so listeners see the whole setting
            ' rather than the inner text box.
            RaiseEvent DataChanged(Me, e)
        End Sub

        ''' <summary>ユーザーネームテキストボックスの内容が変更された場合のイベントハンドラ</summary>
        ''' <param name="sender">イベントの送信側</param>
        ''' <param name="e">イベントのデータを含む、イベントデータ</param>
        Private Sub txtUserName_TextChanged(sender As Object, e As System.EventArgs) Handles txtUserName.TextChanged
            RaiseEvent DataChanged(Me, e)
        End Sub

        ''' <summary>チェックボックスの内容が変更された場合のイベントハンドラ</summary>
        ''' <param name="sender">イベントの送信側</param>
        ''' <param name="e">イベントのデータを含む、イベントデータ</param>
        Private Sub chkEnable_Acs_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkEnable_Acs.CheckedChanged
            ' The password box is enabled or disabled before DataChanged is raised, so listeners
            ' already see it in its new state.
            SetControlEnabled(chkEnable_Acs.Checked)
            RaiseEvent DataChanged(Me, e)
        End Sub


#End Region

#Region "初期設定"

        ''' <summary>
        ''' 初期設定を行います
        ''' </summary>
        ''' <param name="objDefineUserName">設定値定義クラス(ユーザー名)</param>
        ''' <param name="objDefinePassword">設定値定義クラス(パスワード)</param>
        ''' <param name="objToolTip">ツールチップコントロール</param>
        ''' <remarks>初期設定を行う</remarks>
        Public Sub InitControl(ByVal objDefineUserName As CDefineItem, _
                               ByVal objDefinePassword As CDefineItem, _
                               ByRef objToolTip As ToolTip, _
                               ByVal objParameterInfo As CParameterInfo, _
                               ByVal strTitleName As String, _
                               Optional ByVal blnDispSpread As Boolean = True)

            '初期設定用サブルーチン
            Me.txtUserName.InitControl(objDefineUserName, _
                PsaInputText.ControlType.All, _
                Me.lblUserName_Acs, _
                Nothing, _
                objToolTip)

            ' Both text boxes get the same control type and the same tooltip, and each is paired
            ' with its own label; the fourth argument is Nothing for both.
            Me.txtPassword.InitControl(objDefinePassword, _
                PsaInputText.ControlType.All, _
                Me.lblPassword_Acs, _
                Nothing, _
                objToolTip)

            ' These fields are read only by GetText. SetData does not touch them, so InitControl
            ' may run before or after SetData, but it must run before GetText.
            myParameterInfo = objParameterInfo
            myDispSpread = blnDispSpread
            myTitleName = strTitleName
        End Sub

#End Region

    End Class

End Namespace
