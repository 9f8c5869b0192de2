Namespace GUI.Setting.Address.UserControl
Partial Class UCtlDetailSelect
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents pctInformation As System.Windows.Forms.PictureBox
    Friend WithEvents lblDetail As System.Windows.Forms.TextBox
    Friend WithEvents btnUnSelect_Acs As System.Windows.Forms.Button
    Friend WithEvents btnSelect_Acs As System.Windows.Forms.Button
    Friend WithEvents lstView As System.Windows.Forms.ListView
    Friend WithEvents lblTitle_Acs As System.Windows.Forms.Label
    Friend WithEvents mnuContext As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuSelect As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnSelect As System.Windows.Forms.MenuItem

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UCtlDetailSelect))
        Me.btnUnSelect_Acs = New System.Windows.Forms.Button
        Me.pctInformation = New System.Windows.Forms.PictureBox
        Me.lblDetail = New System.Windows.Forms.TextBox
        Me.lstView = New System.Windows.Forms.ListView
        Me.lblTitle_Acs = New System.Windows.Forms.Label
        Me.btnSelect_Acs = New System.Windows.Forms.Button
        Me.mnuContext = New System.Windows.Forms.ContextMenu
        Me.mnuSelect = New System.Windows.Forms.MenuItem
        Me.mnuUnSelect = New System.Windows.Forms.MenuItem
        Me.SuspendLayout()
        '
        'btnUnSelect_Acs
        '
        Me.btnUnSelect_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUnSelect_Acs.Image = CType(resources.GetObject("btnUnSelect_Acs.Image"), System.Drawing.Image)
        Me.btnUnSelect_Acs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUnSelect_Acs.Location = New System.Drawing.Point(416, 40)
        Me.btnUnSelect_Acs.Name = "btnUnSelect_Acs"
        Me.btnUnSelect_Acs.Size = New System.Drawing.Size(144, 23)
        Me.btnUnSelect_Acs.TabIndex = 3
        Me.btnUnSelect_Acs.Text = "解除"
        '
        'pctInformation
        '
        Me.pctInformation.Image = CType(resources.GetObject("pctInformation.Image"), System.Drawing.Image)
        Me.pctInformation.Location = New System.Drawing.Point(360, 76)
        Me.pctInformation.Name = "pctInformation"
        Me.pctInformation.Size = New System.Drawing.Size(16, 16)
        Me.pctInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctInformation.TabIndex = 72
        Me.pctInformation.TabStop = False
        '
        'lblDetail
        '
        Me.lblDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDetail.BackColor = System.Drawing.SystemColors.Control
        Me.lblDetail.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblDetail.Location = New System.Drawing.Point(384, 76)
        Me.lblDetail.Multiline = True
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.ReadOnly = True
        Me.lblDetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblDetail.Size = New System.Drawing.Size(176, 108)
        Me.lblDetail.TabIndex = 4
        Me.lblDetail.Text = ""
        '
        'lstView
        '
        Me.lstView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstView.Location = New System.Drawing.Point(4, 28)
        Me.lstView.Name = "lstView"
        Me.lstView.Size = New System.Drawing.Size(348, 156)
        Me.lstView.TabIndex = 1
        '
        'lblTitle_Acs
        '
        Me.lblTitle_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle_Acs.Location = New System.Drawing.Point(4, 8)
        Me.lblTitle_Acs.Name = "lblTitle_Acs"
        Me.lblTitle_Acs.Size = New System.Drawing.Size(348, 16)
        Me.lblTitle_Acs.TabIndex = 0
        Me.lblTitle_Acs.Text = "短縮宛先一覧"
        '
        'btnSelect_Acs
        '
        Me.btnSelect_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelect_Acs.Image = CType(resources.GetObject("btnSelect_Acs.Image"), System.Drawing.Image)
        Me.btnSelect_Acs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSelect_Acs.Location = New System.Drawing.Point(416, 8)
        Me.btnSelect_Acs.Name = "btnSelect_Acs"
        Me.btnSelect_Acs.Size = New System.Drawing.Size(144, 23)
        Me.btnSelect_Acs.TabIndex = 2
        Me.btnSelect_Acs.Text = "選択"
        '
        'mnuContext
        '
        Me.mnuContext.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSelect, Me.mnuUnSelect})
        '
        'mnuSelect
        '
        Me.mnuSelect.Index = 0
        Me.mnuSelect.Text = "選択"
        '
        'mnuUnSelect
        '
        Me.mnuUnSelect.Index = 1
        Me.mnuUnSelect.Text = "解除"
        '
        'UCtlDetailSelect
        '
        Me.Controls.Add(Me.btnSelect_Acs)
        Me.Controls.Add(Me.lblTitle_Acs)
        Me.Controls.Add(Me.lstView)
        Me.Controls.Add(Me.lblDetail)
        Me.Controls.Add(Me.pctInformation)
        Me.Controls.Add(Me.btnUnSelect_Acs)
        Me.Name = "UCtlDetailSelect"
        Me.Size = New System.Drawing.Size(576, 190)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
