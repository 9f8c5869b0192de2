Namespace GUI.MdiChild.AdminSetting.UserControl
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCtlAdminSmtpAuthSetting
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblDetail As System.Windows.Forms.TextBox
    Friend WithEvents pctInformation As System.Windows.Forms.PictureBox
    Friend WithEvents lblUserName_Acs As System.Windows.Forms.Label
    Friend WithEvents lblPassword_Acs As System.Windows.Forms.Label
    Friend WithEvents txtUserName As UserComponent.PsaInputText
    Friend WithEvents txtPassword As UserComponent.PsaInputText
    Friend WithEvents cmbAuthenticationType As System.Windows.Forms.ComboBox
    Friend WithEvents chkEnablePassword_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents txtRealm As UserComponent.PsaInputText
    Friend WithEvents lblRealm_Acs As System.Windows.Forms.Label
    Friend WithEvents lblAuthType_Acs As System.Windows.Forms.Label
    Friend WithEvents txtSmtpTime As UserComponent.PsaInputText
    Friend WithEvents lblSmtpTime_Acs As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UCtlAdminSmtpAuthSetting))
        Me.lblDetail = New System.Windows.Forms.TextBox
        Me.pctInformation = New System.Windows.Forms.PictureBox
        Me.lblUserName_Acs = New System.Windows.Forms.Label
        Me.lblPassword_Acs = New System.Windows.Forms.Label
        Me.txtUserName = New UserComponent.PsaInputText
        Me.txtPassword = New UserComponent.PsaInputText
        Me.chkEnablePassword_Acs = New System.Windows.Forms.CheckBox
        Me.cmbAuthenticationType = New System.Windows.Forms.ComboBox
        Me.lblAuthType_Acs = New System.Windows.Forms.Label
        Me.txtRealm = New UserComponent.PsaInputText
        Me.lblRealm_Acs = New System.Windows.Forms.Label
        Me.txtSmtpTime = New UserComponent.PsaInputText
        Me.lblSmtpTime_Acs = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblDetail
        '
        Me.lblDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDetail.BackColor = System.Drawing.SystemColors.Control
        Me.lblDetail.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblDetail.Location = New System.Drawing.Point(40, 148)
        Me.lblDetail.Multiline = True
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.ReadOnly = True
        Me.lblDetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblDetail.Size = New System.Drawing.Size(520, 36)
        Me.lblDetail.TabIndex = 11
        Me.lblDetail.Text = ""
        '
        'pctInformation
        '
        Me.pctInformation.Image = CType(resources.GetObject("pctInformation.Image"), System.Drawing.Image)
        Me.pctInformation.Location = New System.Drawing.Point(16, 148)
        Me.pctInformation.Name = "pctInformation"
        Me.pctInformation.Size = New System.Drawing.Size(16, 16)
        Me.pctInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctInformation.TabIndex = 85
        Me.pctInformation.TabStop = False
        '
        'lblUserName_Acs
        '
        Me.lblUserName_Acs.Location = New System.Drawing.Point(16, 52)
        Me.lblUserName_Acs.Name = "lblUserName_Acs"
        Me.lblUserName_Acs.Size = New System.Drawing.Size(168, 24)
        Me.lblUserName_Acs.TabIndex = 4
        Me.lblUserName_Acs.Text = "Label1"
        Me.lblUserName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPassword_Acs
        '
        Me.lblPassword_Acs.Location = New System.Drawing.Point(16, 96)
        Me.lblPassword_Acs.Name = "lblPassword_Acs"
        Me.lblPassword_Acs.Size = New System.Drawing.Size(168, 24)
        Me.lblPassword_Acs.TabIndex = 7
        Me.lblPassword_Acs.Text = "Label1"
        Me.lblPassword_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUserName
        '
        Me.txtUserName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUserName.Location = New System.Drawing.Point(188, 52)
        Me.txtUserName.MaxLength = 32767
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtUserName.Size = New System.Drawing.Size(372, 20)
        Me.txtUserName.SupplementText = "Label1"
        Me.txtUserName.TabIndex = 5
        '
        'txtPassword
        '
        Me.txtPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword.Location = New System.Drawing.Point(188, 96)
        Me.txtPassword.MaxLength = 32767
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = "*"c
        Me.txtPassword.Size = New System.Drawing.Size(372, 20)
        Me.txtPassword.SupplementText = "Label1"
        Me.txtPassword.TabIndex = 8
        '
        'chkEnablePassword_Acs
        '
        Me.chkEnablePassword_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkEnablePassword_Acs.Location = New System.Drawing.Point(16, 76)
        Me.chkEnablePassword_Acs.Name = "chkEnablePassword_Acs"
        Me.chkEnablePassword_Acs.Size = New System.Drawing.Size(544, 20)
        Me.chkEnablePassword_Acs.TabIndex = 6
        Me.chkEnablePassword_Acs.Text = "CheckBox1"
        '
        'cmbAuthenticationType
        '
        Me.cmbAuthenticationType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAuthenticationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAuthenticationType.Location = New System.Drawing.Point(188, 4)
        Me.cmbAuthenticationType.Name = "cmbAuthenticationType"
        Me.cmbAuthenticationType.Size = New System.Drawing.Size(372, 20)
        Me.cmbAuthenticationType.TabIndex = 1
        '
        'lblAuthType_Acs
        '
        Me.lblAuthType_Acs.Location = New System.Drawing.Point(16, 4)
        Me.lblAuthType_Acs.Name = "lblAuthType_Acs"
        Me.lblAuthType_Acs.Size = New System.Drawing.Size(168, 24)
        Me.lblAuthType_Acs.TabIndex = 0
        Me.lblAuthType_Acs.Text = "Label1"
        Me.lblAuthType_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRealm
        '
        Me.txtRealm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRealm.Location = New System.Drawing.Point(188, 120)
        Me.txtRealm.MaxLength = 32767
        Me.txtRealm.Name = "txtRealm"
        Me.txtRealm.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtRealm.Size = New System.Drawing.Size(372, 20)
        Me.txtRealm.SupplementText = "Label1"
        Me.txtRealm.TabIndex = 10
        '
        'lblRealm_Acs
        '
        Me.lblRealm_Acs.Location = New System.Drawing.Point(16, 120)
        Me.lblRealm_Acs.Name = "lblRealm_Acs"
        Me.lblRealm_Acs.Size = New System.Drawing.Size(168, 24)
        Me.lblRealm_Acs.TabIndex = 9
        Me.lblRealm_Acs.Text = "Label1"
        Me.lblRealm_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSmtpTime
        '
        Me.txtSmtpTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSmtpTime.Location = New System.Drawing.Point(188, 28)
        Me.txtSmtpTime.MaxLength = 32767
        Me.txtSmtpTime.Name = "txtSmtpTime"
        Me.txtSmtpTime.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtSmtpTime.Size = New System.Drawing.Size(372, 20)
        Me.txtSmtpTime.SupplementText = "Label1"
        Me.txtSmtpTime.TabIndex = 3
        '
        'lblSmtpTime_Acs
        '
        Me.lblSmtpTime_Acs.Location = New System.Drawing.Point(16, 28)
        Me.lblSmtpTime_Acs.Name = "lblSmtpTime_Acs"
        Me.lblSmtpTime_Acs.Size = New System.Drawing.Size(168, 24)
        Me.lblSmtpTime_Acs.TabIndex = 2
        Me.lblSmtpTime_Acs.Text = "Label1"
        Me.lblSmtpTime_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UCtlAdminSmtpAuthSetting
        '
        Me.Controls.Add(Me.txtSmtpTime)
        Me.Controls.Add(Me.lblSmtpTime_Acs)
        Me.Controls.Add(Me.txtRealm)
        Me.Controls.Add(Me.lblRealm_Acs)
        Me.Controls.Add(Me.cmbAuthenticationType)
        Me.Controls.Add(Me.lblAuthType_Acs)
        Me.Controls.Add(Me.chkEnablePassword_Acs)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtUserName)
        Me.Controls.Add(Me.lblPassword_Acs)
        Me.Controls.Add(Me.lblDetail)
        Me.Controls.Add(Me.pctInformation)
        Me.Controls.Add(Me.lblUserName_Acs)
        Me.Name = "UCtlAdminSmtpAuthSetting"
        Me.Size = New System.Drawing.Size(576, 190)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
