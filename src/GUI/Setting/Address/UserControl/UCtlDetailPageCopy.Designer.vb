Namespace GUI.Setting.Address.UserControl
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCtlDetailPageCopy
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents lblDetail As System.Windows.Forms.TextBox
    Friend WithEvents chkEnabled_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents pctInformation As System.Windows.Forms.PictureBox
    Friend WithEvents rdoLeft_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoRight_Acs As System.Windows.Forms.RadioButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UCtlDetailPageCopy))
        Me.lblDetail = New System.Windows.Forms.TextBox()
        Me.chkEnabled_Acs = New System.Windows.Forms.CheckBox()
        Me.pctInformation = New System.Windows.Forms.PictureBox()
        Me.rdoLeft_Acs = New System.Windows.Forms.RadioButton()
        Me.rdoRight_Acs = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'lblDetail
        '
        Me.lblDetail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblDetail.BackColor = System.Drawing.SystemColors.Control
        Me.lblDetail.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblDetail.Location = New System.Drawing.Point(40, 92)
        Me.lblDetail.Multiline = True
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.ReadOnly = True
        Me.lblDetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblDetail.Size = New System.Drawing.Size(520, 88)
        Me.lblDetail.TabIndex = 69
        Me.lblDetail.Text = ""
        '
        'chkEnabled_Acs
        '
        Me.chkEnabled_Acs.Location = New System.Drawing.Point(16, 12)
        Me.chkEnabled_Acs.Name = "chkEnabled_Acs"
        Me.chkEnabled_Acs.Size = New System.Drawing.Size(544, 20)
        Me.chkEnabled_Acs.TabIndex = 68
        Me.chkEnabled_Acs.Text = "CheckBox1"
        '
        'pctInformation
        '
        Me.pctInformation.Image = CType(resources.GetObject("pctInformation.Image"), System.Drawing.Image)
        Me.pctInformation.Location = New System.Drawing.Point(16, 92)
        Me.pctInformation.Name = "pctInformation"
        Me.pctInformation.Size = New System.Drawing.Size(16, 16)
        Me.pctInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctInformation.TabIndex = 70
        Me.pctInformation.TabStop = False
        '
        'rdoLeft_Acs
        '
        Me.rdoLeft_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoLeft_Acs.Location = New System.Drawing.Point(40, 60)
        Me.rdoLeft_Acs.Name = "rdoLeft_Acs"
        Me.rdoLeft_Acs.Size = New System.Drawing.Size(520, 20)
        Me.rdoLeft_Acs.TabIndex = 72
        Me.rdoLeft_Acs.Text = "左"
        '
        'rdoRight_Acs
        '
        Me.rdoRight_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoRight_Acs.Location = New System.Drawing.Point(40, 36)
        Me.rdoRight_Acs.Name = "rdoRight_Acs"
        Me.rdoRight_Acs.Size = New System.Drawing.Size(520, 20)
        Me.rdoRight_Acs.TabIndex = 71
        Me.rdoRight_Acs.Text = "右"
        '
        'UCtlDetailPageCopy
        '
        Me.Controls.Add(Me.rdoLeft_Acs)
        Me.Controls.Add(Me.rdoRight_Acs)
        Me.Controls.Add(Me.lblDetail)
        Me.Controls.Add(Me.chkEnabled_Acs)
        Me.Controls.Add(Me.pctInformation)
        Me.Name = "UCtlDetailPageCopy"
        Me.Size = New System.Drawing.Size(576, 190)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
