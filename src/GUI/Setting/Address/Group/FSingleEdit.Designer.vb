Namespace GUI.Setting.Address.Group
Partial Class FSingleEdit
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlButtons_No As System.Windows.Forms.Panel
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Protected WithEvents btnCancel As System.Windows.Forms.Button
    Protected WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents txtGroupAbbrNo As System.Windows.Forms.Label
    Friend WithEvents rdoFax_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoScan_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents lblNecessary As System.Windows.Forms.Label
    Friend WithEvents lblSendType As System.Windows.Forms.Label
    Friend WithEvents pnlButton As System.Windows.Forms.Panel
    Friend WithEvents btnUnselect_Acs As System.Windows.Forms.Button
    Friend WithEvents btnSelect_Acs As System.Windows.Forms.Button
    Friend WithEvents lblGroupAbbrNo As System.Windows.Forms.Label
    Friend WithEvents imgSendMode As System.Windows.Forms.ImageList
    Friend WithEvents btnSearch_AcsD As System.Windows.Forms.Button
    Friend WithEvents mnuContext As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLine As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSelect As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnSelect As System.Windows.Forms.MenuItem
    Friend WithEvents txtName As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText
    Friend WithEvents lblName_Acs As System.Windows.Forms.Label
    Friend WithEvents lstAbbr As System.Windows.Forms.ListView
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblItemDisplay As System.Windows.Forms.Label

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FSingleEdit))
        Me.pnlButtons_No = New System.Windows.Forms.Panel
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.txtName = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText
        Me.txtGroupAbbrNo = New System.Windows.Forms.Label
        Me.rdoFax_Acs = New System.Windows.Forms.RadioButton
        Me.rdoScan_Acs = New System.Windows.Forms.RadioButton
        Me.lblGroupAbbrNo = New System.Windows.Forms.Label
        Me.lblName_Acs = New System.Windows.Forms.Label
        Me.lblNecessary = New System.Windows.Forms.Label
        Me.lblSendType = New System.Windows.Forms.Label
        Me.pnlButton = New System.Windows.Forms.Panel
        Me.lblData = New System.Windows.Forms.Label
        Me.lblItemDisplay = New System.Windows.Forms.Label
        Me.lstAbbr = New System.Windows.Forms.ListView
        Me.btnSearch_AcsD = New System.Windows.Forms.Button
        Me.btnUnselect_Acs = New System.Windows.Forms.Button
        Me.btnSelect_Acs = New System.Windows.Forms.Button
        Me.imgSendMode = New System.Windows.Forms.ImageList(Me.components)
        Me.mnuContext = New System.Windows.Forms.ContextMenu
        Me.mnuSelect = New System.Windows.Forms.MenuItem
        Me.mnuUnSelect = New System.Windows.Forms.MenuItem
        Me.mnuLine = New System.Windows.Forms.MenuItem
        Me.mnuSearch = New System.Windows.Forms.MenuItem
        Me.pnlButtons_No.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.pnlButton.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlButtons_No
        '
        Me.pnlButtons_No.Controls.Add(Me.lnkHelp)
        Me.pnlButtons_No.Controls.Add(Me.btnCancel)
        Me.pnlButtons_No.Controls.Add(Me.btnOK)
        Me.pnlButtons_No.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons_No.Location = New System.Drawing.Point(0, 362)
        Me.pnlButtons_No.Name = "pnlButtons_No"
        Me.pnlButtons_No.Size = New System.Drawing.Size(592, 44)
        Me.pnlButtons_No.TabIndex = 2
        '
        'lnkHelp
        '
        Me.lnkHelp.BackColor = System.Drawing.Color.Transparent
        Me.lnkHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lnkHelp.Location = New System.Drawing.Point(8, 15)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(100, 16)
        Me.lnkHelp.TabIndex = 2
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Tag = "02611"
        Me.lnkHelp.Text = "Help"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(476, 11)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Tag = "02394"
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(360, 11)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(108, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Tag = "02274"
        Me.btnOK.Text = "OK"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ""
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.txtName)
        Me.pnlHeader.Controls.Add(Me.txtGroupAbbrNo)
        Me.pnlHeader.Controls.Add(Me.rdoFax_Acs)
        Me.pnlHeader.Controls.Add(Me.rdoScan_Acs)
        Me.pnlHeader.Controls.Add(Me.lblGroupAbbrNo)
        Me.pnlHeader.Controls.Add(Me.lblName_Acs)
        Me.pnlHeader.Controls.Add(Me.lblNecessary)
        Me.pnlHeader.Controls.Add(Me.lblSendType)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(592, 83)
        Me.pnlHeader.TabIndex = 0
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(176, 31)
        Me.txtName.MaxLength = 32767
        Me.txtName.Name = "txtName"
        Me.txtName.PasswordChar = ChrW(0)
        Me.txtName.Size = New System.Drawing.Size(412, 20)
        Me.txtName.SupplementText = "Label1"
        Me.txtName.TabIndex = 4
        '
        'txtGroupAbbrNo
        '
        Me.txtGroupAbbrNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtGroupAbbrNo.Location = New System.Drawing.Point(176, 6)
        Me.txtGroupAbbrNo.Name = "txtGroupAbbrNo"
        Me.txtGroupAbbrNo.Size = New System.Drawing.Size(88, 20)
        Me.txtGroupAbbrNo.TabIndex = 1
        Me.txtGroupAbbrNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdoFax_Acs
        '
        Me.rdoFax_Acs.Location = New System.Drawing.Point(268, 60)
        Me.rdoFax_Acs.Name = "rdoFax_Acs"
        Me.rdoFax_Acs.Size = New System.Drawing.Size(88, 20)
        Me.rdoFax_Acs.TabIndex = 7
        Me.rdoFax_Acs.Tag = "02307"
        Me.rdoFax_Acs.Text = "Fax"
        '
        'rdoScan_Acs
        '
        Me.rdoScan_Acs.Checked = True
        Me.rdoScan_Acs.Location = New System.Drawing.Point(176, 60)
        Me.rdoScan_Acs.Name = "rdoScan_Acs"
        Me.rdoScan_Acs.Size = New System.Drawing.Size(88, 20)
        Me.rdoScan_Acs.TabIndex = 6
        Me.rdoScan_Acs.TabStop = True
        Me.rdoScan_Acs.Tag = "02310"
        Me.rdoScan_Acs.Text = "Scan"
        '
        'lblGroupAbbrNo
        '
        Me.lblGroupAbbrNo.Location = New System.Drawing.Point(8, 6)
        Me.lblGroupAbbrNo.Name = "lblGroupAbbrNo"
        Me.lblGroupAbbrNo.Size = New System.Drawing.Size(164, 21)
        Me.lblGroupAbbrNo.TabIndex = 0
        Me.lblGroupAbbrNo.Tag = "02929"
        Me.lblGroupAbbrNo.Text = "Group No"
        Me.lblGroupAbbrNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblName_Acs
        '
        Me.lblName_Acs.Location = New System.Drawing.Point(8, 31)
        Me.lblName_Acs.Name = "lblName_Acs"
        Me.lblName_Acs.Size = New System.Drawing.Size(164, 25)
        Me.lblName_Acs.TabIndex = 3
        Me.lblName_Acs.Tag = "02933"
        Me.lblName_Acs.Text = "Cambiar el nombre del buzonwwwwwwwggg"
        Me.lblName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNecessary
        '
        Me.lblNecessary.Location = New System.Drawing.Point(300, 6)
        Me.lblNecessary.Name = "lblNecessary"
        Me.lblNecessary.Size = New System.Drawing.Size(284, 20)
        Me.lblNecessary.TabIndex = 2
        Me.lblNecessary.Tag = "40689"
        Me.lblNecessary.Text = "AboutNecessary"
        Me.lblNecessary.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSendType
        '
        Me.lblSendType.Location = New System.Drawing.Point(8, 60)
        Me.lblSendType.Name = "lblSendType"
        Me.lblSendType.Size = New System.Drawing.Size(164, 20)
        Me.lblSendType.TabIndex = 5
        Me.lblSendType.Tag = "20326"
        Me.lblSendType.Text = "Label2"
        Me.lblSendType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlButton
        '
        Me.pnlButton.Controls.Add(Me.lblData)
        Me.pnlButton.Controls.Add(Me.lblItemDisplay)
        Me.pnlButton.Controls.Add(Me.lstAbbr)
        Me.pnlButton.Controls.Add(Me.btnSearch_AcsD)
        Me.pnlButton.Controls.Add(Me.btnUnselect_Acs)
        Me.pnlButton.Controls.Add(Me.btnSelect_Acs)
        Me.pnlButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlButton.Location = New System.Drawing.Point(0, 83)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(592, 279)
        Me.pnlButton.TabIndex = 1
        '
        'lblData
        '
        Me.lblData.Location = New System.Drawing.Point(8, 4)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(288, 20)
        Me.lblData.TabIndex = 0
        Me.lblData.Tag = "29314"
        Me.lblData.Text = "取込みデータ一覧"
        Me.lblData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblItemDisplay
        '
        Me.lblItemDisplay.Location = New System.Drawing.Point(304, 4)
        Me.lblItemDisplay.Name = "lblItemDisplay"
        Me.lblItemDisplay.Size = New System.Drawing.Size(128, 20)
        Me.lblItemDisplay.TabIndex = 2
        Me.lblItemDisplay.Tag = "02771"
        Me.lblItemDisplay.Text = "xxxx / xxxx Items"
        Me.lblItemDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lstAbbr
        '
        Me.lstAbbr.Location = New System.Drawing.Point(4, 24)
        Me.lstAbbr.Name = "lstAbbr"
        Me.lstAbbr.Size = New System.Drawing.Size(428, 256)
        Me.lstAbbr.TabIndex = 1
        '
        'btnSearch_AcsD
        '
        Me.btnSearch_AcsD.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch_AcsD.Image = CType(resources.GetObject("btnSearch_AcsD.Image"), System.Drawing.Image)
        Me.btnSearch_AcsD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSearch_AcsD.Location = New System.Drawing.Point(440, 100)
        Me.btnSearch_AcsD.Name = "btnSearch_AcsD"
        Me.btnSearch_AcsD.Size = New System.Drawing.Size(144, 29)
        Me.btnSearch_AcsD.TabIndex = 5
        Me.btnSearch_AcsD.Text = "検索"
        '
        'btnUnselect_Acs
        '
        Me.btnUnselect_Acs.Image = CType(resources.GetObject("btnUnselect_Acs.Image"), System.Drawing.Image)
        Me.btnUnselect_Acs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUnselect_Acs.Location = New System.Drawing.Point(440, 64)
        Me.btnUnselect_Acs.Name = "btnUnselect_Acs"
        Me.btnUnselect_Acs.Size = New System.Drawing.Size(144, 29)
        Me.btnUnselect_Acs.TabIndex = 4
        Me.btnUnselect_Acs.Tag = "02721"
        Me.btnUnselect_Acs.Text = "解除(&U)"
        '
        'btnSelect_Acs
        '
        Me.btnSelect_Acs.Image = CType(resources.GetObject("btnSelect_Acs.Image"), System.Drawing.Image)
        Me.btnSelect_Acs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSelect_Acs.Location = New System.Drawing.Point(440, 28)
        Me.btnSelect_Acs.Name = "btnSelect_Acs"
        Me.btnSelect_Acs.Size = New System.Drawing.Size(144, 29)
        Me.btnSelect_Acs.TabIndex = 3
        Me.btnSelect_Acs.Tag = "76187"
        Me.btnSelect_Acs.Text = "選択(&S)"
        '
        'imgSendMode
        '
        Me.imgSendMode.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imgSendMode.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgSendMode.ImageStream = CType(resources.GetObject("imgSendMode.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgSendMode.TransparentColor = System.Drawing.Color.Transparent
        '
        'mnuContext
        '
        Me.mnuContext.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSelect, Me.mnuUnSelect, Me.mnuLine, Me.mnuSearch})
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
        'mnuLine
        '
        Me.mnuLine.Index = 2
        Me.mnuLine.Text = "-"
        '
        'mnuSearch
        '
        Me.mnuSearch.Index = 3
        Me.mnuSearch.Text = "検索"
        '
        'FSingleEdit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(592, 406)
        Me.Controls.Add(Me.pnlButton)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlButtons_No)
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/ABU2_addressGEdit.html#DetailgroupEdit")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Name = "FSingleEdit"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "FSingleEdit"
        Me.pnlButtons_No.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlButton.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
