Namespace GUI.Setting.Address.UserControl
	<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
	Partial Class UCtlDetailOrientation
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
        Friend WithEvents pctInformation As System.Windows.Forms.PictureBox
        Friend WithEvents pnlSetting As System.Windows.Forms.Panel
        Friend WithEvents rdoTop_Acs As System.Windows.Forms.RadioButton
		Friend WithEvents rdoBottom_Acs As System.Windows.Forms.RadioButton
		Friend WithEvents rdoRight_Acs As System.Windows.Forms.RadioButton
		Friend WithEvents rdoLeft_Acs As System.Windows.Forms.RadioButton
		Friend WithEvents pnlBase As System.Windows.Forms.Panel
		<System.Diagnostics.DebuggerStepThrough()> _
		Private Sub InitializeComponent()
			Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UCtlDetailOrientation))
			Me.lblDetail = New System.Windows.Forms.TextBox
			Me.pctInformation = New System.Windows.Forms.PictureBox
			Me.pnlSetting = New System.Windows.Forms.Panel
			Me.rdoTop_Acs = New System.Windows.Forms.RadioButton
			Me.rdoBottom_Acs = New System.Windows.Forms.RadioButton
			Me.rdoRight_Acs = New System.Windows.Forms.RadioButton
			Me.rdoLeft_Acs = New System.Windows.Forms.RadioButton
			Me.pnlBase = New System.Windows.Forms.Panel
			Me.pnlSetting.SuspendLayout()
			Me.SuspendLayout()
			'
			'lblDetail
			'
			Me.lblDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
						Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me.lblDetail.BackColor = System.Drawing.SystemColors.Control
			Me.lblDetail.BorderStyle = System.Windows.Forms.BorderStyle.None
			Me.lblDetail.Location = New System.Drawing.Point(40, 116)
			Me.lblDetail.Multiline = True
			Me.lblDetail.Name = "lblDetail"
			Me.lblDetail.ReadOnly = True
			Me.lblDetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
			Me.lblDetail.Size = New System.Drawing.Size(520, 64)
			Me.lblDetail.TabIndex = 1
			Me.lblDetail.Text = ""
			'
			'pctInformation
			'
			Me.pctInformation.Image = CType(resources.GetObject("pctInformation.Image"), System.Drawing.Image)
			Me.pctInformation.Location = New System.Drawing.Point(16, 116)
			Me.pctInformation.Name = "pctInformation"
			Me.pctInformation.Size = New System.Drawing.Size(16, 16)
			Me.pctInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
			Me.pctInformation.TabIndex = 80
			Me.pctInformation.TabStop = False
			'
			'pnlSetting
			'
			Me.pnlSetting.Controls.Add(Me.pnlBase)
			Me.pnlSetting.Controls.Add(Me.rdoLeft_Acs)
			Me.pnlSetting.Controls.Add(Me.rdoRight_Acs)
			Me.pnlSetting.Controls.Add(Me.rdoBottom_Acs)
			Me.pnlSetting.Controls.Add(Me.rdoTop_Acs)
			Me.pnlSetting.Location = New System.Drawing.Point(40, 8)
			Me.pnlSetting.Name = "pnlSetting"
			Me.pnlSetting.Size = New System.Drawing.Size(520, 100)
			Me.pnlSetting.TabIndex = 0
			'
			'rdoTop_Acs
			'
            Me.rdoTop_Acs.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
            Me.rdoTop_Acs.Dock = System.Windows.Forms.DockStyle.Top
            Me.rdoTop_Acs.Location = New System.Drawing.Point(0, 0)
            Me.rdoTop_Acs.Name = "rdoTop_Acs"
            Me.rdoTop_Acs.Size = New System.Drawing.Size(520, 32)
            Me.rdoTop_Acs.TabIndex = 0
            Me.rdoTop_Acs.Text = "上向き"
            Me.rdoTop_Acs.TextAlign = System.Drawing.ContentAlignment.TopCenter
            '
            'rdoBottom_Acs
            '
            Me.rdoBottom_Acs.CheckAlign = System.Drawing.ContentAlignment.TopCenter
            Me.rdoBottom_Acs.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.rdoBottom_Acs.Location = New System.Drawing.Point(0, 68)
            Me.rdoBottom_Acs.Name = "rdoBottom_Acs"
            Me.rdoBottom_Acs.Size = New System.Drawing.Size(520, 32)
            Me.rdoBottom_Acs.TabIndex = 2
            Me.rdoBottom_Acs.Text = "下向き"
            Me.rdoBottom_Acs.TextAlign = System.Drawing.ContentAlignment.BottomCenter
            '
            'rdoRight_Acs
            '
            Me.rdoRight_Acs.Dock = System.Windows.Forms.DockStyle.Right
            Me.rdoRight_Acs.Location = New System.Drawing.Point(320, 32)
            Me.rdoRight_Acs.Name = "rdoRight_Acs"
            Me.rdoRight_Acs.Size = New System.Drawing.Size(200, 36)
            Me.rdoRight_Acs.TabIndex = 3
            Me.rdoRight_Acs.Text = "右向き"
            '
            'rdoLeft_Acs
            '
            Me.rdoLeft_Acs.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
            Me.rdoLeft_Acs.Dock = System.Windows.Forms.DockStyle.Left
            Me.rdoLeft_Acs.Location = New System.Drawing.Point(0, 32)
            Me.rdoLeft_Acs.Name = "rdoLeft_Acs"
            Me.rdoLeft_Acs.Size = New System.Drawing.Size(200, 36)
            Me.rdoLeft_Acs.TabIndex = 1
            Me.rdoLeft_Acs.Text = "左向き"
            Me.rdoLeft_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'pnlBase
            '
            Me.pnlBase.BackColor = System.Drawing.Color.White
            Me.pnlBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
            Me.pnlBase.Location = New System.Drawing.Point(200, 32)
            Me.pnlBase.Name = "pnlBase"
            Me.pnlBase.Size = New System.Drawing.Size(120, 36)
            Me.pnlBase.TabIndex = 4
            '
            'UCtlDetailOrientation
            '
            Me.Controls.Add(Me.pnlSetting)
            Me.Controls.Add(Me.lblDetail)
            Me.Controls.Add(Me.pctInformation)
            Me.Name = "UCtlDetailOrientation"
            Me.Size = New System.Drawing.Size(576, 190)
            Me.pnlSetting.ResumeLayout(False)
            Me.ResumeLayout(False)

		End Sub

	End Class
End Namespace
