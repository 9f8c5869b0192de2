Namespace GUI.Setting.Address.UserControl
''' <summary>
''' FTP宛先設定用UserControl
''' </summary>
Public Class UCtlFtp

    ''' <summary>
    ''' ＦＴＰモードの設定値をＧＵＩへ表示します。
    ''' </summary>
    ''' <param name="objFtpServerMode">[IN]FTPモード</param>
    Public Sub ObjectToGUI(ByVal objFtpServerMode As DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter.CFtpServerMode)
        ' Copies each stored text field to its control as is; the three option flags become check
        ' states.
        With objFtpServerMode
            txtHost.Text = .Address
            txtPortNo.Text = .PortNo
            txtFilePath.Text = .Folder
            txtUserID.Text = .User
            txtPassword.Text = .Password
            ' The flags are kept as text; "true" in any letter case means checked.
            chkAnonymous_Acs.Checked = (String.Compare(.Anonymous, "true", True) = 0)
            chkPassive_Acs.Checked = (String.Compare(.Passive, "true", True) = 0)
            chkProxy_Acs.Checked = (String.Compare(.Proxy, "true", True) = 0)
        End With
    End Sub

    ''' <summary>
    ''' ＦＴＰモードの設定値を取得します。
    ''' </summary>
    ''' <param name="objFtpServerMode">[IN]FTPモード</param>
    Public Sub GUIToObject(ByRef objFtpServerMode As DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter.CFtpServerMode)
        ' Writes each control value back onto the passed object, field by field.
        With objFtpServerMode
            .Address = txtHost.Text
            .PortNo = txtPortNo.Text
            .Folder = txtFilePath.Text
            .User = txtUserID.Text
            .Password = txtPassword.Text
            ' CStr of a Boolean gives "True" or "False", lowered here to "true" or "false".
            ' ObjectToGUI reads these back as checked or not, so the two methods round-trip.
            .Anonymous = CStr(chkAnonymous_Acs.Checked).ToLower
            .Passive = CStr(chkPassive_Acs.Checked).ToLower
            .Proxy = CStr(chkProxy_Acs.Checked).ToLower
        End With
    End Sub

    ''' <summary>
    ''' コントロールを初期化します。
    ''' </summary>
    ''' <param name="objDefine">[IN]定義データ</param>
    ''' <param name="objLabelNecessary">[IN]必須ラベル</param>
    ''' <param name="objToolTip">[IN]ツールチップ</param>
    Public Sub InitControl(ByVal objDefine As Plugin.GsLpPh20Plugin.Define.Objects.Address.Parameter.Abbr.CFtpServerMode, _
                           ByRef objLabelNecessary As System.Windows.Forms.Label, _
                           ByRef objToolTip As System.Windows.Forms.ToolTip)
        ' Each text box gets its definition entry, an input kind, its caption label, the shared
        ' required-field label and the tooltip. The port uses the PortNumber kind and the password
        ' the Password kind, while the other boxes accept all input.
        txtHost.InitControl(objDefine.Address, GUI.UserComponent.PsaInputText.ControlType.All, lblHost_Acs, objLabelNecessary, objToolTip)
        txtPortNo.InitControl(objDefine.PortNo, GUI.UserComponent.PsaInputText.ControlType.PortNumber, lblPortNo_Acs, objLabelNecessary, objToolTip)
        txtFilePath.InitControl(objDefine.Folder, GUI.UserComponent.PsaInputText.ControlType.All, lblFilePath_Acs, objLabelNecessary, objToolTip)
        txtUserID.InitControl(objDefine.User, GUI.UserComponent.PsaInputText.ControlType.All, lblUserID_Acs, objLabelNecessary, objToolTip)
        txtPassword.InitControl(objDefine.Password, GUI.UserComponent.PsaInputText.ControlType.Password, lblPassword_Acs, objLabelNecessary, objToolTip)
        ' The check boxes take only the tooltip and have no definition entry.
        GUI.UserComponent.CCheckBox.InitControl(chkAnonymous_Acs, objToolTip)
        GUI.UserComponent.CCheckBox.InitControl(chkPassive_Acs, objToolTip)
        GUI.UserComponent.CCheckBox.InitControl(chkProxy_Acs, objToolTip)
    End Sub

End Class
End Namespace
