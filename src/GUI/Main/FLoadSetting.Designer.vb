Namespace GUI.Main
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FLoadSetting
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents lblRegistName As System.Windows.Forms.Label
    Friend WithEvents lblGroup As System.Windows.Forms.Label
    Friend WithEvents grpLoadSetting As System.Windows.Forms.GroupBox
    Friend WithEvents pnlAdminSetting_No As System.Windows.Forms.Panel
    Friend WithEvents chkAdmin_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1_No As System.Windows.Forms.PictureBox
    Friend WithEvents rdoAdminLoadFromFile_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAdminLoadFromDevice_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents pnlAddressSetting_No As System.Windows.Forms.Panel
    Friend WithEvents chkAddress_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox4_No As System.Windows.Forms.PictureBox
    Friend WithEvents rdoAddressLoadFromFile_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAddressLoadFromDevice_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents pnlAuthenticationSetting_No As System.Windows.Forms.Panel
    Friend WithEvents chkAuthentication_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox3_No As System.Windows.Forms.PictureBox
    Friend WithEvents rdoAuthenticationLoadFromFile_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAuthenticationLoadFromDevice_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents lblLoadOption As System.Windows.Forms.Label
    Friend WithEvents btnCancel_Acs As System.Windows.Forms.Button
    Friend WithEvents btnLoad_AcsD As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents lblMfpAddress As System.Windows.Forms.Label
    Friend WithEvents lblMfpAddressText As System.Windows.Forms.TextBox
    Friend WithEvents lblRegistnameText As System.Windows.Forms.TextBox
    Friend WithEvents lblGroupText As System.Windows.Forms.TextBox
    Friend WithEvents lblLoadFunction As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FLoadSetting))
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.lblMfpAddress = New System.Windows.Forms.Label
        Me.lblRegistName = New System.Windows.Forms.Label
        Me.lblGroup = New System.Windows.Forms.Label
        Me.grpLoadSetting = New System.Windows.Forms.GroupBox
        Me.lblLoadFunction = New System.Windows.Forms.Label
        Me.pnlAddressSetting_No = New System.Windows.Forms.Panel
        Me.chkAddress_Acs = New System.Windows.Forms.CheckBox
        Me.PictureBox4_No = New System.Windows.Forms.PictureBox
        Me.rdoAddressLoadFromFile_Acs = New System.Windows.Forms.RadioButton
        Me.rdoAddressLoadFromDevice_Acs = New System.Windows.Forms.RadioButton
        Me.pnlAuthenticationSetting_No = New System.Windows.Forms.Panel
        Me.chkAuthentication_Acs = New System.Windows.Forms.CheckBox
        Me.PictureBox3_No = New System.Windows.Forms.PictureBox
        Me.rdoAuthenticationLoadFromFile_Acs = New System.Windows.Forms.RadioButton
        Me.rdoAuthenticationLoadFromDevice_Acs = New System.Windows.Forms.RadioButton
        Me.lblLoadOption = New System.Windows.Forms.Label
        Me.pnlAdminSetting_No = New System.Windows.Forms.Panel
        Me.chkAdmin_Acs = New System.Windows.Forms.CheckBox
        Me.PictureBox1_No = New System.Windows.Forms.PictureBox
        Me.rdoAdminLoadFromFile_Acs = New System.Windows.Forms.RadioButton
        Me.rdoAdminLoadFromDevice_Acs = New System.Windows.Forms.RadioButton
        Me.btnCancel_Acs = New System.Windows.Forms.Button
        Me.btnLoad_AcsD = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.lblMfpAddressText = New System.Windows.Forms.TextBox
        Me.lblRegistnameText = New System.Windows.Forms.TextBox
        Me.lblGroupText = New System.Windows.Forms.TextBox
        Me.grpLoadSetting.SuspendLayout()
        Me.pnlAddressSetting_No.SuspendLayout()
        Me.pnlAuthenticationSetting_No.SuspendLayout()
        Me.pnlAdminSetting_No.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkHelp
        '
        Me.lnkHelp.BackColor = System.Drawing.Color.Transparent
        Me.lnkHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lnkHelp.Location = New System.Drawing.Point(14, 374)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(100, 18)
        Me.lnkHelp.TabIndex = 2
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Tag = "02611"
        Me.lnkHelp.Text = "Help"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMfpAddress
        '
        Me.lblMfpAddress.Location = New System.Drawing.Point(20, 104)
        Me.lblMfpAddress.Name = "lblMfpAddress"
        Me.lblMfpAddress.Size = New System.Drawing.Size(136, 34)
        Me.lblMfpAddress.TabIndex = 7
        Me.lblMfpAddress.Text = "装置アドレス:"
        Me.lblMfpAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRegistName
        '
        Me.lblRegistName.Location = New System.Drawing.Point(20, 59)
        Me.lblRegistName.Name = "lblRegistName"
        Me.lblRegistName.Size = New System.Drawing.Size(136, 34)
        Me.lblRegistName.TabIndex = 5
        Me.lblRegistName.Text = "登録名:"
        Me.lblRegistName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblGroup
        '
        Me.lblGroup.Location = New System.Drawing.Point(20, 14)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.Size = New System.Drawing.Size(136, 34)
        Me.lblGroup.TabIndex = 3
        Me.lblGroup.Text = "登録グループ:"
        Me.lblGroup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpLoadSetting
        '
        Me.grpLoadSetting.Controls.Add(Me.lblLoadFunction)
        Me.grpLoadSetting.Controls.Add(Me.pnlAddressSetting_No)
        Me.grpLoadSetting.Controls.Add(Me.pnlAuthenticationSetting_No)
        Me.grpLoadSetting.Controls.Add(Me.lblLoadOption)
        Me.grpLoadSetting.Controls.Add(Me.pnlAdminSetting_No)
        Me.grpLoadSetting.Location = New System.Drawing.Point(12, 140)
        Me.grpLoadSetting.Name = "grpLoadSetting"
        Me.grpLoadSetting.Size = New System.Drawing.Size(568, 224)
        Me.grpLoadSetting.TabIndex = 9
        Me.grpLoadSetting.TabStop = False
        Me.grpLoadSetting.Text = "読込み設定"
        '
        'lblLoadFunction
        '
        Me.lblLoadFunction.Location = New System.Drawing.Point(56, 20)
        Me.lblLoadFunction.Name = "lblLoadFunction"
        Me.lblLoadFunction.Size = New System.Drawing.Size(188, 16)
        Me.lblLoadFunction.TabIndex = 0
        Me.lblLoadFunction.Text = "設定する機能"
        Me.lblLoadFunction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlAddressSetting_No
        '
        Me.pnlAddressSetting_No.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlAddressSetting_No.Controls.Add(Me.chkAddress_Acs)
        Me.pnlAddressSetting_No.Controls.Add(Me.PictureBox4_No)
        Me.pnlAddressSetting_No.Controls.Add(Me.rdoAddressLoadFromFile_Acs)
        Me.pnlAddressSetting_No.Controls.Add(Me.rdoAddressLoadFromDevice_Acs)
        Me.pnlAddressSetting_No.Location = New System.Drawing.Point(8, 160)
        Me.pnlAddressSetting_No.Name = "pnlAddressSetting_No"
        Me.pnlAddressSetting_No.Size = New System.Drawing.Size(552, 56)
        Me.pnlAddressSetting_No.TabIndex = 4
        '
        'chkAddress_Acs
        '
        Me.chkAddress_Acs.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkAddress_Acs.Location = New System.Drawing.Point(48, 8)
        Me.chkAddress_Acs.Name = "chkAddress_Acs"
        Me.chkAddress_Acs.Size = New System.Drawing.Size(184, 36)
        Me.chkAddress_Acs.TabIndex = 0
        Me.chkAddress_Acs.Text = "宛先設定する"
        Me.chkAddress_Acs.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'PictureBox4_No
        '
        Me.PictureBox4_No.Image = CType(resources.GetObject("PictureBox4_No.Image"), System.Drawing.Image)
        Me.PictureBox4_No.Location = New System.Drawing.Point(20, 8)
        Me.PictureBox4_No.Name = "PictureBox4_No"
        Me.PictureBox4_No.Size = New System.Drawing.Size(21, 23)
        Me.PictureBox4_No.TabIndex = 28
        Me.PictureBox4_No.TabStop = False
        '
        'rdoAddressLoadFromFile_Acs
        '
        Me.rdoAddressLoadFromFile_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoAddressLoadFromFile_Acs.Location = New System.Drawing.Point(240, 28)
        Me.rdoAddressLoadFromFile_Acs.Name = "rdoAddressLoadFromFile_Acs"
        Me.rdoAddressLoadFromFile_Acs.Size = New System.Drawing.Size(304, 20)
        Me.rdoAddressLoadFromFile_Acs.TabIndex = 2
        Me.rdoAddressLoadFromFile_Acs.Text = "前回の内容"
        '
        'rdoAddressLoadFromDevice_Acs
        '
        Me.rdoAddressLoadFromDevice_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoAddressLoadFromDevice_Acs.Checked = True
        Me.rdoAddressLoadFromDevice_Acs.Location = New System.Drawing.Point(240, 4)
        Me.rdoAddressLoadFromDevice_Acs.Name = "rdoAddressLoadFromDevice_Acs"
        Me.rdoAddressLoadFromDevice_Acs.Size = New System.Drawing.Size(304, 20)
        Me.rdoAddressLoadFromDevice_Acs.TabIndex = 1
        Me.rdoAddressLoadFromDevice_Acs.TabStop = True
        Me.rdoAddressLoadFromDevice_Acs.Text = "装置から取得"
        '
        'pnlAuthenticationSetting_No
        '
        Me.pnlAuthenticationSetting_No.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlAuthenticationSetting_No.Controls.Add(Me.chkAuthentication_Acs)
        Me.pnlAuthenticationSetting_No.Controls.Add(Me.PictureBox3_No)
        Me.pnlAuthenticationSetting_No.Controls.Add(Me.rdoAuthenticationLoadFromFile_Acs)
        Me.pnlAuthenticationSetting_No.Controls.Add(Me.rdoAuthenticationLoadFromDevice_Acs)
        Me.pnlAuthenticationSetting_No.Location = New System.Drawing.Point(8, 100)
        Me.pnlAuthenticationSetting_No.Name = "pnlAuthenticationSetting_No"
        Me.pnlAuthenticationSetting_No.Size = New System.Drawing.Size(552, 56)
        Me.pnlAuthenticationSetting_No.TabIndex = 3
        '
        'chkAuthentication_Acs
        '
        Me.chkAuthentication_Acs.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkAuthentication_Acs.Location = New System.Drawing.Point(48, 8)
        Me.chkAuthentication_Acs.Name = "chkAuthentication_Acs"
        Me.chkAuthentication_Acs.Size = New System.Drawing.Size(184, 36)
        Me.chkAuthentication_Acs.TabIndex = 0
        Me.chkAuthentication_Acs.Text = "認証設定する"
        Me.chkAuthentication_Acs.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'PictureBox3_No
        '
        Me.PictureBox3_No.Image = CType(resources.GetObject("PictureBox3_No.Image"), System.Drawing.Image)
        Me.PictureBox3_No.Location = New System.Drawing.Point(20, 8)
        Me.PictureBox3_No.Name = "PictureBox3_No"
        Me.PictureBox3_No.Size = New System.Drawing.Size(21, 23)
        Me.PictureBox3_No.TabIndex = 27
        Me.PictureBox3_No.TabStop = False
        '
        'rdoAuthenticationLoadFromFile_Acs
        '
        Me.rdoAuthenticationLoadFromFile_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoAuthenticationLoadFromFile_Acs.Location = New System.Drawing.Point(240, 28)
        Me.rdoAuthenticationLoadFromFile_Acs.Name = "rdoAuthenticationLoadFromFile_Acs"
        Me.rdoAuthenticationLoadFromFile_Acs.Size = New System.Drawing.Size(304, 20)
        Me.rdoAuthenticationLoadFromFile_Acs.TabIndex = 2
        Me.rdoAuthenticationLoadFromFile_Acs.Text = "前回の内容@@@@@@@@@@@@@@@@-(yyyy/mm/dd)"
        '
        'rdoAuthenticationLoadFromDevice_Acs
        '
        Me.rdoAuthenticationLoadFromDevice_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoAuthenticationLoadFromDevice_Acs.Checked = True
        Me.rdoAuthenticationLoadFromDevice_Acs.Location = New System.Drawing.Point(240, 4)
        Me.rdoAuthenticationLoadFromDevice_Acs.Name = "rdoAuthenticationLoadFromDevice_Acs"
        Me.rdoAuthenticationLoadFromDevice_Acs.Size = New System.Drawing.Size(304, 20)
        Me.rdoAuthenticationLoadFromDevice_Acs.TabIndex = 1
        Me.rdoAuthenticationLoadFromDevice_Acs.TabStop = True
        Me.rdoAuthenticationLoadFromDevice_Acs.Text = "装置から取得"
        '
        'lblLoadOption
        '
        Me.lblLoadOption.Location = New System.Drawing.Point(252, 20)
        Me.lblLoadOption.Name = "lblLoadOption"
        Me.lblLoadOption.Size = New System.Drawing.Size(308, 16)
        Me.lblLoadOption.TabIndex = 1
        Me.lblLoadOption.Text = "読込みオプション"
        Me.lblLoadOption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlAdminSetting_No
        '
        Me.pnlAdminSetting_No.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlAdminSetting_No.Controls.Add(Me.chkAdmin_Acs)
        Me.pnlAdminSetting_No.Controls.Add(Me.PictureBox1_No)
        Me.pnlAdminSetting_No.Controls.Add(Me.rdoAdminLoadFromFile_Acs)
        Me.pnlAdminSetting_No.Controls.Add(Me.rdoAdminLoadFromDevice_Acs)
        Me.pnlAdminSetting_No.Location = New System.Drawing.Point(8, 40)
        Me.pnlAdminSetting_No.Name = "pnlAdminSetting_No"
        Me.pnlAdminSetting_No.Size = New System.Drawing.Size(552, 56)
        Me.pnlAdminSetting_No.TabIndex = 2
        '
        'chkAdmin_Acs
        '
        Me.chkAdmin_Acs.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkAdmin_Acs.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkAdmin_Acs.Location = New System.Drawing.Point(48, 8)
        Me.chkAdmin_Acs.Name = "chkAdmin_Acs"
        Me.chkAdmin_Acs.Size = New System.Drawing.Size(184, 36)
        Me.chkAdmin_Acs.TabIndex = 0
        Me.chkAdmin_Acs.Text = "管理者設定する"
        Me.chkAdmin_Acs.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'PictureBox1_No
        '
        Me.PictureBox1_No.Image = CType(resources.GetObject("PictureBox1_No.Image"), System.Drawing.Image)
        Me.PictureBox1_No.Location = New System.Drawing.Point(20, 8)
        Me.PictureBox1_No.Name = "PictureBox1_No"
        Me.PictureBox1_No.Size = New System.Drawing.Size(21, 23)
        Me.PictureBox1_No.TabIndex = 26
        Me.PictureBox1_No.TabStop = False
        '
        'rdoAdminLoadFromFile_Acs
        '
        Me.rdoAdminLoadFromFile_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoAdminLoadFromFile_Acs.Location = New System.Drawing.Point(240, 28)
        Me.rdoAdminLoadFromFile_Acs.Name = "rdoAdminLoadFromFile_Acs"
        Me.rdoAdminLoadFromFile_Acs.Size = New System.Drawing.Size(304, 20)
        Me.rdoAdminLoadFromFile_Acs.TabIndex = 2
        Me.rdoAdminLoadFromFile_Acs.Text = "前回の内容"
        '
        'rdoAdminLoadFromDevice_Acs
        '
        Me.rdoAdminLoadFromDevice_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoAdminLoadFromDevice_Acs.Checked = True
        Me.rdoAdminLoadFromDevice_Acs.Location = New System.Drawing.Point(240, 4)
        Me.rdoAdminLoadFromDevice_Acs.Name = "rdoAdminLoadFromDevice_Acs"
        Me.rdoAdminLoadFromDevice_Acs.Size = New System.Drawing.Size(304, 20)
        Me.rdoAdminLoadFromDevice_Acs.TabIndex = 1
        Me.rdoAdminLoadFromDevice_Acs.TabStop = True
        Me.rdoAdminLoadFromDevice_Acs.Text = "装置から取得??"
        '
        'btnCancel_Acs
        '
        Me.btnCancel_Acs.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel_Acs.Location = New System.Drawing.Point(474, 374)
        Me.btnCancel_Acs.Name = "btnCancel_Acs"
        Me.btnCancel_Acs.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel_Acs.TabIndex = 1
        Me.btnCancel_Acs.Text = "キャンセル"
        '
        'btnLoad_AcsD
        '
        Me.btnLoad_AcsD.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnLoad_AcsD.Location = New System.Drawing.Point(358, 374)
        Me.btnLoad_AcsD.Name = "btnLoad_AcsD"
        Me.btnLoad_AcsD.Size = New System.Drawing.Size(108, 23)
        Me.btnLoad_AcsD.TabIndex = 0
        Me.btnLoad_AcsD.Text = "読込み(&L)"
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(492, 14)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(82, 110)
        Me.PictureBox5.TabIndex = 24
        Me.PictureBox5.TabStop = False
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "AdminToolHelp.chm"
        '
        'lblMfpAddressText
        '
        Me.lblMfpAddressText.Location = New System.Drawing.Point(160, 104)
        Me.lblMfpAddressText.Name = "lblMfpAddressText"
        Me.lblMfpAddressText.ReadOnly = True
        Me.lblMfpAddressText.Size = New System.Drawing.Size(320, 19)
        Me.lblMfpAddressText.TabIndex = 8
        Me.lblMfpAddressText.Text = ""
        '
        'lblRegistnameText
        '
        Me.lblRegistnameText.Location = New System.Drawing.Point(160, 60)
        Me.lblRegistnameText.Name = "lblRegistnameText"
        Me.lblRegistnameText.ReadOnly = True
        Me.lblRegistnameText.Size = New System.Drawing.Size(320, 19)
        Me.lblRegistnameText.TabIndex = 6
        Me.lblRegistnameText.Text = ""
        '
        'lblGroupText
        '
        Me.lblGroupText.Location = New System.Drawing.Point(160, 14)
        Me.lblGroupText.Name = "lblGroupText"
        Me.lblGroupText.ReadOnly = True
        Me.lblGroupText.Size = New System.Drawing.Size(320, 19)
        Me.lblGroupText.TabIndex = 4
        Me.lblGroupText.Text = ""
        '
        'FLoadSetting
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(592, 406)
        Me.Controls.Add(Me.lblMfpAddressText)
        Me.Controls.Add(Me.lblRegistnameText)
        Me.Controls.Add(Me.lblGroupText)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.lblMfpAddress)
        Me.Controls.Add(Me.lblRegistName)
        Me.Controls.Add(Me.lblGroup)
        Me.Controls.Add(Me.grpLoadSetting)
        Me.Controls.Add(Me.btnCancel_Acs)
        Me.Controls.Add(Me.btnLoad_AcsD)
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/PSDA_1DeviceReadFrom.html#ReadFrom")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Name = "FLoadSetting"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "FLoadSetting"
        Me.grpLoadSetting.ResumeLayout(False)
        Me.pnlAddressSetting_No.ResumeLayout(False)
        Me.pnlAuthenticationSetting_No.ResumeLayout(False)
        Me.pnlAdminSetting_No.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
