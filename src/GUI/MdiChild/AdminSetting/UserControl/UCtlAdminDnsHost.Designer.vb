Namespace GUI.MdiChild.AdminSetting.UserControl
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCtlAdminDnsHost
    Inherits System.Windows.Forms.UserControl

    'Control は dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblDetail As System.Windows.Forms.TextBox
    Friend WithEvents pctInformation As System.Windows.Forms.PictureBox
    Friend WithEvents lblDefaultDomain_Acs As System.Windows.Forms.Label
    Friend WithEvents lblSearchDomain1_Acs As System.Windows.Forms.Label
    Friend WithEvents txtDefaultDomain As UserComponent.PsaInputText
    Friend WithEvents txtSearchDomain1 As UserComponent.PsaInputText
    Friend WithEvents txtSearchDomain2 As UserComponent.PsaInputText
    Friend WithEvents lblSearchDomain2_Acs As System.Windows.Forms.Label
    Friend WithEvents txtHost As UserComponent.PsaInputText
    Friend WithEvents lblHost_Acs As System.Windows.Forms.Label
    Friend WithEvents txtSearchDomain3 As UserComponent.PsaInputText
    Friend WithEvents lblSearchDomain3_Acs As System.Windows.Forms.Label

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UCtlAdminDnsHost))
        Me.lblDetail = New System.Windows.Forms.TextBox()
        Me.pctInformation = New System.Windows.Forms.PictureBox()
        Me.lblDefaultDomain_Acs = New System.Windows.Forms.Label()
        Me.lblSearchDomain1_Acs = New System.Windows.Forms.Label()
        Me.txtDefaultDomain = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText()
        Me.txtSearchDomain1 = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText()
        Me.txtSearchDomain2 = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText()
        Me.lblSearchDomain2_Acs = New System.Windows.Forms.Label()
        Me.txtHost = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText()
        Me.lblHost_Acs = New System.Windows.Forms.Label()
        Me.txtSearchDomain3 = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText()
        Me.lblSearchDomain3_Acs = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblDetail
        '
        Me.lblDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDetail.BackColor = System.Drawing.SystemColors.Control
        Me.lblDetail.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblDetail.Location = New System.Drawing.Point(40, 152)
        Me.lblDetail.Multiline = True
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.ReadOnly = True
        Me.lblDetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblDetail.Size = New System.Drawing.Size(520, 32)
        Me.lblDetail.TabIndex = 10
        Me.lblDetail.Text = ""
        '
        'pctInformation
        '
        Me.pctInformation.Image = CType(resources.GetObject("pctInformation.Image"), System.Drawing.Image)
        Me.pctInformation.Location = New System.Drawing.Point(16, 152)
        Me.pctInformation.Name = "pctInformation"
        Me.pctInformation.Size = New System.Drawing.Size(16, 16)
        Me.pctInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctInformation.TabIndex = 85
        Me.pctInformation.TabStop = False
        '
        'lblDefaultDomain_Acs
        '
        Me.lblDefaultDomain_Acs.Location = New System.Drawing.Point(16, 36)
        Me.lblDefaultDomain_Acs.Name = "lblDefaultDomain_Acs"
        Me.lblDefaultDomain_Acs.Size = New System.Drawing.Size(148, 28)
        Me.lblDefaultDomain_Acs.TabIndex = 2
        Me.lblDefaultDomain_Acs.Text = "Label1"
        '
        'lblSearchDomain1_Acs
        '
        Me.lblSearchDomain1_Acs.Location = New System.Drawing.Point(16, 64)
        Me.lblSearchDomain1_Acs.Name = "lblSearchDomain1_Acs"
        Me.lblSearchDomain1_Acs.Size = New System.Drawing.Size(148, 28)
        Me.lblSearchDomain1_Acs.TabIndex = 4
        Me.lblSearchDomain1_Acs.Text = "Label1"
        '
        'txtDefaultDomain
        '
        Me.txtDefaultDomain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDefaultDomain.Location = New System.Drawing.Point(168, 34)
        Me.txtDefaultDomain.MaxLength = 32767
        Me.txtDefaultDomain.Name = "txtDefaultDomain"
        Me.txtDefaultDomain.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtDefaultDomain.Size = New System.Drawing.Size(392, 20)
        Me.txtDefaultDomain.SupplementText = "Label1"
        Me.txtDefaultDomain.TabIndex = 3
        '
        'txtSearchDomain1
        '
        Me.txtSearchDomain1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchDomain1.Location = New System.Drawing.Point(168, 62)
        Me.txtSearchDomain1.MaxLength = 32767
        Me.txtSearchDomain1.Name = "txtSearchDomain1"
        Me.txtSearchDomain1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtSearchDomain1.Size = New System.Drawing.Size(392, 20)
        Me.txtSearchDomain1.SupplementText = "Label1"
        Me.txtSearchDomain1.TabIndex = 5
        '
        'txtSearchDomain2
        '
        Me.txtSearchDomain2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchDomain2.Location = New System.Drawing.Point(168, 90)
        Me.txtSearchDomain2.MaxLength = 32767
        Me.txtSearchDomain2.Name = "txtSearchDomain2"
        Me.txtSearchDomain2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtSearchDomain2.Size = New System.Drawing.Size(392, 20)
        Me.txtSearchDomain2.SupplementText = "Label1"
        Me.txtSearchDomain2.TabIndex = 7
        '
        'lblSearchDomain2_Acs
        '
        Me.lblSearchDomain2_Acs.Location = New System.Drawing.Point(16, 92)
        Me.lblSearchDomain2_Acs.Name = "lblSearchDomain2_Acs"
        Me.lblSearchDomain2_Acs.Size = New System.Drawing.Size(148, 28)
        Me.lblSearchDomain2_Acs.TabIndex = 6
        Me.lblSearchDomain2_Acs.Text = "Label1"
        '
        'txtHost
        '
        Me.txtHost.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHost.Location = New System.Drawing.Point(168, 6)
        Me.txtHost.MaxLength = 32767
        Me.txtHost.Name = "txtHost"
        Me.txtHost.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtHost.Size = New System.Drawing.Size(392, 20)
        Me.txtHost.SupplementText = "Label1"
        Me.txtHost.TabIndex = 1
        '
        'lblHost_Acs
        '
        Me.lblHost_Acs.Location = New System.Drawing.Point(16, 8)
        Me.lblHost_Acs.Name = "lblHost_Acs"
        Me.lblHost_Acs.Size = New System.Drawing.Size(148, 28)
        Me.lblHost_Acs.TabIndex = 0
        Me.lblHost_Acs.Text = "Label1"
        '
        'txtSearchDomain3
        '
        Me.txtSearchDomain3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchDomain3.Location = New System.Drawing.Point(168, 118)
        Me.txtSearchDomain3.MaxLength = 32767
        Me.txtSearchDomain3.Name = "txtSearchDomain3"
        Me.txtSearchDomain3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtSearchDomain3.Size = New System.Drawing.Size(392, 20)
        Me.txtSearchDomain3.SupplementText = "Label1"
        Me.txtSearchDomain3.TabIndex = 9
        '
        'lblSearchDomain3_Acs
        '
        Me.lblSearchDomain3_Acs.Location = New System.Drawing.Point(16, 120)
        Me.lblSearchDomain3_Acs.Name = "lblSearchDomain3_Acs"
        Me.lblSearchDomain3_Acs.Size = New System.Drawing.Size(148, 28)
        Me.lblSearchDomain3_Acs.TabIndex = 8
        Me.lblSearchDomain3_Acs.Text = "Label1"
        '
        'UCtlAdminDnsHost
        '
        Me.Controls.Add(Me.txtSearchDomain3)
        Me.Controls.Add(Me.lblSearchDomain3_Acs)
        Me.Controls.Add(Me.txtHost)
        Me.Controls.Add(Me.lblHost_Acs)
        Me.Controls.Add(Me.txtSearchDomain2)
        Me.Controls.Add(Me.lblSearchDomain2_Acs)
        Me.Controls.Add(Me.txtSearchDomain1)
        Me.Controls.Add(Me.txtDefaultDomain)
        Me.Controls.Add(Me.lblSearchDomain1_Acs)
        Me.Controls.Add(Me.lblDetail)
        Me.Controls.Add(Me.pctInformation)
        Me.Controls.Add(Me.lblDefaultDomain_Acs)
        Me.Name = "UCtlAdminDnsHost"
        Me.Size = New System.Drawing.Size(576, 190)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
