Namespace GUI.Setting.Address.UserControl
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCtlDetailDuplex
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
    Friend WithEvents lblDetail As System.Windows.Forms.TextBox
    Friend WithEvents pctInformation As System.Windows.Forms.PictureBox
    Friend WithEvents rdoSingle_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCoverDuplex_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDuplex_Acs As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UCtlDetailDuplex))
        Me.rdoDuplex_Acs = New System.Windows.Forms.RadioButton
        Me.rdoSingle_Acs = New System.Windows.Forms.RadioButton
        Me.lblDetail = New System.Windows.Forms.TextBox
        Me.pctInformation = New System.Windows.Forms.PictureBox
        Me.rdoCoverDuplex_Acs = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'rdoDuplex_Acs
        '
        Me.rdoDuplex_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoDuplex_Acs.Location = New System.Drawing.Point(40, 36)
        Me.rdoDuplex_Acs.Name = "rdoDuplex_Acs"
        Me.rdoDuplex_Acs.Size = New System.Drawing.Size(520, 20)
        Me.rdoDuplex_Acs.TabIndex = 81
        Me.rdoDuplex_Acs.Text = "両面"
        '
        'rdoSingle_Acs
        '
        Me.rdoSingle_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoSingle_Acs.Location = New System.Drawing.Point(40, 12)
        Me.rdoSingle_Acs.Name = "rdoSingle_Acs"
        Me.rdoSingle_Acs.Size = New System.Drawing.Size(520, 20)
        Me.rdoSingle_Acs.TabIndex = 80
        Me.rdoSingle_Acs.Text = "片面"
        '
        'lblDetail
        '
        Me.lblDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDetail.BackColor = System.Drawing.SystemColors.Control
        Me.lblDetail.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblDetail.Location = New System.Drawing.Point(40, 92)
        Me.lblDetail.Multiline = True
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.ReadOnly = True
        Me.lblDetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblDetail.Size = New System.Drawing.Size(520, 84)
        Me.lblDetail.TabIndex = 78
        Me.lblDetail.Text = "両面スキャンを設定します。"
        '
        'pctInformation
        '
        Me.pctInformation.Image = CType(resources.GetObject("pctInformation.Image"), System.Drawing.Image)
        Me.pctInformation.Location = New System.Drawing.Point(16, 92)
        Me.pctInformation.Name = "pctInformation"
        Me.pctInformation.Size = New System.Drawing.Size(16, 16)
        Me.pctInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctInformation.TabIndex = 79
        Me.pctInformation.TabStop = False
        '
        'rdoCoverDuplex_Acs
        '
        Me.rdoCoverDuplex_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoCoverDuplex_Acs.Location = New System.Drawing.Point(40, 60)
        Me.rdoCoverDuplex_Acs.Name = "rdoCoverDuplex_Acs"
        Me.rdoCoverDuplex_Acs.Size = New System.Drawing.Size(520, 20)
        Me.rdoCoverDuplex_Acs.TabIndex = 82
        Me.rdoCoverDuplex_Acs.Text = "表紙＋両面"
        '
        'UCtlDetailDuplex
        '
        Me.Controls.Add(Me.rdoCoverDuplex_Acs)
        Me.Controls.Add(Me.rdoDuplex_Acs)
        Me.Controls.Add(Me.rdoSingle_Acs)
        Me.Controls.Add(Me.lblDetail)
        Me.Controls.Add(Me.pctInformation)
        Me.Name = "UCtlDetailDuplex"
        Me.Size = New System.Drawing.Size(576, 190)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
