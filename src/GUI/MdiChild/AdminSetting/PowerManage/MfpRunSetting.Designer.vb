Namespace GUI.MdiChild.AdminSetting.PowerManage
Partial Class MfpRunSetting
    Inherits DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AbstractMfpView

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MfpRunSetting))
        Me.pnlButton = New System.Windows.Forms.Panel
        Me.lblFilter_Acs = New System.Windows.Forms.Label
        Me.clbWeekDayFilter = New System.Windows.Forms.CheckedListBox
        Me.btnOff_Acs = New System.Windows.Forms.Button
        Me.btnOn_Acs = New System.Windows.Forms.Button
        Me.ctmOn = New System.Windows.Forms.MenuItem
        Me.ctmOff = New System.Windows.Forms.MenuItem
        Me.imgSetting = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.EditContextMenu = New System.Windows.Forms.ContextMenu
        Me.lstDay = New System.Windows.Forms.ListView
        Me.pnlTitle = New System.Windows.Forms.Panel
        Me.lblTitle_Acs = New System.Windows.Forms.Label
        Me.pnlMonthSetting = New System.Windows.Forms.Panel
        Me.cmbMonth = New System.Windows.Forms.ComboBox
        Me.lblSep = New System.Windows.Forms.Label
        Me.cmbYear = New System.Windows.Forms.ComboBox
        Me.lblMonthTitle = New System.Windows.Forms.Label
        Me.pnlButton.SuspendLayout()
        Me.pnlTitle.SuspendLayout()
        Me.pnlMonthSetting.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlButton
        '
        Me.pnlButton.Controls.Add(Me.lblFilter_Acs)
        Me.pnlButton.Controls.Add(Me.clbWeekDayFilter)
        Me.pnlButton.Controls.Add(Me.btnOff_Acs)
        Me.pnlButton.Controls.Add(Me.btnOn_Acs)
        Me.pnlButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlButton.Location = New System.Drawing.Point(369, 36)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(160, 393)
        Me.pnlButton.TabIndex = 5
        '
        'lblFilter_Acs
        '
        Me.lblFilter_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFilter_Acs.Location = New System.Drawing.Point(8, 114)
        Me.lblFilter_Acs.Name = "lblFilter_Acs"
        Me.lblFilter_Acs.Size = New System.Drawing.Size(144, 20)
        Me.lblFilter_Acs.TabIndex = 5
        Me.lblFilter_Acs.Text = "表示/非表示(&O):"
        Me.lblFilter_Acs.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'clbWeekDayFilter
        '
        Me.clbWeekDayFilter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbWeekDayFilter.CheckOnClick = True
        Me.clbWeekDayFilter.Location = New System.Drawing.Point(8, 136)
        Me.clbWeekDayFilter.Name = "clbWeekDayFilter"
        Me.clbWeekDayFilter.Size = New System.Drawing.Size(144, 256)
        Me.clbWeekDayFilter.TabIndex = 6
        '
        'btnOff_Acs
        '
        Me.btnOff_Acs.Image = CType(resources.GetObject("btnOff_Acs.Image"), System.Drawing.Image)
        Me.btnOff_Acs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOff_Acs.Location = New System.Drawing.Point(8, 60)
        Me.btnOff_Acs.Name = "btnOff_Acs"
        Me.btnOff_Acs.Size = New System.Drawing.Size(144, 29)
        Me.btnOff_Acs.TabIndex = 1
        Me.btnOff_Acs.Tag = "20665"
        Me.btnOff_Acs.Text = "Off"
        '
        'btnOn_Acs
        '
        Me.btnOn_Acs.Image = CType(resources.GetObject("btnOn_Acs.Image"), System.Drawing.Image)
        Me.btnOn_Acs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOn_Acs.Location = New System.Drawing.Point(8, 28)
        Me.btnOn_Acs.Name = "btnOn_Acs"
        Me.btnOn_Acs.Size = New System.Drawing.Size(144, 29)
        Me.btnOn_Acs.TabIndex = 0
        Me.btnOn_Acs.Tag = "20664"
        Me.btnOn_Acs.Text = "On"
        '
        'ctmOn
        '
        Me.ctmOn.Index = 0
        Me.ctmOn.Text = "On"
        '
        'ctmOff
        '
        Me.ctmOff.Index = 1
        Me.ctmOff.Text = "Off"
        '
        'imgSetting
        '
        Me.imgSetting.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imgSetting.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgSetting.ImageStream = CType(resources.GetObject("imgSetting.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgSetting.TransparentColor = System.Drawing.Color.Transparent
        '
        'EditContextMenu
        '
        Me.EditContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctmOn, Me.ctmOff})
        '
        'lstDay
        '
        Me.lstDay.AllowDrop = True
        Me.lstDay.BackColor = System.Drawing.SystemColors.Window
        Me.lstDay.ContextMenu = Me.EditContextMenu
        Me.lstDay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstDay.Location = New System.Drawing.Point(0, 64)
        Me.lstDay.Name = "lstDay"
        Me.lstDay.Size = New System.Drawing.Size(369, 365)
        Me.lstDay.TabIndex = 4
        '
        'pnlTitle
        '
        Me.pnlTitle.Controls.Add(Me.lblTitle_Acs)
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(529, 36)
        Me.pnlTitle.TabIndex = 3
        '
        'lblTitle_Acs
        '
        Me.lblTitle_Acs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle_Acs.Location = New System.Drawing.Point(4, 8)
        Me.lblTitle_Acs.Name = "lblTitle_Acs"
        Me.lblTitle_Acs.Size = New System.Drawing.Size(520, 24)
        Me.lblTitle_Acs.TabIndex = 0
        Me.lblTitle_Acs.Text = "動作日設定:"
        '
        'pnlMonthSetting
        '
        Me.pnlMonthSetting.Controls.Add(Me.cmbMonth)
        Me.pnlMonthSetting.Controls.Add(Me.lblSep)
        Me.pnlMonthSetting.Controls.Add(Me.cmbYear)
        Me.pnlMonthSetting.Controls.Add(Me.lblMonthTitle)
        Me.pnlMonthSetting.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMonthSetting.Location = New System.Drawing.Point(0, 36)
        Me.pnlMonthSetting.Name = "pnlMonthSetting"
        Me.pnlMonthSetting.Size = New System.Drawing.Size(369, 28)
        Me.pnlMonthSetting.TabIndex = 6
        '
        'cmbMonth
        '
        Me.cmbMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonth.Location = New System.Drawing.Point(224, 4)
        Me.cmbMonth.Name = "cmbMonth"
        Me.cmbMonth.Size = New System.Drawing.Size(60, 20)
        Me.cmbMonth.TabIndex = 3
        '
        'lblSep
        '
        Me.lblSep.Location = New System.Drawing.Point(206, 4)
        Me.lblSep.Name = "lblSep"
        Me.lblSep.Size = New System.Drawing.Size(16, 20)
        Me.lblSep.TabIndex = 2
        Me.lblSep.Text = "/"
        Me.lblSep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbYear
        '
        Me.cmbYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYear.Location = New System.Drawing.Point(116, 4)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(88, 20)
        Me.cmbYear.TabIndex = 1
        '
        'lblMonthTitle
        '
        Me.lblMonthTitle.Location = New System.Drawing.Point(4, 4)
        Me.lblMonthTitle.Name = "lblMonthTitle"
        Me.lblMonthTitle.Size = New System.Drawing.Size(108, 20)
        Me.lblMonthTitle.TabIndex = 0
        Me.lblMonthTitle.Text = "設定年月"
        Me.lblMonthTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MfpRunSetting
        '
        Me.Controls.Add(Me.lstDay)
        Me.Controls.Add(Me.pnlMonthSetting)
        Me.Controls.Add(Me.pnlButton)
        Me.Controls.Add(Me.pnlTitle)
        Me.Name = "MfpRunSetting"
        Me.Size = New System.Drawing.Size(529, 429)
        Me.pnlButton.ResumeLayout(False)
        Me.pnlTitle.ResumeLayout(False)
        Me.pnlMonthSetting.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlButton As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents EditContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents pnlTitle As System.Windows.Forms.Panel
    Friend WithEvents lblFilter_Acs As System.Windows.Forms.Label
    Friend WithEvents clbWeekDayFilter As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnOff_Acs As System.Windows.Forms.Button
    Friend WithEvents btnOn_Acs As System.Windows.Forms.Button
    Friend WithEvents imgSetting As System.Windows.Forms.ImageList
    Friend WithEvents lstDay As System.Windows.Forms.ListView
    Friend WithEvents lblTitle_Acs As System.Windows.Forms.Label
    Friend WithEvents pnlMonthSetting As System.Windows.Forms.Panel
    Friend WithEvents lblMonthTitle As System.Windows.Forms.Label
    Friend WithEvents ctmOn As System.Windows.Forms.MenuItem
    Friend WithEvents ctmOff As System.Windows.Forms.MenuItem
    Friend WithEvents cmbMonth As System.Windows.Forms.ComboBox
    Friend WithEvents cmbYear As System.Windows.Forms.ComboBox
    Friend WithEvents lblSep As System.Windows.Forms.Label

End Class
End Namespace
