Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant
Namespace GUI.Setting.Address.ProgramKey
Partial Class FSingleEdit
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents pnlButtons_No As System.Windows.Forms.Panel
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Protected WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents rdoSendGroupScan_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSendGroupFax_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents txtKeyNo As System.Windows.Forms.Label
    Friend WithEvents lblNecessary As System.Windows.Forms.Label
    Friend WithEvents lblKeyNo As System.Windows.Forms.Label
    Friend WithEvents lblSendGroup As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlButton As System.Windows.Forms.Panel
    Friend WithEvents ctlNoSetting As Setting.Address.UserControl.UCtlNoSetting
    Friend WithEvents ctlSmb As Setting.Address.UserControl.UCtlSmb
    Friend WithEvents ctlBox As Setting.Address.UserControl.UCtlSelectBox
    Friend WithEvents ctlFtp As Setting.Address.UserControl.UCtlFtp
    Friend WithEvents ctlIfax As Setting.Address.UserControl.UCtlIfax
    Friend WithEvents ctlEmail As Setting.Address.UserControl.UCtlEmail
    Friend WithEvents ctlFax As Setting.Address.UserControl.UCtlFax
    Friend WithEvents cmbSendMode As System.Windows.Forms.ComboBox
    Friend WithEvents ctlGroup As Setting.Address.UserControl.UCtlSelectGroup
    Friend WithEvents ctlAbbr As Setting.Address.UserControl.UCtlSelectDial
    Friend WithEvents txtName As UserComponent.PsaInputText
    Protected WithEvents btnScanSetting_AcsD As System.Windows.Forms.Button
    Friend WithEvents lblCommunicationSetting As System.Windows.Forms.Label
    Friend WithEvents lblScanSetting As System.Windows.Forms.Label
    Protected WithEvents btnCommunicationSetting_AcsD As System.Windows.Forms.Button
    Friend WithEvents lblName_Acs As System.Windows.Forms.Label
    Friend WithEvents lblDestinationType_Acs As System.Windows.Forms.Label
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.pnlButtons_No = New System.Windows.Forms.Panel
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.txtName = New UserComponent.PsaInputText
        Me.rdoSendGroupScan_Acs = New System.Windows.Forms.RadioButton
        Me.rdoSendGroupFax_Acs = New System.Windows.Forms.RadioButton
        Me.txtKeyNo = New System.Windows.Forms.Label
        Me.lblName_Acs = New System.Windows.Forms.Label
        Me.lblDestinationType_Acs = New System.Windows.Forms.Label
        Me.cmbSendMode = New System.Windows.Forms.ComboBox
        Me.lblNecessary = New System.Windows.Forms.Label
        Me.lblKeyNo = New System.Windows.Forms.Label
        Me.lblSendGroup = New System.Windows.Forms.Label
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.ctlAbbr = New Setting.Address.UserControl.UCtlSelectDial
        Me.ctlGroup = New Setting.Address.UserControl.UCtlSelectGroup
        Me.ctlNoSetting = New Setting.Address.UserControl.UCtlNoSetting
        Me.ctlSmb = New Setting.Address.UserControl.UCtlSmb
        Me.ctlBox = New Setting.Address.UserControl.UCtlSelectBox
        Me.ctlFtp = New Setting.Address.UserControl.UCtlFtp
        Me.ctlIfax = New Setting.Address.UserControl.UCtlIfax
        Me.ctlEmail = New Setting.Address.UserControl.UCtlEmail
        Me.ctlFax = New Setting.Address.UserControl.UCtlFax
        Me.pnlButton = New System.Windows.Forms.Panel
        Me.btnScanSetting_AcsD = New System.Windows.Forms.Button
        Me.lblCommunicationSetting = New System.Windows.Forms.Label
        Me.lblScanSetting = New System.Windows.Forms.Label
        Me.btnCommunicationSetting_AcsD = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.pnlButtons_No.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlButton.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlButtons_No
        '
        Me.pnlButtons_No.Controls.Add(Me.lnkHelp)
        Me.pnlButtons_No.Controls.Add(Me.btnOK)
        Me.pnlButtons_No.Controls.Add(Me.btnCancel)
        Me.pnlButtons_No.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons_No.Location = New System.Drawing.Point(0, 362)
        Me.pnlButtons_No.Name = "pnlButtons_No"
        Me.pnlButtons_No.Size = New System.Drawing.Size(592, 44)
        Me.pnlButtons_No.TabIndex = 3
        '
        'lnkHelp
        '
        Me.lnkHelp.BackColor = System.Drawing.Color.Transparent
        Me.lnkHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lnkHelp.Location = New System.Drawing.Point(10, 13)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(104, 16)
        Me.lnkHelp.TabIndex = 2
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Tag = "02611"
        Me.lnkHelp.Text = "Help"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(360, 12)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(108, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Tag = "02274"
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(476, 12)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Tag = "02394"
        Me.btnCancel.Text = "Cancel"
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.txtName)
        Me.pnlHeader.Controls.Add(Me.rdoSendGroupScan_Acs)
        Me.pnlHeader.Controls.Add(Me.rdoSendGroupFax_Acs)
        Me.pnlHeader.Controls.Add(Me.txtKeyNo)
        Me.pnlHeader.Controls.Add(Me.lblName_Acs)
        Me.pnlHeader.Controls.Add(Me.lblDestinationType_Acs)
        Me.pnlHeader.Controls.Add(Me.cmbSendMode)
        Me.pnlHeader.Controls.Add(Me.lblNecessary)
        Me.pnlHeader.Controls.Add(Me.lblKeyNo)
        Me.pnlHeader.Controls.Add(Me.lblSendGroup)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(592, 104)
        Me.pnlHeader.TabIndex = 0
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(176, 32)
        Me.txtName.MaxLength = 32767
        Me.txtName.Name = "txtName"
        Me.txtName.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtName.Size = New System.Drawing.Size(408, 20)
        Me.txtName.SupplementText = "Label1"
        Me.txtName.TabIndex = 4
        '
        'rdoSendGroupScan_Acs
        '
        Me.rdoSendGroupScan_Acs.Checked = True
        Me.rdoSendGroupScan_Acs.Location = New System.Drawing.Point(176, 56)
        Me.rdoSendGroupScan_Acs.Name = "rdoSendGroupScan_Acs"
        Me.rdoSendGroupScan_Acs.Size = New System.Drawing.Size(88, 20)
        Me.rdoSendGroupScan_Acs.TabIndex = 6
        Me.rdoSendGroupScan_Acs.TabStop = True
        Me.rdoSendGroupScan_Acs.Tag = "20283"
        Me.rdoSendGroupScan_Acs.Text = "Scan"
        '
        'rdoSendGroupFax_Acs
        '
        Me.rdoSendGroupFax_Acs.Location = New System.Drawing.Point(268, 56)
        Me.rdoSendGroupFax_Acs.Name = "rdoSendGroupFax_Acs"
        Me.rdoSendGroupFax_Acs.Size = New System.Drawing.Size(88, 20)
        Me.rdoSendGroupFax_Acs.TabIndex = 7
        Me.rdoSendGroupFax_Acs.Tag = "20284"
        Me.rdoSendGroupFax_Acs.Text = "Fax"
        '
        'txtKeyNo
        '
        Me.txtKeyNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtKeyNo.Location = New System.Drawing.Point(176, 8)
        Me.txtKeyNo.Name = "txtKeyNo"
        Me.txtKeyNo.Size = New System.Drawing.Size(88, 20)
        Me.txtKeyNo.TabIndex = 1
        Me.txtKeyNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblName_Acs
        '
        Me.lblName_Acs.Location = New System.Drawing.Point(8, 32)
        Me.lblName_Acs.Name = "lblName_Acs"
        Me.lblName_Acs.Size = New System.Drawing.Size(164, 20)
        Me.lblName_Acs.TabIndex = 3
        Me.lblName_Acs.Tag = "02566"
        Me.lblName_Acs.Text = "Program Name"
        Me.lblName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDestinationType_Acs
        '
        Me.lblDestinationType_Acs.Location = New System.Drawing.Point(8, 80)
        Me.lblDestinationType_Acs.Name = "lblDestinationType_Acs"
        Me.lblDestinationType_Acs.Size = New System.Drawing.Size(164, 20)
        Me.lblDestinationType_Acs.TabIndex = 8
        Me.lblDestinationType_Acs.Tag = "02697"
        Me.lblDestinationType_Acs.Text = "Destination type"
        Me.lblDestinationType_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSendMode
        '
        Me.cmbSendMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSendMode.Location = New System.Drawing.Point(176, 80)
        Me.cmbSendMode.Name = "cmbSendMode"
        Me.cmbSendMode.Size = New System.Drawing.Size(240, 20)
        Me.cmbSendMode.TabIndex = 9
        '
        'lblNecessary
        '
        Me.lblNecessary.Location = New System.Drawing.Point(316, 8)
        Me.lblNecessary.Name = "lblNecessary"
        Me.lblNecessary.Size = New System.Drawing.Size(268, 20)
        Me.lblNecessary.TabIndex = 2
        Me.lblNecessary.Tag = "40689"
        Me.lblNecessary.Text = "AboutNecessary"
        Me.lblNecessary.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblKeyNo
        '
        Me.lblKeyNo.Location = New System.Drawing.Point(8, 8)
        Me.lblKeyNo.Name = "lblKeyNo"
        Me.lblKeyNo.Size = New System.Drawing.Size(164, 20)
        Me.lblKeyNo.TabIndex = 0
        Me.lblKeyNo.Tag = "02374"
        Me.lblKeyNo.Text = "Entry No."
        Me.lblKeyNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSendGroup
        '
        Me.lblSendGroup.Location = New System.Drawing.Point(8, 56)
        Me.lblSendGroup.Name = "lblSendGroup"
        Me.lblSendGroup.Size = New System.Drawing.Size(164, 20)
        Me.lblSendGroup.TabIndex = 5
        Me.lblSendGroup.Tag = "20326"
        Me.lblSendGroup.Text = "SendGroup"
        Me.lblSendGroup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.ctlAbbr)
        Me.pnlMain.Controls.Add(Me.ctlGroup)
        Me.pnlMain.Controls.Add(Me.ctlNoSetting)
        Me.pnlMain.Controls.Add(Me.ctlSmb)
        Me.pnlMain.Controls.Add(Me.ctlBox)
        Me.pnlMain.Controls.Add(Me.ctlFtp)
        Me.pnlMain.Controls.Add(Me.ctlIfax)
        Me.pnlMain.Controls.Add(Me.ctlEmail)
        Me.pnlMain.Controls.Add(Me.ctlFax)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 104)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(592, 210)
        Me.pnlMain.TabIndex = 1
        '
        'ctlAbbr
        '
        Me.ctlAbbr.Location = New System.Drawing.Point(436, 72)
        Me.ctlAbbr.Name = "ctlAbbr"
        Me.ctlAbbr.Size = New System.Drawing.Size(148, 44)
        Me.ctlAbbr.TabIndex = 15
        '
        'ctlGroup
        '
        Me.ctlGroup.Location = New System.Drawing.Point(436, 8)
        Me.ctlGroup.Name = "ctlGroup"
        Me.ctlGroup.Size = New System.Drawing.Size(148, 32)
        Me.ctlGroup.TabIndex = 14
        '
        'ctlNoSetting
        '
        Me.ctlNoSetting.Location = New System.Drawing.Point(14, 176)
        Me.ctlNoSetting.Name = "ctlNoSetting"
        Me.ctlNoSetting.Size = New System.Drawing.Size(418, 28)
        Me.ctlNoSetting.TabIndex = 13
        '
        'ctlSmb
        '
        Me.ctlSmb.Location = New System.Drawing.Point(14, 36)
        Me.ctlSmb.Name = "ctlSmb"
        Me.ctlSmb.Size = New System.Drawing.Size(418, 28)
        Me.ctlSmb.TabIndex = 8
        Me.ctlSmb.Tag = ""
        '
        'ctlBox
        '
        Me.ctlBox.Location = New System.Drawing.Point(14, 91)
        Me.ctlBox.Name = "ctlBox"
        Me.ctlBox.Size = New System.Drawing.Size(418, 28)
        Me.ctlBox.TabIndex = 10
        '
        'ctlFtp
        '
        Me.ctlFtp.Location = New System.Drawing.Point(14, 64)
        Me.ctlFtp.Name = "ctlFtp"
        Me.ctlFtp.Size = New System.Drawing.Size(418, 28)
        Me.ctlFtp.TabIndex = 9
        '
        'ctlIfax
        '
        Me.ctlIfax.Location = New System.Drawing.Point(14, 148)
        Me.ctlIfax.Name = "ctlIfax"
        Me.ctlIfax.Size = New System.Drawing.Size(418, 28)
        Me.ctlIfax.TabIndex = 12
        '
        'ctlEmail
        '
        Me.ctlEmail.Location = New System.Drawing.Point(14, 120)
        Me.ctlEmail.Name = "ctlEmail"
        Me.ctlEmail.Size = New System.Drawing.Size(418, 28)
        Me.ctlEmail.TabIndex = 11
        '
        'ctlFax
        '
        Me.ctlFax.Location = New System.Drawing.Point(14, 8)
        Me.ctlFax.Name = "ctlFax"
        Me.ctlFax.Size = New System.Drawing.Size(418, 28)
        Me.ctlFax.TabIndex = 7
        Me.ctlFax.Tag = ""
        '
        'pnlButton
        '
        Me.pnlButton.Controls.Add(Me.btnScanSetting_AcsD)
        Me.pnlButton.Controls.Add(Me.lblCommunicationSetting)
        Me.pnlButton.Controls.Add(Me.lblScanSetting)
        Me.pnlButton.Controls.Add(Me.btnCommunicationSetting_AcsD)
        Me.pnlButton.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButton.Location = New System.Drawing.Point(0, 314)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(592, 48)
        Me.pnlButton.TabIndex = 2
        '
        'btnScanSetting_AcsD
        '
        Me.btnScanSetting_AcsD.Location = New System.Drawing.Point(140, 2)
        Me.btnScanSetting_AcsD.Name = "btnScanSetting_AcsD"
        Me.btnScanSetting_AcsD.Size = New System.Drawing.Size(144, 44)
        Me.btnScanSetting_AcsD.TabIndex = 1
        Me.btnScanSetting_AcsD.Tag = "02797"
        Me.btnScanSetting_AcsD.Text = "Origianl document setting"
        '
        'lblCommunicationSetting
        '
        Me.lblCommunicationSetting.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCommunicationSetting.Location = New System.Drawing.Point(308, 2)
        Me.lblCommunicationSetting.Name = "lblCommunicationSetting"
        Me.lblCommunicationSetting.Size = New System.Drawing.Size(128, 44)
        Me.lblCommunicationSetting.TabIndex = 2
        Me.lblCommunicationSetting.Text = "XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX"
        Me.lblCommunicationSetting.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblScanSetting
        '
        Me.lblScanSetting.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblScanSetting.Location = New System.Drawing.Point(8, 2)
        Me.lblScanSetting.Name = "lblScanSetting"
        Me.lblScanSetting.Size = New System.Drawing.Size(128, 44)
        Me.lblScanSetting.TabIndex = 0
        Me.lblScanSetting.Text = "読込設定"
        Me.lblScanSetting.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCommunicationSetting_AcsD
        '
        Me.btnCommunicationSetting_AcsD.Location = New System.Drawing.Point(440, 2)
        Me.btnCommunicationSetting_AcsD.Name = "btnCommunicationSetting_AcsD"
        Me.btnCommunicationSetting_AcsD.Size = New System.Drawing.Size(144, 44)
        Me.btnCommunicationSetting_AcsD.TabIndex = 3
        Me.btnCommunicationSetting_AcsD.Tag = "03013"
        Me.btnCommunicationSetting_AcsD.Text = "Send mode setting"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ""
        '
        'FSingleEdit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(592, 406)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlButton)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlButtons_No)
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/ABU2_addressPEdit.html")
        Me.Name = "FSingleEdit"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "FSingleEdit"
        Me.pnlButtons_No.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlButton.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
