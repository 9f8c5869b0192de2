Namespace GUI.Setting.Address.UserControl
Partial Class UCtlSelectGroup
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents grpSetting As System.Windows.Forms.GroupBox
    Friend WithEvents btnBrowse_AcsD As System.Windows.Forms.Button
    Friend WithEvents lblSendGroupImage As System.Windows.Forms.Label
    Friend WithEvents lblTitleSendGroup As System.Windows.Forms.Label
    Friend WithEvents lblTitleGroupName As System.Windows.Forms.Label
    Friend WithEvents lblTitleGroupNo As System.Windows.Forms.Label
    Friend WithEvents imgSendMode As System.Windows.Forms.ImageList
    Friend WithEvents lblSendGroup As System.Windows.Forms.TextBox
    Friend WithEvents lblGroupName As System.Windows.Forms.TextBox
    Friend WithEvents lblGroupNo As System.Windows.Forms.TextBox
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UCtlSelectGroup))
        Me.grpSetting = New System.Windows.Forms.GroupBox
        Me.lblGroupNo = New System.Windows.Forms.TextBox
        Me.lblGroupName = New System.Windows.Forms.TextBox
        Me.lblSendGroup = New System.Windows.Forms.TextBox
        Me.lblSendGroupImage = New System.Windows.Forms.Label
        Me.imgSendMode = New System.Windows.Forms.ImageList(Me.components)
        Me.lblTitleSendGroup = New System.Windows.Forms.Label
        Me.lblTitleGroupName = New System.Windows.Forms.Label
        Me.btnBrowse_AcsD = New System.Windows.Forms.Button
        Me.lblTitleGroupNo = New System.Windows.Forms.Label
        Me.grpSetting.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpSetting
        '
        Me.grpSetting.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSetting.Controls.Add(Me.lblGroupNo)
        Me.grpSetting.Controls.Add(Me.lblGroupName)
        Me.grpSetting.Controls.Add(Me.lblSendGroup)
        Me.grpSetting.Controls.Add(Me.lblSendGroupImage)
        Me.grpSetting.Controls.Add(Me.lblTitleSendGroup)
        Me.grpSetting.Controls.Add(Me.lblTitleGroupName)
        Me.grpSetting.Controls.Add(Me.btnBrowse_AcsD)
        Me.grpSetting.Controls.Add(Me.lblTitleGroupNo)
        Me.grpSetting.Location = New System.Drawing.Point(8, 4)
        Me.grpSetting.Name = "grpSetting"
        Me.grpSetting.Size = New System.Drawing.Size(576, 196)
        Me.grpSetting.TabIndex = 0
        Me.grpSetting.TabStop = False
        Me.grpSetting.Text = "グループ宛先指定"
        '
        'lblGroupNo
        '
        Me.lblGroupNo.Location = New System.Drawing.Point(156, 24)
        Me.lblGroupNo.Name = "lblGroupNo"
        Me.lblGroupNo.ReadOnly = True
        Me.lblGroupNo.Size = New System.Drawing.Size(108, 19)
        Me.lblGroupNo.TabIndex = 1
        Me.lblGroupNo.Text = ""
        '
        'lblGroupName
        '
        Me.lblGroupName.Location = New System.Drawing.Point(156, 52)
        Me.lblGroupName.Name = "lblGroupName"
        Me.lblGroupName.ReadOnly = True
        Me.lblGroupName.Size = New System.Drawing.Size(404, 19)
        Me.lblGroupName.TabIndex = 3
        Me.lblGroupName.Text = ""
        '
        'lblSendGroup
        '
        Me.lblSendGroup.Location = New System.Drawing.Point(184, 80)
        Me.lblSendGroup.Name = "lblSendGroup"
        Me.lblSendGroup.ReadOnly = True
        Me.lblSendGroup.Size = New System.Drawing.Size(376, 19)
        Me.lblSendGroup.TabIndex = 6
        Me.lblSendGroup.Text = ""
        '
        'lblSendGroupImage
        '
        Me.lblSendGroupImage.ImageList = Me.imgSendMode
        Me.lblSendGroupImage.Location = New System.Drawing.Point(156, 80)
        Me.lblSendGroupImage.Name = "lblSendGroupImage"
        Me.lblSendGroupImage.Size = New System.Drawing.Size(26, 20)
        Me.lblSendGroupImage.TabIndex = 5
        Me.lblSendGroupImage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imgSendMode
        '
        Me.imgSendMode.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imgSendMode.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgSendMode.ImageStream = CType(resources.GetObject("imgSendMode.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgSendMode.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblTitleSendGroup
        '
        Me.lblTitleSendGroup.Location = New System.Drawing.Point(16, 80)
        Me.lblTitleSendGroup.Name = "lblTitleSendGroup"
        Me.lblTitleSendGroup.Size = New System.Drawing.Size(136, 48)
        Me.lblTitleSendGroup.TabIndex = 4
        Me.lblTitleSendGroup.Text = "宛先系統"
        '
        'lblTitleGroupName
        '
        Me.lblTitleGroupName.Location = New System.Drawing.Point(16, 48)
        Me.lblTitleGroupName.Name = "lblTitleGroupName"
        Me.lblTitleGroupName.Size = New System.Drawing.Size(136, 28)
        Me.lblTitleGroupName.TabIndex = 2
        Me.lblTitleGroupName.Text = "グループ名"
        Me.lblTitleGroupName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnBrowse_AcsD
        '
        Me.btnBrowse_AcsD.Location = New System.Drawing.Point(156, 108)
        Me.btnBrowse_AcsD.Name = "btnBrowse_AcsD"
        Me.btnBrowse_AcsD.Size = New System.Drawing.Size(108, 23)
        Me.btnBrowse_AcsD.TabIndex = 7
        Me.btnBrowse_AcsD.Text = "参照"
        '
        'lblTitleGroupNo
        '
        Me.lblTitleGroupNo.Location = New System.Drawing.Point(16, 24)
        Me.lblTitleGroupNo.Name = "lblTitleGroupNo"
        Me.lblTitleGroupNo.Size = New System.Drawing.Size(136, 20)
        Me.lblTitleGroupNo.TabIndex = 0
        Me.lblTitleGroupNo.Text = "グループNo"
        Me.lblTitleGroupNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UCtlSelectGroup
        '
        Me.Controls.Add(Me.grpSetting)
        Me.Name = "UCtlSelectGroup"
        Me.Size = New System.Drawing.Size(592, 210)
        Me.grpSetting.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
