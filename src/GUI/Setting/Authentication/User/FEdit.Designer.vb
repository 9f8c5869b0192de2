Namespace GUI.Setting.Authentication.User
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FEdit
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tbFuncLimit As System.Windows.Forms.TabControl
    Friend WithEvents tabBasicInformation As System.Windows.Forms.TabPage
    Friend WithEvents lblSetPerFunc As System.Windows.Forms.Label
    Friend WithEvents tabCounterLimit As System.Windows.Forms.TabPage
    Public WithEvents hlpUserEdit As System.Windows.Forms.HelpProvider
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ttpUserEdit As System.Windows.Forms.ToolTip
    Friend WithEvents txtName As GUI.UserComponent.PsaInputText
    Friend WithEvents lblNecessary As System.Windows.Forms.Label
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents ctlLimit As GUI.Setting.Authentication.UserControl.UCtlLimitSettingAll
    Friend WithEvents txtPassword As GUI.Setting.Authentication.UserControl.UCtlInputText
    Friend WithEvents txtMailAddress As GUI.Setting.Authentication.UserControl.UCtlInputText
    Friend WithEvents cmbTrackName As GUI.Setting.Authentication.UserControl.UCtlListSelect
    Friend WithEvents clbEnabled As GUI.Setting.Authentication.UserControl.UCtlCheckList
    Friend WithEvents lblUserName_Acs As System.Windows.Forms.Label

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblUserName_Acs = New System.Windows.Forms.Label
        Me.tbFuncLimit = New System.Windows.Forms.TabControl
        Me.tabBasicInformation = New System.Windows.Forms.TabPage
        Me.clbEnabled = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.UserControl.UCtlCheckList
        Me.lblSetPerFunc = New System.Windows.Forms.Label
        Me.tabCounterLimit = New System.Windows.Forms.TabPage
        Me.ctlLimit = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.UserControl.UCtlLimitSettingAll
        Me.hlpUserEdit = New System.Windows.Forms.HelpProvider
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.lblNecessary = New System.Windows.Forms.Label
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ttpUserEdit = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtName = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText
        Me.txtPassword = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.UserControl.UCtlInputText
        Me.txtMailAddress = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.UserControl.UCtlInputText
        Me.cmbTrackName = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.UserControl.UCtlListSelect
        Me.tbFuncLimit.SuspendLayout()
        Me.tabBasicInformation.SuspendLayout()
        Me.tabCounterLimit.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblUserName_Acs
        '
        Me.lblUserName_Acs.Location = New System.Drawing.Point(8, 16)
        Me.lblUserName_Acs.Name = "lblUserName_Acs"
        Me.lblUserName_Acs.Size = New System.Drawing.Size(212, 20)
        Me.lblUserName_Acs.TabIndex = 0
        Me.lblUserName_Acs.Tag = "02663"
        Me.lblUserName_Acs.Text = "ユーザ名："
        Me.lblUserName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbFuncLimit
        '
        Me.tbFuncLimit.Controls.Add(Me.tabBasicInformation)
        Me.tbFuncLimit.Controls.Add(Me.tabCounterLimit)
        Me.tbFuncLimit.Location = New System.Drawing.Point(8, 120)
        Me.tbFuncLimit.Name = "tbFuncLimit"
        Me.tbFuncLimit.SelectedIndex = 0
        Me.tbFuncLimit.Size = New System.Drawing.Size(576, 228)
        Me.tbFuncLimit.TabIndex = 5
        '
        'tabBasicInformation
        '
        Me.tabBasicInformation.Controls.Add(Me.clbEnabled)
        Me.tabBasicInformation.Controls.Add(Me.lblSetPerFunc)
        Me.tabBasicInformation.Location = New System.Drawing.Point(4, 21)
        Me.tabBasicInformation.Name = "tabBasicInformation"
        Me.tabBasicInformation.Size = New System.Drawing.Size(568, 203)
        Me.tabBasicInformation.TabIndex = 1
        Me.tabBasicInformation.Tag = "02747"
        Me.tabBasicInformation.Text = "機能制限"
        '
        'clbEnabled
        '
        Me.clbEnabled.Location = New System.Drawing.Point(208, 8)
        Me.clbEnabled.Name = "clbEnabled"
        Me.clbEnabled.Size = New System.Drawing.Size(364, 188)
        Me.clbEnabled.TabIndex = 1
        '
        'lblSetPerFunc
        '
        Me.lblSetPerFunc.Location = New System.Drawing.Point(4, 8)
        Me.lblSetPerFunc.Name = "lblSetPerFunc"
        Me.lblSetPerFunc.Size = New System.Drawing.Size(184, 28)
        Me.lblSetPerFunc.TabIndex = 0
        Me.lblSetPerFunc.Tag = ""
        Me.lblSetPerFunc.Text = "機能ごとの許可設定："
        '
        'tabCounterLimit
        '
        Me.tabCounterLimit.Controls.Add(Me.ctlLimit)
        Me.tabCounterLimit.Location = New System.Drawing.Point(4, 21)
        Me.tabCounterLimit.Name = "tabCounterLimit"
        Me.tabCounterLimit.Size = New System.Drawing.Size(568, 203)
        Me.tabCounterLimit.TabIndex = 2
        Me.tabCounterLimit.Tag = "02137"
        Me.tabCounterLimit.Text = "カウンタ上限設定"
        Me.tabCounterLimit.Visible = False
        '
        'ctlLimit
        '
        Me.ctlLimit.LabelCounterValue = "カウンタ値"
        Me.ctlLimit.LabelLimitSetting = "上限値設定"
        Me.ctlLimit.LabelLimitValue = "現在の上限値"
        Me.ctlLimit.Location = New System.Drawing.Point(8, 12)
        Me.ctlLimit.Name = "ctlLimit"
        Me.ctlLimit.Size = New System.Drawing.Size(556, 168)
        Me.ctlLimit.TabIndex = 1
        '
        'hlpUserEdit
        '
        Me.hlpUserEdit.HelpNamespace = ""
        '
        'pnlFooter
        '
        Me.pnlFooter.Controls.Add(Me.lblNecessary)
        Me.pnlFooter.Controls.Add(Me.lnkHelp)
        Me.pnlFooter.Controls.Add(Me.btnOK)
        Me.pnlFooter.Controls.Add(Me.btnCancel)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 362)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(592, 44)
        Me.pnlFooter.TabIndex = 6
        '
        'lblNecessary
        '
        Me.lblNecessary.Location = New System.Drawing.Point(132, 16)
        Me.lblNecessary.Name = "lblNecessary"
        Me.lblNecessary.Size = New System.Drawing.Size(208, 16)
        Me.lblNecessary.TabIndex = 0
        Me.lblNecessary.Tag = "40689"
        Me.lblNecessary.Text = "AboutNecessary"
        Me.lblNecessary.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lnkHelp
        '
        Me.lnkHelp.BackColor = System.Drawing.Color.Transparent
        Me.lnkHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lnkHelp.Location = New System.Drawing.Point(13, 16)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(100, 16)
        Me.lnkHelp.TabIndex = 3
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Tag = "02611"
        Me.lnkHelp.Text = "Help"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(358, 12)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(108, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Tag = "02274"
        Me.btnOK.Text = "OK"
        Me.ttpUserEdit.SetToolTip(Me.btnOK, "40016")
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(474, 12)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Tag = "02124"
        Me.btnCancel.Text = "Cancel"
        Me.ttpUserEdit.SetToolTip(Me.btnCancel, "40017")
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(220, 16)
        Me.txtName.MaxLength = 19
        Me.txtName.Name = "txtName"
        Me.txtName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtName.Size = New System.Drawing.Size(364, 20)
        Me.txtName.SupplementText = "(全角xx字、半角xx字以内)"
        Me.txtName.TabIndex = 1
        '
        'txtPassword
        '
        Me.txtPassword.LabelSupplement = "(全角xx字、半角xx字以内)"
        Me.txtPassword.LabelTitle = "パスワード"
        Me.txtPassword.Location = New System.Drawing.Point(8, 40)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(576, 20)
        Me.txtPassword.TabIndex = 2
        '
        'txtMailAddress
        '
        Me.txtMailAddress.LabelSupplement = "(全角xx字、半角xx字以内)"
        Me.txtMailAddress.LabelTitle = "E-Mail Address"
        Me.txtMailAddress.Location = New System.Drawing.Point(8, 64)
        Me.txtMailAddress.Name = "txtMailAddress"
        Me.txtMailAddress.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtMailAddress.Size = New System.Drawing.Size(576, 20)
        Me.txtMailAddress.TabIndex = 3
        '
        'cmbTrackName
        '
        Me.cmbTrackName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTrackName.LabelTitle = "所属部門："
        Me.cmbTrackName.Location = New System.Drawing.Point(8, 88)
        Me.cmbTrackName.Name = "cmbTrackName"
        Me.cmbTrackName.Size = New System.Drawing.Size(576, 20)
        Me.cmbTrackName.TabIndex = 4
        '
        'FEdit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(592, 406)
        Me.Controls.Add(Me.cmbTrackName)
        Me.Controls.Add(Me.txtMailAddress)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblUserName_Acs)
        Me.Controls.Add(Me.tbFuncLimit)
        Me.Controls.Add(Me.pnlFooter)
        Me.hlpUserEdit.SetHelpKeyword(Me, "/data/ABU2_authUserEdit.html")
        Me.Name = "FEdit"
        Me.hlpUserEdit.SetShowHelp(Me, True)
        Me.Text = "FEdit"
        Me.tbFuncLimit.ResumeLayout(False)
        Me.tabBasicInformation.ResumeLayout(False)
        Me.tabCounterLimit.ResumeLayout(False)
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
