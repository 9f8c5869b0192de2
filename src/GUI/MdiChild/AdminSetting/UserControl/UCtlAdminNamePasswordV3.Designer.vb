Namespace GUI.MdiChild.AdminSetting.UserControl
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCtlAdminNamePasswordV3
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UCtlAdminNamePasswordV3))
        Me.lblDetail = New System.Windows.Forms.TextBox()
        Me.pctInformation = New System.Windows.Forms.PictureBox()
        Me.lblUserName_Acs = New System.Windows.Forms.Label()
        Me.lblAuthPassword_Acs = New System.Windows.Forms.Label()
        Me.txtUserName = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText()
        Me.txtAuthPassword = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText()
        Me.txtPrivPassword = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText()
        Me.lblPrivPassword_Acs = New System.Windows.Forms.Label()
        Me.cmbSecurityLevel = New System.Windows.Forms.ComboBox()
        Me.lblSecurityLevel_Acs = New System.Windows.Forms.Label()
        Me.chkEnableAuthPassword_Acs = New System.Windows.Forms.CheckBox()
        Me.chkEnablePrivatePassword_Acs = New System.Windows.Forms.CheckBox()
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
        Me.lblDetail.TabIndex = 10
        Me.lblDetail.Text = ""
        '
        'pctInformation
        '
        Me.pctInformation.Image = CType(resources.GetObject("pctInformation.Image"), System.Drawing.Image)
        Me.pctInformation.Location = New System.Drawing.Point(16, 144)
        Me.pctInformation.Name = "pctInformation"
        Me.pctInformation.Size = New System.Drawing.Size(16, 16)
        Me.pctInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctInformation.TabIndex = 85
        Me.pctInformation.TabStop = False
        '
        'lblUserName_Acs
        '
        Me.lblUserName_Acs.Location = New System.Drawing.Point(16, 32)
        Me.lblUserName_Acs.Name = "lblUserName_Acs"
        Me.lblUserName_Acs.Size = New System.Drawing.Size(164, 20)
        Me.lblUserName_Acs.TabIndex = 2
        Me.lblUserName_Acs.Text = "Label1"
        Me.lblUserName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAuthPassword_Acs
        '
        Me.lblAuthPassword_Acs.Location = New System.Drawing.Point(32, 76)
        Me.lblAuthPassword_Acs.Name = "lblAuthPassword_Acs"
        Me.lblAuthPassword_Acs.Size = New System.Drawing.Size(148, 20)
        Me.lblAuthPassword_Acs.TabIndex = 5
        Me.lblAuthPassword_Acs.Text = "Label1"
        Me.lblAuthPassword_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUserName
        '
        Me.txtUserName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUserName.Location = New System.Drawing.Point(184, 32)
        Me.txtUserName.MaxLength = 32767
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtUserName.Size = New System.Drawing.Size(376, 20)
        Me.txtUserName.SupplementText = "Label1"
        Me.txtUserName.TabIndex = 3
        '
        'txtAuthPassword
        '
        Me.txtAuthPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAuthPassword.Location = New System.Drawing.Point(184, 76)
        Me.txtAuthPassword.MaxLength = 32767
        Me.txtAuthPassword.Name = "txtAuthPassword"
        Me.txtAuthPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtAuthPassword.Size = New System.Drawing.Size(376, 20)
        Me.txtAuthPassword.SupplementText = "Label1"
        Me.txtAuthPassword.TabIndex = 6
        '
        'txtPrivPassword
        '
        Me.txtPrivPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPrivPassword.Location = New System.Drawing.Point(184, 120)
        Me.txtPrivPassword.MaxLength = 32767
        Me.txtPrivPassword.Name = "txtPrivPassword"
        Me.txtPrivPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPrivPassword.Size = New System.Drawing.Size(376, 20)
        Me.txtPrivPassword.SupplementText = "Label1"
        Me.txtPrivPassword.TabIndex = 9
        '
        'lblPrivPassword_Acs
        '
        Me.lblPrivPassword_Acs.Location = New System.Drawing.Point(32, 120)
        Me.lblPrivPassword_Acs.Name = "lblPrivPassword_Acs"
        Me.lblPrivPassword_Acs.Size = New System.Drawing.Size(148, 20)
        Me.lblPrivPassword_Acs.TabIndex = 8
        Me.lblPrivPassword_Acs.Text = "Label1"
        Me.lblPrivPassword_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSecurityLevel
        '
        Me.cmbSecurityLevel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSecurityLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSecurityLevel.Location = New System.Drawing.Point(184, 8)
        Me.cmbSecurityLevel.Name = "cmbSecurityLevel"
        Me.cmbSecurityLevel.Size = New System.Drawing.Size(376, 20)
        Me.cmbSecurityLevel.TabIndex = 1
        '
        'lblSecurityLevel_Acs
        '
        Me.lblSecurityLevel_Acs.Location = New System.Drawing.Point(16, 8)
        Me.lblSecurityLevel_Acs.Name = "lblSecurityLevel_Acs"
        Me.lblSecurityLevel_Acs.Size = New System.Drawing.Size(164, 20)
        Me.lblSecurityLevel_Acs.TabIndex = 0
        Me.lblSecurityLevel_Acs.Text = "Label1"
        Me.lblSecurityLevel_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkEnableAuthPassword_Acs
        '
        Me.chkEnableAuthPassword_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkEnableAuthPassword_Acs.Location = New System.Drawing.Point(16, 56)
        Me.chkEnableAuthPassword_Acs.Name = "chkEnableAuthPassword_Acs"
        Me.chkEnableAuthPassword_Acs.Size = New System.Drawing.Size(544, 20)
        Me.chkEnableAuthPassword_Acs.TabIndex = 4
        Me.chkEnableAuthPassword_Acs.Text = "CheckBox1"
        '
        'chkEnablePrivatePassword_Acs
        '
        Me.chkEnablePrivatePassword_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkEnablePrivatePassword_Acs.Location = New System.Drawing.Point(16, 100)
        Me.chkEnablePrivatePassword_Acs.Name = "chkEnablePrivatePassword_Acs"
        Me.chkEnablePrivatePassword_Acs.Size = New System.Drawing.Size(544, 20)
        Me.chkEnablePrivatePassword_Acs.TabIndex = 7
        Me.chkEnablePrivatePassword_Acs.Text = "CheckBox1"
        '
        'UCtlAdminNamePasswordV3
        '
        Me.Controls.Add(Me.chkEnablePrivatePassword_Acs)
        Me.Controls.Add(Me.chkEnableAuthPassword_Acs)
        Me.Controls.Add(Me.cmbSecurityLevel)
        Me.Controls.Add(Me.lblSecurityLevel_Acs)
        Me.Controls.Add(Me.txtPrivPassword)
        Me.Controls.Add(Me.lblPrivPassword_Acs)
        Me.Controls.Add(Me.txtAuthPassword)
        Me.Controls.Add(Me.txtUserName)
        Me.Controls.Add(Me.lblAuthPassword_Acs)
        Me.Controls.Add(Me.lblDetail)
        Me.Controls.Add(Me.pctInformation)
        Me.Controls.Add(Me.lblUserName_Acs)
        Me.Name = "UCtlAdminNamePasswordV3"
        Me.Size = New System.Drawing.Size(576, 190)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDetail As System.Windows.Forms.TextBox
    Friend WithEvents pctInformation As System.Windows.Forms.PictureBox
    Friend WithEvents lblUserName_Acs As System.Windows.Forms.Label
    Friend WithEvents txtUserName As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText
    Friend WithEvents lblAuthPassword_Acs As System.Windows.Forms.Label
    Friend WithEvents txtAuthPassword As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText
    Friend WithEvents txtPrivPassword As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText
    Friend WithEvents lblPrivPassword_Acs As System.Windows.Forms.Label
    Friend WithEvents cmbSecurityLevel As System.Windows.Forms.ComboBox
    Friend WithEvents lblSecurityLevel_Acs As System.Windows.Forms.Label
    Friend WithEvents chkEnableAuthPassword_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnablePrivatePassword_Acs As System.Windows.Forms.CheckBox

End Class
End Namespace
