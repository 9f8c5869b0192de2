Namespace GUI.Setting.Address.UserControl
    Partial Class UCtlSelectDial
        Inherits System.Windows.Forms.UserControl

        'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
        Friend WithEvents grpSetting As System.Windows.Forms.GroupBox
        Friend WithEvents btnBrowse_AcsD As System.Windows.Forms.Button
        Friend WithEvents lblTitleAbbrNo As System.Windows.Forms.Label
        Friend WithEvents lblTitleAbbrName As System.Windows.Forms.Label
        Friend WithEvents lblTitleAbbrSendMode As System.Windows.Forms.Label
        Friend WithEvents lblTitleAbbrAddress As System.Windows.Forms.Label
        Friend WithEvents lblSendModeImage As System.Windows.Forms.Label
        Friend WithEvents imgSendMode As System.Windows.Forms.ImageList
        Friend WithEvents lblAddress As System.Windows.Forms.TextBox
        Friend WithEvents lblSendMode As System.Windows.Forms.TextBox
        Friend WithEvents lblAbbrName As System.Windows.Forms.TextBox
        Friend WithEvents lblAbbrNo As System.Windows.Forms.TextBox
        'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
        'Windows フォーム デザイナーを使用して変更できます。  
        'コード エディターを使って変更しないでください。
		Private components As System.ComponentModel.IContainer
		<System.Diagnostics.DebuggerStepThrough()> _
		Private Sub InitializeComponent()
			Me.components = New System.ComponentModel.Container()
			Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UCtlSelectDial))
			Me.grpSetting = New System.Windows.Forms.GroupBox()
			Me.lblAbbrNo = New System.Windows.Forms.TextBox()
			Me.lblAbbrName = New System.Windows.Forms.TextBox()
			Me.lblSendMode = New System.Windows.Forms.TextBox()
			Me.lblAddress = New System.Windows.Forms.TextBox()
			Me.lblSendModeImage = New System.Windows.Forms.Label()
			Me.imgSendMode = New System.Windows.Forms.ImageList(Me.components)
			Me.lblTitleAbbrAddress = New System.Windows.Forms.Label()
			Me.lblTitleAbbrSendMode = New System.Windows.Forms.Label()
			Me.lblTitleAbbrName = New System.Windows.Forms.Label()
			Me.btnBrowse_AcsD = New System.Windows.Forms.Button()
			Me.lblTitleAbbrNo = New System.Windows.Forms.Label()
			Me.grpSetting.SuspendLayout()
			Me.SuspendLayout()
			'
			'grpSetting
			'
			Me.grpSetting.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
						Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
			Me.grpSetting.Controls.Add(Me.lblAbbrNo)
			Me.grpSetting.Controls.Add(Me.lblAbbrName)
			Me.grpSetting.Controls.Add(Me.lblSendMode)
			Me.grpSetting.Controls.Add(Me.lblAddress)
			Me.grpSetting.Controls.Add(Me.lblSendModeImage)
			Me.grpSetting.Controls.Add(Me.lblTitleAbbrAddress)
			Me.grpSetting.Controls.Add(Me.lblTitleAbbrSendMode)
			Me.grpSetting.Controls.Add(Me.lblTitleAbbrName)
			Me.grpSetting.Controls.Add(Me.btnBrowse_AcsD)
			Me.grpSetting.Controls.Add(Me.lblTitleAbbrNo)
			Me.grpSetting.Location = New System.Drawing.Point(8, 4)
			Me.grpSetting.Name = "grpSetting"
			Me.grpSetting.Size = New System.Drawing.Size(576, 196)
			Me.grpSetting.TabIndex = 0
			Me.grpSetting.TabStop = False
			Me.grpSetting.Text = "短縮宛先指定"
			'
			'lblAbbrNo
			'
			Me.lblAbbrNo.Location = New System.Drawing.Point(156, 24)
			Me.lblAbbrNo.Name = "lblAbbrNo"
			Me.lblAbbrNo.ReadOnly = True
			Me.lblAbbrNo.Size = New System.Drawing.Size(108, 19)
			Me.lblAbbrNo.TabIndex = 1
			Me.lblAbbrNo.Text = ""
			'
			'lblAbbrName
			'
			Me.lblAbbrName.Location = New System.Drawing.Point(156, 48)
			Me.lblAbbrName.Name = "lblAbbrName"
			Me.lblAbbrName.ReadOnly = True
			Me.lblAbbrName.Size = New System.Drawing.Size(404, 19)
			Me.lblAbbrName.TabIndex = 3
			Me.lblAbbrName.Text = ""
			'
			'lblSendMode
			'
			Me.lblSendMode.Location = New System.Drawing.Point(184, 72)
			Me.lblSendMode.Name = "lblSendMode"
			Me.lblSendMode.ReadOnly = True
			Me.lblSendMode.Size = New System.Drawing.Size(376, 19)
			Me.lblSendMode.TabIndex = 6
			Me.lblSendMode.Text = ""
			'
			'lblAddress
			'
			Me.lblAddress.Location = New System.Drawing.Point(156, 96)
			Me.lblAddress.Name = "lblAddress"
			Me.lblAddress.ReadOnly = True
			Me.lblAddress.Size = New System.Drawing.Size(404, 19)
			Me.lblAddress.TabIndex = 8
			Me.lblAddress.Text = ""
			'
			'lblSendModeImage
			'
			Me.lblSendModeImage.ImageList = Me.imgSendMode
			Me.lblSendModeImage.Location = New System.Drawing.Point(156, 72)
			Me.lblSendModeImage.Name = "lblSendModeImage"
			Me.lblSendModeImage.Size = New System.Drawing.Size(26, 20)
			Me.lblSendModeImage.TabIndex = 5
			Me.lblSendModeImage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'imgSendMode
			'
			Me.imgSendMode.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
			Me.imgSendMode.ImageSize = New System.Drawing.Size(16, 16)
			Me.imgSendMode.ImageStream = CType(resources.GetObject("imgSendMode.ImageStream"), System.Windows.Forms.ImageListStreamer)
			Me.imgSendMode.TransparentColor = System.Drawing.Color.Transparent
			'
			'lblTitleAbbrAddress
			'
			Me.lblTitleAbbrAddress.Location = New System.Drawing.Point(16, 96)
			Me.lblTitleAbbrAddress.Name = "lblTitleAbbrAddress"
			Me.lblTitleAbbrAddress.Size = New System.Drawing.Size(136, 52)
			Me.lblTitleAbbrAddress.TabIndex = 7
			Me.lblTitleAbbrAddress.Text = "アドレスまたは番号"
			'
			'lblTitleAbbrSendMode
			'
			Me.lblTitleAbbrSendMode.Location = New System.Drawing.Point(16, 72)
			Me.lblTitleAbbrSendMode.Name = "lblTitleAbbrSendMode"
			Me.lblTitleAbbrSendMode.Size = New System.Drawing.Size(136, 20)
			Me.lblTitleAbbrSendMode.TabIndex = 4
			Me.lblTitleAbbrSendMode.Text = "宛先区分"
			Me.lblTitleAbbrSendMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lblTitleAbbrName
			'
			Me.lblTitleAbbrName.Location = New System.Drawing.Point(16, 48)
			Me.lblTitleAbbrName.Name = "lblTitleAbbrName"
			Me.lblTitleAbbrName.Size = New System.Drawing.Size(136, 20)
			Me.lblTitleAbbrName.TabIndex = 2
			Me.lblTitleAbbrName.Text = "相手先名"
			Me.lblTitleAbbrName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'btnBrowse_AcsD
			'
			Me.btnBrowse_AcsD.Location = New System.Drawing.Point(156, 124)
			Me.btnBrowse_AcsD.Name = "btnBrowse_AcsD"
			Me.btnBrowse_AcsD.Size = New System.Drawing.Size(108, 23)
			Me.btnBrowse_AcsD.TabIndex = 9
			Me.btnBrowse_AcsD.Text = "参照"
			'
			'lblTitleAbbrNo
			'
			Me.lblTitleAbbrNo.Location = New System.Drawing.Point(16, 24)
			Me.lblTitleAbbrNo.Name = "lblTitleAbbrNo"
			Me.lblTitleAbbrNo.Size = New System.Drawing.Size(136, 20)
			Me.lblTitleAbbrNo.TabIndex = 0
			Me.lblTitleAbbrNo.Text = "短縮No"
			Me.lblTitleAbbrNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'UCtlSelectDial
			'
			Me.Controls.Add(Me.grpSetting)
			Me.Name = "UCtlSelectDial"
			Me.Size = New System.Drawing.Size(592, 210)
			Me.grpSetting.ResumeLayout(False)
			Me.ResumeLayout(False)

		End Sub
	End Class
End Namespace
