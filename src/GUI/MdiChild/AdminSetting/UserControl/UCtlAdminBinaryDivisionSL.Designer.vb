Namespace GUI.MdiChild.AdminSetting.UserControl
Partial Class UCtlAdminBinaryDivisionSL
    Inherits System.Windows.Forms.UserControl

#Region " Windows フォーム デザイナ で生成されたコード "

    'ユーザー コントロールはコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは windows フォーム デザイナで必要です。
    'windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents lblDetail As System.Windows.Forms.TextBox
    Friend WithEvents pctInformation As System.Windows.Forms.PictureBox
    Friend WithEvents chkData_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents trbValue As System.Windows.Forms.TrackBar
    Friend WithEvents lblTitleName_Acs As System.Windows.Forms.Label
    Friend WithEvents lblMinValue As System.Windows.Forms.Label
    Friend WithEvents lblMaxValue As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UCtlAdminBinaryDivisionSL))
        Me.lblDetail = New System.Windows.Forms.TextBox()
        Me.pctInformation = New System.Windows.Forms.PictureBox()
        Me.chkData_Acs = New System.Windows.Forms.CheckBox()
        Me.trbValue = New System.Windows.Forms.TrackBar()
        Me.lblTitleName_Acs = New System.Windows.Forms.Label()
        Me.lblMinValue = New System.Windows.Forms.Label()
        Me.lblMaxValue = New System.Windows.Forms.Label()
        CType(Me.trbValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDetail
        '
        Me.lblDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDetail.BackColor = System.Drawing.SystemColors.Control
        Me.lblDetail.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblDetail.Location = New System.Drawing.Point(40, 108)
        Me.lblDetail.Multiline = True
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.ReadOnly = True
        Me.lblDetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblDetail.Size = New System.Drawing.Size(520, 76)
        Me.lblDetail.TabIndex = 5
        Me.lblDetail.Text = ""
        '
        'pctInformation
        '
        Me.pctInformation.Image = CType(resources.GetObject("pctInformation.Image"), System.Drawing.Image)
        Me.pctInformation.Location = New System.Drawing.Point(16, 108)
        Me.pctInformation.Name = "pctInformation"
        Me.pctInformation.Size = New System.Drawing.Size(16, 16)
        Me.pctInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctInformation.TabIndex = 80
        Me.pctInformation.TabStop = False
        '
        'chkData_Acs
        '
        Me.chkData_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkData_Acs.Location = New System.Drawing.Point(16, 8)
        Me.chkData_Acs.Name = "chkData_Acs"
        Me.chkData_Acs.Size = New System.Drawing.Size(544, 20)
        Me.chkData_Acs.TabIndex = 0
        Me.chkData_Acs.Text = "CheckBox1"
        '
        'trbValue
        '
        Me.trbValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trbValue.Location = New System.Drawing.Point(192, 32)
        Me.trbValue.Maximum = 150
        Me.trbValue.Minimum = 1
        Me.trbValue.Name = "trbValue"
        Me.trbValue.Size = New System.Drawing.Size(368, 45)
        Me.trbValue.TabIndex = 2
        Me.trbValue.TickFrequency = 149
        Me.trbValue.Value = 1
        '
        'lblTitleName_Acs
        '
        Me.lblTitleName_Acs.Location = New System.Drawing.Point(40, 34)
        Me.lblTitleName_Acs.Name = "lblTitleName_Acs"
        Me.lblTitleName_Acs.Size = New System.Drawing.Size(148, 64)
        Me.lblTitleName_Acs.TabIndex = 1
        Me.lblTitleName_Acs.Text = "Label1"
        '
        'lblMinValue
        '
        Me.lblMinValue.Location = New System.Drawing.Point(200, 80)
        Me.lblMinValue.Name = "lblMinValue"
        Me.lblMinValue.Size = New System.Drawing.Size(106, 22)
        Me.lblMinValue.TabIndex = 3
        Me.lblMinValue.Text = "Label1"
        '
        'lblMaxValue
        '
        Me.lblMaxValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMaxValue.Location = New System.Drawing.Point(446, 80)
        Me.lblMaxValue.Name = "lblMaxValue"
        Me.lblMaxValue.Size = New System.Drawing.Size(106, 22)
        Me.lblMaxValue.TabIndex = 4
        Me.lblMaxValue.Text = "Label2"
        Me.lblMaxValue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UCtlAdminBinaryDivisionSL
        '
        Me.Controls.Add(Me.lblMaxValue)
        Me.Controls.Add(Me.lblMinValue)
        Me.Controls.Add(Me.trbValue)
        Me.Controls.Add(Me.chkData_Acs)
        Me.Controls.Add(Me.lblDetail)
        Me.Controls.Add(Me.pctInformation)
        Me.Controls.Add(Me.lblTitleName_Acs)
        Me.Name = "UCtlAdminBinaryDivisionSL"
        Me.Size = New System.Drawing.Size(576, 190)
        CType(Me.trbValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
