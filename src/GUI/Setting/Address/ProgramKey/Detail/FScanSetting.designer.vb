Namespace GUI.Setting.Address.ProgramKey.Detail
Partial Class FScanSetting
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Public WithEvents hlpComSetting As System.Windows.Forms.HelpProvider
    Friend WithEvents ttpComSetting As System.Windows.Forms.ToolTip
    Friend WithEvents pnlBottom_No As System.Windows.Forms.Panel
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblComSetting As System.Windows.Forms.Label
    Friend WithEvents rdoEntryFalse_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoEntryOn_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlSetting As System.Windows.Forms.Panel
    Friend WithEvents lstSetting As System.Windows.Forms.ListView
    Friend WithEvents ctlOriginalImage As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCombo
    Friend WithEvents ctlBrightness As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCombo
    Friend WithEvents ctlZoom As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailZoom
    Friend WithEvents ctlSize As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailSize
    Friend WithEvents ctlErase As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailErase
    Friend WithEvents ctlBookCopy As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailBookCopy
    Friend WithEvents ctlFillImage As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCheck
    Friend WithEvents ctlThick As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCheck
    Friend WithEvents ctlDividedReading As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCheck
    Friend WithEvents ctlNegPosReverse As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCheck
    Friend WithEvents ctlNoImageAreaErase As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCheck
    Friend WithEvents ctlStamp As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCheck
    Friend WithEvents ctlAutoColor As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCheckCombo
    Friend WithEvents ctlPageCopy As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailPageCopy
    Friend WithEvents ctlOrientation As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailOrientation
    Friend WithEvents ctlBindDirection As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailBindDirection
    Friend WithEvents ctlSpecial As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailSpecial
    Friend WithEvents ctlDensity As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCheckCombo
    Friend WithEvents ctlDensity_Scan As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCheckCombo
    Friend WithEvents ctlResolution As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCombo
    Friend WithEvents ctlFileFormat As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailFileFormat
    Friend WithEvents ctlBackDensity As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCombo
    Friend WithEvents ctlDuplexMode As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailDuplex
    Friend WithEvents txtCombiErrorList As System.Windows.Forms.TextBox
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.hlpComSetting = New System.Windows.Forms.HelpProvider()
        Me.ttpComSetting = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlBottom_No = New System.Windows.Forms.Panel()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblComSetting = New System.Windows.Forms.Label()
        Me.rdoEntryFalse_Acs = New System.Windows.Forms.RadioButton()
        Me.rdoEntryOn_Acs = New System.Windows.Forms.RadioButton()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.txtCombiErrorList = New System.Windows.Forms.TextBox()
        Me.pnlSetting = New System.Windows.Forms.Panel()
        Me.ctlDuplexMode = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailDuplex()
        Me.ctlBackDensity = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCombo()
        Me.ctlFileFormat = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailFileFormat()
        Me.ctlDensity = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCheckCombo()
        Me.ctlDensity_Scan = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCheckCombo()
        Me.ctlBindDirection = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailBindDirection()
        Me.ctlOrientation = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailOrientation()
        Me.ctlSpecial = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailSpecial()
        Me.ctlPageCopy = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailPageCopy()
        Me.ctlAutoColor = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCheckCombo()
        Me.ctlStamp = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCheck()
        Me.ctlNoImageAreaErase = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCheck()
        Me.ctlNegPosReverse = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCheck()
        Me.ctlDividedReading = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCheck()
        Me.ctlThick = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCheck()
        Me.ctlFillImage = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCheck()
        Me.ctlBookCopy = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailBookCopy()
        Me.ctlZoom = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailZoom()
        Me.ctlSize = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailSize()
        Me.ctlErase = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailErase()
        Me.ctlBrightness = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCombo()
        Me.ctlOriginalImage = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCombo()
        Me.ctlResolution = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.UCtlDetailCombo()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.lstSetting = New System.Windows.Forms.ListView()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlBottom_No.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlSetting.SuspendLayout()
        Me.SuspendLayout()
        '
        'hlpComSetting
        '
        Me.hlpComSetting.HelpNamespace = ""
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(716, 12)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Tag = "02124"
        Me.btnCancel.Text = "Cancel"
        Me.ttpComSetting.SetToolTip(Me.btnCancel, "40017")
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(600, 12)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(108, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Tag = "02274"
        Me.btnOK.Text = "OK"
        Me.ttpComSetting.SetToolTip(Me.btnOK, "40016")
        '
        'pnlBottom_No
        '
        Me.pnlBottom_No.Controls.Add(Me.lnkHelp)
        Me.pnlBottom_No.Controls.Add(Me.btnCancel)
        Me.pnlBottom_No.Controls.Add(Me.btnOK)
        Me.pnlBottom_No.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom_No.Location = New System.Drawing.Point(0, 886)
        Me.pnlBottom_No.Name = "pnlBottom_No"
        Me.pnlBottom_No.Size = New System.Drawing.Size(832, 44)
        Me.pnlBottom_No.TabIndex = 4
        '
        'lnkHelp
        '
        Me.lnkHelp.BackColor = System.Drawing.Color.Transparent
        Me.lnkHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lnkHelp.Location = New System.Drawing.Point(12, 12)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(64, 16)
        Me.lnkHelp.TabIndex = 2
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Tag = "02611"
        Me.lnkHelp.Text = "Help"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.lblComSetting)
        Me.pnlHeader.Controls.Add(Me.rdoEntryFalse_Acs)
        Me.pnlHeader.Controls.Add(Me.rdoEntryOn_Acs)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(8, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(816, 32)
        Me.pnlHeader.TabIndex = 0
        '
        'lblComSetting
        '
        Me.lblComSetting.Location = New System.Drawing.Point(0, 2)
        Me.lblComSetting.Name = "lblComSetting"
        Me.lblComSetting.Size = New System.Drawing.Size(270, 26)
        Me.lblComSetting.TabIndex = 0
        Me.lblComSetting.Text = "Configuracion de la direccion de buzon de usuario:"
        Me.lblComSetting.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdoEntryFalse_Acs
        '
        Me.rdoEntryFalse_Acs.Location = New System.Drawing.Point(382, 5)
        Me.rdoEntryFalse_Acs.Name = "rdoEntryFalse_Acs"
        Me.rdoEntryFalse_Acs.Size = New System.Drawing.Size(104, 20)
        Me.rdoEntryFalse_Acs.TabIndex = 2
        Me.rdoEntryFalse_Acs.Text = "無効"
        '
        'rdoEntryOn_Acs
        '
        Me.rdoEntryOn_Acs.Checked = True
        Me.rdoEntryOn_Acs.Location = New System.Drawing.Point(274, 5)
        Me.rdoEntryOn_Acs.Name = "rdoEntryOn_Acs"
        Me.rdoEntryOn_Acs.Size = New System.Drawing.Size(104, 20)
        Me.rdoEntryOn_Acs.TabIndex = 1
        Me.rdoEntryOn_Acs.TabStop = True
        Me.rdoEntryOn_Acs.Text = "有効"
        '
        'pnlLeft
        '
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(8, 886)
        Me.pnlLeft.TabIndex = 1
        '
        'pnlRight
        '
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(824, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(8, 886)
        Me.pnlRight.TabIndex = 2
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.Splitter2)
        Me.pnlMain.Controls.Add(Me.txtCombiErrorList)
        Me.pnlMain.Controls.Add(Me.pnlSetting)
        Me.pnlMain.Controls.Add(Me.Splitter1)
        Me.pnlMain.Controls.Add(Me.lstSetting)
        Me.pnlMain.Controls.Add(Me.lblTitle)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(8, 32)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(816, 854)
        Me.pnlMain.TabIndex = 3
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter2.Location = New System.Drawing.Point(0, 814)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(816, 4)
        Me.Splitter2.TabIndex = 5
        Me.Splitter2.TabStop = False
        '
        'txtCombiErrorList
        '
        Me.txtCombiErrorList.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtCombiErrorList.Location = New System.Drawing.Point(0, 818)
        Me.txtCombiErrorList.Multiline = True
        Me.txtCombiErrorList.Name = "txtCombiErrorList"
        Me.txtCombiErrorList.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtCombiErrorList.Size = New System.Drawing.Size(816, 36)
        Me.txtCombiErrorList.TabIndex = 4
        Me.txtCombiErrorList.Text = "TextBox"
        '
        'pnlSetting
        '
        Me.pnlSetting.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSetting.Controls.Add(Me.ctlDuplexMode)
        Me.pnlSetting.Controls.Add(Me.ctlBackDensity)
        Me.pnlSetting.Controls.Add(Me.ctlFileFormat)
        Me.pnlSetting.Controls.Add(Me.ctlDensity)
        Me.pnlSetting.Controls.Add(Me.ctlDensity_Scan)
        Me.pnlSetting.Controls.Add(Me.ctlBindDirection)
        Me.pnlSetting.Controls.Add(Me.ctlOrientation)
        Me.pnlSetting.Controls.Add(Me.ctlSpecial)
        Me.pnlSetting.Controls.Add(Me.ctlPageCopy)
        Me.pnlSetting.Controls.Add(Me.ctlAutoColor)
        Me.pnlSetting.Controls.Add(Me.ctlStamp)
        Me.pnlSetting.Controls.Add(Me.ctlNoImageAreaErase)
        Me.pnlSetting.Controls.Add(Me.ctlNegPosReverse)
        Me.pnlSetting.Controls.Add(Me.ctlDividedReading)
        Me.pnlSetting.Controls.Add(Me.ctlThick)
        Me.pnlSetting.Controls.Add(Me.ctlFillImage)
        Me.pnlSetting.Controls.Add(Me.ctlBookCopy)
        Me.pnlSetting.Controls.Add(Me.ctlZoom)
        Me.pnlSetting.Controls.Add(Me.ctlSize)
        Me.pnlSetting.Controls.Add(Me.ctlErase)
        Me.pnlSetting.Controls.Add(Me.ctlBrightness)
        Me.pnlSetting.Controls.Add(Me.ctlOriginalImage)
        Me.pnlSetting.Controls.Add(Me.ctlResolution)
        Me.pnlSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSetting.Location = New System.Drawing.Point(0, 124)
        Me.pnlSetting.Name = "pnlSetting"
        Me.pnlSetting.Size = New System.Drawing.Size(816, 730)
        Me.pnlSetting.TabIndex = 3
        '
        'ctlDuplexMode
        '
        Me.ctlDuplexMode.Location = New System.Drawing.Point(360, 236)
        Me.ctlDuplexMode.Name = "ctlDuplexMode"
        Me.ctlDuplexMode.Size = New System.Drawing.Size(172, 144)
        Me.ctlDuplexMode.TabIndex = 49
        '
        'ctlBackDensity
        '
        Me.ctlBackDensity.HelpText = "下地調整を選択します。自動に設定すると選択不可になります。"
        Me.ctlBackDensity.Location = New System.Drawing.Point(404, 8)
        Me.ctlBackDensity.Name = "ctlBackDensity"
        Me.ctlBackDensity.Size = New System.Drawing.Size(128, 64)
        Me.ctlBackDensity.TabIndex = 48
        '
        'ctlFileFormat
        '
        Me.ctlFileFormat.Location = New System.Drawing.Point(4, 372)
        Me.ctlFileFormat.Name = "ctlFileFormat"
        Me.ctlFileFormat.Size = New System.Drawing.Size(360, 120)
        Me.ctlFileFormat.TabIndex = 47
        '
        'ctlDensity
        '
        Me.ctlDensity.HelpText = "濃度調整を設定します。"
        Me.ctlDensity.Location = New System.Drawing.Point(272, 8)
        Me.ctlDensity.Name = "ctlDensity"
        Me.ctlDensity.Size = New System.Drawing.Size(128, 64)
        Me.ctlDensity.TabIndex = 44
        '
        'ctlBindDirection
        '
        Me.ctlBindDirection.Location = New System.Drawing.Point(372, 556)
        Me.ctlBindDirection.Name = "ctlBindDirection"
        Me.ctlBindDirection.Size = New System.Drawing.Size(420, 72)
        Me.ctlBindDirection.TabIndex = 41
        '
        'ctlOrientation
        '
        Me.ctlOrientation.Location = New System.Drawing.Point(140, 144)
        Me.ctlOrientation.Name = "ctlOrientation"
        Me.ctlOrientation.Size = New System.Drawing.Size(392, 88)
        Me.ctlOrientation.TabIndex = 40
        '
        'ctlSpecial
        '
        Me.ctlSpecial.CheckText = "CheckBox1"
        Me.ctlSpecial.HelpText = ""
        Me.ctlSpecial.LabelText = "Label1"
        Me.ctlSpecial.Location = New System.Drawing.Point(572, 144)
        Me.ctlSpecial.Name = "ctlSpecial"
        Me.ctlSpecial.Size = New System.Drawing.Size(232, 100)
        Me.ctlSpecial.TabIndex = 50
        '
        'ctlPageCopy
        '
        Me.ctlPageCopy.CheckBoxText = "CheckBox1"
        Me.ctlPageCopy.HelpText = ""
        Me.ctlPageCopy.Location = New System.Drawing.Point(556, 236)
        Me.ctlPageCopy.Name = "ctlPageCopy"
        Me.ctlPageCopy.Size = New System.Drawing.Size(268, 104)
        Me.ctlPageCopy.TabIndex = 36
        '
        'ctlAutoColor
        '
        Me.ctlAutoColor.CheckText = "自動カラー選択"
        Me.ctlAutoColor.HelpText = ""
        Me.ctlAutoColor.LabelText = "カラー"
        Me.ctlAutoColor.Location = New System.Drawing.Point(668, 8)
        Me.ctlAutoColor.Name = "ctlAutoColor"
        Me.ctlAutoColor.Size = New System.Drawing.Size(128, 64)
        Me.ctlAutoColor.TabIndex = 32
        '
        'ctlStamp
        '
        Me.ctlStamp.HelpText = "スタンプを設定します。"
        Me.ctlStamp.Location = New System.Drawing.Point(8, 76)
        Me.ctlStamp.Name = "ctlStamp"
        Me.ctlStamp.Size = New System.Drawing.Size(128, 64)
        Me.ctlStamp.TabIndex = 31
        Me.ctlStamp.TitleText = "スタンプ"
        '
        'ctlNoImageAreaErase
        '
        Me.ctlNoImageAreaErase.HelpText = "原稿外消去を設定します。"
        Me.ctlNoImageAreaErase.Location = New System.Drawing.Point(536, 76)
        Me.ctlNoImageAreaErase.Name = "ctlNoImageAreaErase"
        Me.ctlNoImageAreaErase.Size = New System.Drawing.Size(128, 64)
        Me.ctlNoImageAreaErase.TabIndex = 30
        Me.ctlNoImageAreaErase.TitleText = "原稿外消去"
        '
        'ctlNegPosReverse
        '
        Me.ctlNegPosReverse.HelpText = "ネガポジ反転を設定します。"
        Me.ctlNegPosReverse.Location = New System.Drawing.Point(668, 76)
        Me.ctlNegPosReverse.Name = "ctlNegPosReverse"
        Me.ctlNegPosReverse.Size = New System.Drawing.Size(128, 64)
        Me.ctlNegPosReverse.TabIndex = 29
        Me.ctlNegPosReverse.TitleText = "ネガポジ反転"
        '
        'ctlDividedReading
        '
        Me.ctlDividedReading.HelpText = "連続読みを設定します。"
        Me.ctlDividedReading.Location = New System.Drawing.Point(272, 76)
        Me.ctlDividedReading.Name = "ctlDividedReading"
        Me.ctlDividedReading.Size = New System.Drawing.Size(128, 64)
        Me.ctlDividedReading.TabIndex = 28
        Me.ctlDividedReading.TitleText = "連続読み設定"
        '
        'ctlThick
        '
        Me.ctlThick.HelpText = ""
        Me.ctlThick.Location = New System.Drawing.Point(404, 76)
        Me.ctlThick.Name = "ctlThick"
        Me.ctlThick.Size = New System.Drawing.Size(128, 64)
        Me.ctlThick.TabIndex = 26
        Me.ctlThick.TitleText = "厚紙原稿"
        '
        'ctlFillImage
        '
        Me.ctlFillImage.HelpText = ""
        Me.ctlFillImage.Location = New System.Drawing.Point(140, 76)
        Me.ctlFillImage.Name = "ctlFillImage"
        Me.ctlFillImage.Size = New System.Drawing.Size(128, 64)
        Me.ctlFillImage.TabIndex = 24
        Me.ctlFillImage.TitleText = "全画面像"
        '
        'ctlBookCopy
        '
        Me.ctlBookCopy.CheckBoxText = "ブック連写"
        Me.ctlBookCopy.HelpText = ""
        Me.ctlBookCopy.Location = New System.Drawing.Point(4, 496)
        Me.ctlBookCopy.Name = "ctlBookCopy"
        Me.ctlBookCopy.Size = New System.Drawing.Size(360, 168)
        Me.ctlBookCopy.TabIndex = 21
        '
        'ctlZoom
        '
        Me.ctlZoom.Location = New System.Drawing.Point(456, 144)
        Me.ctlZoom.Name = "ctlZoom"
        Me.ctlZoom.Size = New System.Drawing.Size(352, 132)
        Me.ctlZoom.TabIndex = 23
        '
        'ctlSize
        '
        Me.ctlSize.Location = New System.Drawing.Point(372, 384)
        Me.ctlSize.Name = "ctlSize"
        Me.ctlSize.Size = New System.Drawing.Size(364, 164)
        Me.ctlSize.TabIndex = 19
        '
        'ctlErase
        '
        Me.ctlErase.HelpText = "枠消しを設定します。"
        Me.ctlErase.Location = New System.Drawing.Point(4, 236)
        Me.ctlErase.Name = "ctlErase"
        Me.ctlErase.Size = New System.Drawing.Size(352, 132)
        Me.ctlErase.TabIndex = 13
        '
        'ctlBrightness
        '
        Me.ctlBrightness.HelpText = "明度を設定します。"
        Me.ctlBrightness.Location = New System.Drawing.Point(140, 8)
        Me.ctlBrightness.Name = "ctlBrightness"
        Me.ctlBrightness.Size = New System.Drawing.Size(128, 64)
        Me.ctlBrightness.TabIndex = 1
        Me.ctlBrightness.TitleText = "明度"
        '
        'ctlOriginalImage
        '
        Me.ctlOriginalImage.HelpText = "原稿画質を設定します。"
        Me.ctlOriginalImage.Location = New System.Drawing.Point(536, 8)
        Me.ctlOriginalImage.Name = "ctlOriginalImage"
        Me.ctlOriginalImage.Size = New System.Drawing.Size(128, 64)
        Me.ctlOriginalImage.TabIndex = 14
        Me.ctlOriginalImage.TitleText = "原稿画質指定"
        '
        'ctlResolution
        '
        Me.ctlResolution.HelpText = "解像度を設定します。"
        Me.ctlResolution.Location = New System.Drawing.Point(8, 8)
        Me.ctlResolution.Name = "ctlResolution"
        Me.ctlResolution.Size = New System.Drawing.Size(128, 64)
        Me.ctlResolution.TabIndex = 0
        Me.ctlResolution.TitleText = "解像度"
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 120)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(816, 4)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'lstSetting
        '
        Me.lstSetting.BackColor = System.Drawing.SystemColors.Window
        Me.lstSetting.Dock = System.Windows.Forms.DockStyle.Top
        Me.lstSetting.Location = New System.Drawing.Point(0, 20)
        Me.lstSetting.Name = "lstSetting"
        Me.lstSetting.Size = New System.Drawing.Size(816, 100)
        Me.lstSetting.TabIndex = 1
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(816, 20)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "設定一覧"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FScanSetting
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(832, 930)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlBottom_No)
        Me.hlpComSetting.SetHelpKeyword(Me, "/data/ABU2_paperSetting.html#paper")
        Me.Name = "FScanSetting"
        Me.hlpComSetting.SetShowHelp(Me, True)
        Me.Text = "FSendDetailModeSetting"
        Me.pnlBottom_No.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlSetting.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
