Namespace GUI.Setting.Address.UserControl
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCtlDetailBookCopy
    Inherits System.Windows.Forms.UserControl

    'UserControl は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pctInformation As System.Windows.Forms.PictureBox
    Friend WithEvents lblDetail As System.Windows.Forms.TextBox
    Friend WithEvents chkEnabled_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents grpKind As System.Windows.Forms.GroupBox
    Friend WithEvents rdoSpread_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSeparation_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFrontBackCover_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFrontCover_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents grpMode As System.Windows.Forms.GroupBox
    Friend WithEvents rdoLeft_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoRight_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents ctlCenter As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlSizeSettingFrame

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UCtlDetailBookCopy))
        Me.pctInformation = New System.Windows.Forms.PictureBox()
        Me.chkEnabled_Acs = New System.Windows.Forms.CheckBox()
        Me.lblDetail = New System.Windows.Forms.TextBox()
        Me.grpKind = New System.Windows.Forms.GroupBox()
        Me.rdoFrontCover_Acs = New System.Windows.Forms.RadioButton()
        Me.rdoFrontBackCover_Acs = New System.Windows.Forms.RadioButton()
        Me.rdoSeparation_Acs = New System.Windows.Forms.RadioButton()
        Me.rdoSpread_Acs = New System.Windows.Forms.RadioButton()
        Me.grpMode = New System.Windows.Forms.GroupBox()
        Me.rdoLeft_Acs = New System.Windows.Forms.RadioButton()
        Me.rdoRight_Acs = New System.Windows.Forms.RadioButton()
        Me.ctlCenter = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlSizeSettingFrame()
        Me.grpKind.SuspendLayout()
        Me.grpMode.SuspendLayout()
        Me.SuspendLayout()
        '
        'pctInformation
        '
        Me.pctInformation.Image = CType(resources.GetObject("pctInformation.Image"), System.Drawing.Image)
        Me.pctInformation.Location = New System.Drawing.Point(16, 156)
        Me.pctInformation.Name = "pctInformation"
        Me.pctInformation.Size = New System.Drawing.Size(16, 16)
        Me.pctInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctInformation.TabIndex = 64
        Me.pctInformation.TabStop = False
        '
        'chkEnabled_Acs
        '
        Me.chkEnabled_Acs.Location = New System.Drawing.Point(16, 4)
        Me.chkEnabled_Acs.Name = "chkEnabled_Acs"
        Me.chkEnabled_Acs.Size = New System.Drawing.Size(544, 20)
        Me.chkEnabled_Acs.TabIndex = 0
        Me.chkEnabled_Acs.Text = "CheckBox1"
        '
        'lblDetail
        '
        Me.lblDetail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.lblDetail.BackColor = System.Drawing.SystemColors.Control
        Me.lblDetail.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblDetail.Location = New System.Drawing.Point(40, 160)
        Me.lblDetail.Multiline = True
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.ReadOnly = True
        Me.lblDetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblDetail.Size = New System.Drawing.Size(520, 24)
        Me.lblDetail.TabIndex = 4
        Me.lblDetail.Text = ""
        '
        'grpKind
        '
        Me.grpKind.Controls.Add(Me.rdoFrontCover_Acs)
        Me.grpKind.Controls.Add(Me.rdoFrontBackCover_Acs)
        Me.grpKind.Controls.Add(Me.rdoSeparation_Acs)
        Me.grpKind.Controls.Add(Me.rdoSpread_Acs)
        Me.grpKind.Location = New System.Drawing.Point(36, 28)
        Me.grpKind.Name = "grpKind"
        Me.grpKind.Size = New System.Drawing.Size(256, 124)
        Me.grpKind.TabIndex = 1
        Me.grpKind.TabStop = False
        Me.grpKind.Text = "種類"
        '
        'rdoFrontCover_Acs
        '
        Me.rdoFrontCover_Acs.Location = New System.Drawing.Point(16, 62)
        Me.rdoFrontCover_Acs.Name = "rdoFrontCover_Acs"
        Me.rdoFrontCover_Acs.Size = New System.Drawing.Size(236, 20)
        Me.rdoFrontCover_Acs.TabIndex = 2
        Me.rdoFrontCover_Acs.Text = "オモテ表紙"
        '
        'rdoFrontBackCover_Acs
        '
        Me.rdoFrontBackCover_Acs.Location = New System.Drawing.Point(16, 84)
        Me.rdoFrontBackCover_Acs.Name = "rdoFrontBackCover_Acs"
        Me.rdoFrontBackCover_Acs.Size = New System.Drawing.Size(236, 20)
        Me.rdoFrontBackCover_Acs.TabIndex = 3
        Me.rdoFrontBackCover_Acs.Text = "オモテ＋ウラ表紙"
        '
        'rdoSeparation_Acs
        '
        Me.rdoSeparation_Acs.Location = New System.Drawing.Point(16, 39)
        Me.rdoSeparation_Acs.Name = "rdoSeparation_Acs"
        Me.rdoSeparation_Acs.Size = New System.Drawing.Size(236, 20)
        Me.rdoSeparation_Acs.TabIndex = 1
        Me.rdoSeparation_Acs.Text = "分割"
        '
        'rdoSpread_Acs
        '
        Me.rdoSpread_Acs.Location = New System.Drawing.Point(16, 18)
        Me.rdoSpread_Acs.Name = "rdoSpread_Acs"
        Me.rdoSpread_Acs.Size = New System.Drawing.Size(236, 20)
        Me.rdoSpread_Acs.TabIndex = 0
        Me.rdoSpread_Acs.Text = "見開きWWWWW"
        '
        'grpMode
        '
        Me.grpMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpMode.Controls.Add(Me.rdoLeft_Acs)
        Me.grpMode.Controls.Add(Me.rdoRight_Acs)
        Me.grpMode.Location = New System.Drawing.Point(304, 28)
        Me.grpMode.Name = "grpMode"
        Me.grpMode.Size = New System.Drawing.Size(256, 58)
        Me.grpMode.TabIndex = 2
        Me.grpMode.TabStop = False
        Me.grpMode.Text = "綴じ指定"
        '
        'rdoLeft_Acs
        '
        Me.rdoLeft_Acs.Location = New System.Drawing.Point(16, 36)
        Me.rdoLeft_Acs.Name = "rdoLeft_Acs"
        Me.rdoLeft_Acs.Size = New System.Drawing.Size(236, 20)
        Me.rdoLeft_Acs.TabIndex = 1
        Me.rdoLeft_Acs.Text = "左WWWWWWW"
        '
        'rdoRight_Acs
        '
        Me.rdoRight_Acs.Location = New System.Drawing.Point(16, 16)
        Me.rdoRight_Acs.Name = "rdoRight_Acs"
        Me.rdoRight_Acs.Size = New System.Drawing.Size(236, 20)
        Me.rdoRight_Acs.TabIndex = 0
        Me.rdoRight_Acs.Text = "右"
        '
        'ctlCenter
        '
        Me.ctlCenter.LabelText = "折り目"
        Me.ctlCenter.Location = New System.Drawing.Point(304, 88)
        Me.ctlCenter.Name = "ctlCenter"
        Me.ctlCenter.Size = New System.Drawing.Size(256, 64)
        Me.ctlCenter.TabIndex = 3
        Me.ctlCenter.UnitText = "inch"
        '
        'UCtlDetailBookCopy
        '
        Me.Controls.Add(Me.ctlCenter)
        Me.Controls.Add(Me.grpMode)
        Me.Controls.Add(Me.grpKind)
        Me.Controls.Add(Me.lblDetail)
        Me.Controls.Add(Me.chkEnabled_Acs)
        Me.Controls.Add(Me.pctInformation)
        Me.Name = "UCtlDetailBookCopy"
        Me.Size = New System.Drawing.Size(576, 190)
        Me.grpKind.ResumeLayout(False)
        Me.grpMode.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
