Namespace GUI.MdiChild.AddressSetting
Partial Class MfpAbbrSetting
    Inherits AbstractMfpView

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ctmRemove As System.Windows.Forms.MenuItem
    Friend WithEvents ctmEdit As System.Windows.Forms.MenuItem
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ctmCopy As System.Windows.Forms.MenuItem
    Friend WithEvents ctmPaste As System.Windows.Forms.MenuItem
    Friend WithEvents imgToolBar As System.Windows.Forms.ImageList
    Friend WithEvents pnlButton As System.Windows.Forms.Panel
    Friend WithEvents pnlTitle As System.Windows.Forms.Panel
    Friend WithEvents lblAbbrItemCount As System.Windows.Forms.Label
    Friend WithEvents ctmLine1 As System.Windows.Forms.MenuItem
    Friend WithEvents EditContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents ctmSearch As System.Windows.Forms.MenuItem
    Friend WithEvents ctmLine2 As System.Windows.Forms.MenuItem
    Friend WithEvents imgSendMode As System.Windows.Forms.ImageList
    Friend WithEvents btnFind_AcsD As System.Windows.Forms.Button
    Friend WithEvents btnPaste_Acs As System.Windows.Forms.Button
    Friend WithEvents btnCopy_Acs As System.Windows.Forms.Button
    Friend WithEvents btnDelete_Acs As System.Windows.Forms.Button
    Friend WithEvents btnEdit_AcsD As System.Windows.Forms.Button
    Friend WithEvents lstAbbr As System.Windows.Forms.ListView
    Friend WithEvents pnlList As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ctmRemove = New System.Windows.Forms.MenuItem
        Me.EditContextMenu = New System.Windows.Forms.ContextMenu
        Me.ctmEdit = New System.Windows.Forms.MenuItem
        Me.ctmLine1 = New System.Windows.Forms.MenuItem
        Me.ctmCopy = New System.Windows.Forms.MenuItem
        Me.ctmPaste = New System.Windows.Forms.MenuItem
        Me.ctmLine2 = New System.Windows.Forms.MenuItem
        Me.ctmSearch = New System.Windows.Forms.MenuItem
        Me.imgToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlButton = New System.Windows.Forms.Panel
        Me.btnFind_AcsD = New System.Windows.Forms.Button
        Me.btnPaste_Acs = New System.Windows.Forms.Button
        Me.btnCopy_Acs = New System.Windows.Forms.Button
        Me.btnDelete_Acs = New System.Windows.Forms.Button
        Me.btnEdit_AcsD = New System.Windows.Forms.Button
        Me.pnlTitle = New System.Windows.Forms.Panel
        Me.pnlList = New System.Windows.Forms.Panel
        Me.lstAbbr = New System.Windows.Forms.ListView
        Me.lblAbbrItemCount = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.imgSendMode = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlButton.SuspendLayout()
        Me.pnlTitle.SuspendLayout()
        Me.pnlList.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctmRemove
        '
        Me.ctmRemove.Index = 2
        Me.ctmRemove.Text = "削除"
        '
        'EditContextMenu
        '
        Me.EditContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctmEdit, Me.ctmLine1, Me.ctmRemove, Me.ctmCopy, Me.ctmPaste, Me.ctmLine2, Me.ctmSearch})
        '
        'ctmEdit
        '
        Me.ctmEdit.Index = 0
        Me.ctmEdit.Text = "編集"
        '
        'ctmLine1
        '
        Me.ctmLine1.Index = 1
        Me.ctmLine1.Text = "-"
        '
        'ctmCopy
        '
        Me.ctmCopy.Index = 3
        Me.ctmCopy.Text = "コピー"
        '
        'ctmPaste
        '
        Me.ctmPaste.Index = 4
        Me.ctmPaste.Text = "貼り付け"
        '
        'ctmLine2
        '
        Me.ctmLine2.Index = 5
        Me.ctmLine2.Text = "-"
        '
        'ctmSearch
        '
        Me.ctmSearch.Index = 6
        Me.ctmSearch.Text = "検索"
        '
        'imgToolBar
        '
        Me.imgToolBar.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imgToolBar.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgToolBar.TransparentColor = System.Drawing.Color.Transparent
        '
        'pnlButton
        '
        Me.pnlButton.Controls.Add(Me.btnFind_AcsD)
        Me.pnlButton.Controls.Add(Me.btnPaste_Acs)
        Me.pnlButton.Controls.Add(Me.btnCopy_Acs)
        Me.pnlButton.Controls.Add(Me.btnDelete_Acs)
        Me.pnlButton.Controls.Add(Me.btnEdit_AcsD)
        Me.pnlButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlButton.Location = New System.Drawing.Point(369, 0)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(160, 429)
        Me.pnlButton.TabIndex = 2
        '
        'btnFind_AcsD
        '
        Me.btnFind_AcsD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFind_AcsD.Location = New System.Drawing.Point(8, 164)
        Me.btnFind_AcsD.Name = "btnFind_AcsD"
        Me.btnFind_AcsD.Size = New System.Drawing.Size(144, 29)
        Me.btnFind_AcsD.TabIndex = 4
        Me.btnFind_AcsD.Tag = "40503"
        Me.btnFind_AcsD.Text = "検索(&S)..."
        '
        'btnPaste_Acs
        '
        Me.btnPaste_Acs.Enabled = False
        Me.btnPaste_Acs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPaste_Acs.Location = New System.Drawing.Point(8, 132)
        Me.btnPaste_Acs.Name = "btnPaste_Acs"
        Me.btnPaste_Acs.Size = New System.Drawing.Size(144, 29)
        Me.btnPaste_Acs.TabIndex = 3
        Me.btnPaste_Acs.Tag = "20670"
        Me.btnPaste_Acs.Text = "貼り付け(&P)"
        '
        'btnCopy_Acs
        '
        Me.btnCopy_Acs.Enabled = False
        Me.btnCopy_Acs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCopy_Acs.Location = New System.Drawing.Point(8, 100)
        Me.btnCopy_Acs.Name = "btnCopy_Acs"
        Me.btnCopy_Acs.Size = New System.Drawing.Size(144, 29)
        Me.btnCopy_Acs.TabIndex = 2
        Me.btnCopy_Acs.Tag = "20669"
        Me.btnCopy_Acs.Text = "コピー(&C)"
        '
        'btnDelete_Acs
        '
        Me.btnDelete_Acs.Enabled = False
        Me.btnDelete_Acs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete_Acs.Location = New System.Drawing.Point(8, 68)
        Me.btnDelete_Acs.Name = "btnDelete_Acs"
        Me.btnDelete_Acs.Size = New System.Drawing.Size(144, 29)
        Me.btnDelete_Acs.TabIndex = 1
        Me.btnDelete_Acs.Tag = "20665"
        Me.btnDelete_Acs.Text = "削除(&R)..."
        '
        'btnEdit_AcsD
        '
        Me.btnEdit_AcsD.Enabled = False
        Me.btnEdit_AcsD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEdit_AcsD.Location = New System.Drawing.Point(8, 36)
        Me.btnEdit_AcsD.Name = "btnEdit_AcsD"
        Me.btnEdit_AcsD.Size = New System.Drawing.Size(144, 29)
        Me.btnEdit_AcsD.TabIndex = 0
        Me.btnEdit_AcsD.Tag = "20664"
        Me.btnEdit_AcsD.Text = "編集(&E)..."
        '
        'pnlTitle
        '
        Me.pnlTitle.Controls.Add(Me.pnlList)
        Me.pnlTitle.Controls.Add(Me.lblAbbrItemCount)
        Me.pnlTitle.Controls.Add(Me.Label3)
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(529, 429)
        Me.pnlTitle.TabIndex = 0
        '
        'pnlList
        '
        Me.pnlList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlList.Controls.Add(Me.lstAbbr)
        Me.pnlList.Location = New System.Drawing.Point(0, 36)
        Me.pnlList.Name = "pnlList"
        Me.pnlList.Size = New System.Drawing.Size(368, 392)
        Me.pnlList.TabIndex = 1
        '
        'lstAbbr
        '
        Me.lstAbbr.ContextMenu = Me.EditContextMenu
        Me.lstAbbr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstAbbr.Location = New System.Drawing.Point(0, 0)
        Me.lstAbbr.Name = "lstAbbr"
        Me.lstAbbr.Size = New System.Drawing.Size(368, 392)
        Me.lstAbbr.TabIndex = 0
        '
        'lblAbbrItemCount
        '
        Me.lblAbbrItemCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAbbrItemCount.Location = New System.Drawing.Point(216, 8)
        Me.lblAbbrItemCount.Name = "lblAbbrItemCount"
        Me.lblAbbrItemCount.Size = New System.Drawing.Size(152, 24)
        Me.lblAbbrItemCount.TabIndex = 2
        Me.lblAbbrItemCount.Tag = "20683"
        Me.lblAbbrItemCount.Text = "件"
        Me.lblAbbrItemCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(4, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(212, 24)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "短縮ダイヤル(&D):"
        '
        'imgSendMode
        '
        Me.imgSendMode.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imgSendMode.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgSendMode.TransparentColor = System.Drawing.Color.Transparent
        '
        'MfpAbbrSetting
        '
        Me.Controls.Add(Me.pnlButton)
        Me.Controls.Add(Me.pnlTitle)
        Me.Name = "MfpAbbrSetting"
        Me.Size = New System.Drawing.Size(529, 429)
        Me.pnlButton.ResumeLayout(False)
        Me.pnlTitle.ResumeLayout(False)
        Me.pnlList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
