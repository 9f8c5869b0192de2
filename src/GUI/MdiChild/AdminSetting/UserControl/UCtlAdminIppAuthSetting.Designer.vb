Namespace GUI.MdiChild.AdminSetting.UserControl
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCtlAdminIppAuthSetting
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblDetail As System.Windows.Forms.TextBox
    Friend WithEvents pctInformation As System.Windows.Forms.PictureBox
    Friend WithEvents lblUserName_Acs As System.Windows.Forms.Label
    Friend WithEvents lblPassword_Acs As System.Windows.Forms.Label
    Friend WithEvents txtUserName As GUI.UserComponent.PsaInputText
    Friend WithEvents txtPassword As GUI.UserComponent.PsaInputText
    Friend WithEvents lblTitleName_Acs As System.Windows.Forms.Label
    Friend WithEvents cmbAuthenticationType As System.Windows.Forms.ComboBox
    Friend WithEvents chkEnablePassword_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoSetting_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents txtRealm As GUI.UserComponent.PsaInputText
    Friend WithEvents lblRealm_Acs As System.Windows.Forms.Label

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UCtlAdminIppAuthSetting))
        Me.lblDetail = New System.Windows.Forms.TextBox
        Me.pctInformation = New System.Windows.Forms.PictureBox
        Me.lblUserName_Acs = New System.Windows.Forms.Label
        Me.lblPassword_Acs = New System.Windows.Forms.Label
        Me.txtUserName = New GUI.UserComponent.PsaInputText
        Me.txtPassword = New GUI.UserComponent.PsaInputText
        Me.chkEnablePassword_Acs = New System.Windows.Forms.CheckBox
        Me.cmbAuthenticationType = New System.Windows.Forms.ComboBox
        Me.lblTitleName_Acs = New System.Windows.Forms.Label
        Me.chkDoSetting_Acs = New System.Windows.Forms.CheckBox
        Me.txtRealm = New GUI.UserComponent.PsaInputText
        Me.lblRealm_Acs = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblDetail
        '
        Me.lblDetail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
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
        Me.pctInformation.Location = New System.Drawing.Point(16, 148)
        Me.pctInformation.Name = "pctInformation"
        Me.pctInformation.Size = New System.Drawing.Size(16, 16)
        Me.pctInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctInformation.TabIndex = 85
        Me.pctInformation.TabStop = False
        '
        'lblUserName_Acs
        '
        Me.lblUserName_Acs.Location = New System.Drawing.Point(32, 52)
        Me.lblUserName_Acs.Name = "lblUserName_Acs"
        Me.lblUserName_Acs.Size = New System.Drawing.Size(148, 20)
        Me.lblUserName_Acs.TabIndex = 3
        Me.lblUserName_Acs.Text = "Label1"
        Me.lblUserName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPassword_Acs
        '
        Me.lblPassword_Acs.Location = New System.Drawing.Point(32, 96)
        Me.lblPassword_Acs.Name = "lblPassword_Acs"
        Me.lblPassword_Acs.Size = New System.Drawing.Size(148, 20)
        Me.lblPassword_Acs.TabIndex = 6
        Me.lblPassword_Acs.Text = "Label1"
        Me.lblPassword_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUserName
        '
        Me.txtUserName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUserName.Location = New System.Drawing.Point(184, 52)
        Me.txtUserName.MaxLength = 32767
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtUserName.Size = New System.Drawing.Size(376, 20)
        Me.txtUserName.SupplementText = "Label1"
        Me.txtUserName.TabIndex = 4
        '
        'txtPassword
        '
        Me.txtPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword.Location = New System.Drawing.Point(184, 96)
        Me.txtPassword.MaxLength = 32767
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(376, 20)
        Me.txtPassword.SupplementText = "Label1"
        Me.txtPassword.TabIndex = 7
        '
        'chkEnablePassword_Acs
        '
        Me.chkEnablePassword_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkEnablePassword_Acs.Location = New System.Drawing.Point(32, 76)
        Me.chkEnablePassword_Acs.Name = "chkEnablePassword_Acs"
        Me.chkEnablePassword_Acs.Size = New System.Drawing.Size(528, 20)
        Me.chkEnablePassword_Acs.TabIndex = 5
        Me.chkEnablePassword_Acs.Text = "CheckBox1"
        '
        'cmbAuthenticationType
        '
        Me.cmbAuthenticationType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAuthenticationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAuthenticationType.Location = New System.Drawing.Point(184, 28)
        Me.cmbAuthenticationType.Name = "cmbAuthenticationType"
        Me.cmbAuthenticationType.Size = New System.Drawing.Size(376, 20)
        Me.cmbAuthenticationType.TabIndex = 2
        '
        'lblTitleName_Acs
        '
        Me.lblTitleName_Acs.Location = New System.Drawing.Point(32, 28)
        Me.lblTitleName_Acs.Name = "lblTitleName_Acs"
        Me.lblTitleName_Acs.Size = New System.Drawing.Size(148, 20)
        Me.lblTitleName_Acs.TabIndex = 1
        Me.lblTitleName_Acs.Text = "Label1"
        Me.lblTitleName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkDoSetting_Acs
        '
        Me.chkDoSetting_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDoSetting_Acs.Location = New System.Drawing.Point(16, 4)
        Me.chkDoSetting_Acs.Name = "chkDoSetting_Acs"
        Me.chkDoSetting_Acs.Size = New System.Drawing.Size(544, 20)
        Me.chkDoSetting_Acs.TabIndex = 0
        Me.chkDoSetting_Acs.Text = "CheckBox1"
        '
        'txtRealm
        '
        Me.txtRealm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRealm.Location = New System.Drawing.Point(184, 120)
        Me.txtRealm.MaxLength = 32767
        Me.txtRealm.Name = "txtRealm"
        Me.txtRealm.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtRealm.Size = New System.Drawing.Size(376, 20)
        Me.txtRealm.SupplementText = "Label1"
        Me.txtRealm.TabIndex = 9
        '
        'lblRealm_Acs
        '
        Me.lblRealm_Acs.Location = New System.Drawing.Point(32, 120)
        Me.lblRealm_Acs.Name = "lblRealm_Acs"
        Me.lblRealm_Acs.Size = New System.Drawing.Size(148, 20)
        Me.lblRealm_Acs.TabIndex = 8
        Me.lblRealm_Acs.Text = "Label1"
        Me.lblRealm_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UCtlAdminIppAuthSetting
        '
        Me.Controls.Add(Me.txtRealm)
        Me.Controls.Add(Me.lblRealm_Acs)
        Me.Controls.Add(Me.chkDoSetting_Acs)
        Me.Controls.Add(Me.cmbAuthenticationType)
        Me.Controls.Add(Me.lblTitleName_Acs)
        Me.Controls.Add(Me.chkEnablePassword_Acs)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtUserName)
        Me.Controls.Add(Me.lblPassword_Acs)
        Me.Controls.Add(Me.lblDetail)
        Me.Controls.Add(Me.pctInformation)
        Me.Controls.Add(Me.lblUserName_Acs)
        Me.Name = "UCtlAdminIppAuthSetting"
        Me.Size = New System.Drawing.Size(576, 190)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
