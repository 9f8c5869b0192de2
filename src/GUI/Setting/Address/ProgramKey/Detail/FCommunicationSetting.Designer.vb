Namespace GUI.Setting.Address.ProgramKey.Detail

 Partial Class FCommunicationSetting
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblComSetting As System.Windows.Forms.Label
    Friend WithEvents rdoEntryFalse_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoEntryOn_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lstSetting As System.Windows.Forms.ListView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlSetting As System.Windows.Forms.Panel
    Public WithEvents hlpScanSetting As System.Windows.Forms.HelpProvider
    Friend WithEvents ttpScanSetting As System.Windows.Forms.ToolTip
    Friend WithEvents ctlEmailTitle As UserControl.UCtlDetailSelect
    Friend WithEvents ctlEmailContent As UserControl.UCtlDetailSelect
    Friend WithEvents ctlQuickSend As UserControl.UCtlDetailCheck
    Friend WithEvents ctlFCode As UserControl.UCtlDetailFCode
    Friend WithEvents ctlTime As UserControl.UCtlDetailTimeSetting
    Friend WithEvents ctlEmail As UserControl.UCtlDetailCheckText
    Friend WithEvents ctlPollingSend As UserControl.UCtlDetailCheck
    Friend WithEvents lblNecessary As System.Windows.Forms.Label
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents ctlFileName As UserControl.UCtlDetailText
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents txtCombiErrorList As System.Windows.Forms.TextBox
    Friend WithEvents ctlPasswordSend As UserControl.UCtlDetailCheckText

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.hlpScanSetting = New System.Windows.Forms.HelpProvider
        Me.ttpScanSetting = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.lblNecessary = New System.Windows.Forms.Label
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.pnlRight = New System.Windows.Forms.Panel
        Me.pnlLeft = New System.Windows.Forms.Panel
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.lblComSetting = New System.Windows.Forms.Label
        Me.rdoEntryFalse_Acs = New System.Windows.Forms.RadioButton
        Me.rdoEntryOn_Acs = New System.Windows.Forms.RadioButton
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.txtCombiErrorList = New System.Windows.Forms.TextBox
        Me.pnlSetting = New System.Windows.Forms.Panel
        Me.ctlPasswordSend = New UserControl.UCtlDetailCheckText
        Me.ctlFileName = New UserControl.UCtlDetailText
        Me.ctlPollingSend = New UserControl.UCtlDetailCheck
        Me.ctlEmail = New UserControl.UCtlDetailCheckText
        Me.ctlTime = New UserControl.UCtlDetailTimeSetting
        Me.ctlFCode = New UserControl.UCtlDetailFCode
        Me.ctlQuickSend = New UserControl.UCtlDetailCheck
        Me.ctlEmailContent = New UserControl.UCtlDetailSelect
        Me.ctlEmailTitle = New UserControl.UCtlDetailSelect
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.lstSetting = New System.Windows.Forms.ListView
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlBottom.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlSetting.SuspendLayout()
        Me.SuspendLayout()
        '
        'hlpScanSetting
        '
        Me.hlpScanSetting.HelpNamespace = ""
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(544, 12)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Tag = "02124"
        Me.btnCancel.Text = "Cancel"
        Me.ttpScanSetting.SetToolTip(Me.btnCancel, "40017")
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(428, 12)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(108, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Tag = "02274"
        Me.btnOK.Text = "OK"
        Me.ttpScanSetting.SetToolTip(Me.btnOK, "40016")
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.lblNecessary)
        Me.pnlBottom.Controls.Add(Me.lnkHelp)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 638)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(660, 44)
        Me.pnlBottom.TabIndex = 3
        '
        'lblNecessary
        '
        Me.lblNecessary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNecessary.Location = New System.Drawing.Point(168, 16)
        Me.lblNecessary.Name = "lblNecessary"
        Me.lblNecessary.Size = New System.Drawing.Size(250, 26)
        Me.lblNecessary.TabIndex = 3
        Me.lblNecessary.Text = "imissioane indisnensabile"
        Me.lblNecessary.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lnkHelp
        '
        Me.lnkHelp.BackColor = System.Drawing.Color.Transparent
        Me.lnkHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lnkHelp.Location = New System.Drawing.Point(12, 16)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(152, 16)
        Me.lnkHelp.TabIndex = 2
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Tag = "02611"
        Me.lnkHelp.Text = "Help"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlRight
        '
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(652, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(8, 638)
        Me.pnlRight.TabIndex = 2
        '
        'pnlLeft
        '
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(8, 638)
        Me.pnlLeft.TabIndex = 1
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.lblComSetting)
        Me.pnlHeader.Controls.Add(Me.rdoEntryFalse_Acs)
        Me.pnlHeader.Controls.Add(Me.rdoEntryOn_Acs)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(8, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(644, 32)
        Me.pnlHeader.TabIndex = 0
        '
        'lblComSetting
        '
        Me.lblComSetting.Location = New System.Drawing.Point(2, 4)
        Me.lblComSetting.Name = "lblComSetting"
        Me.lblComSetting.Size = New System.Drawing.Size(190, 24)
        Me.lblComSetting.TabIndex = 0
        Me.lblComSetting.Text = "Configuracion de la comunicacion:"
        Me.lblComSetting.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdoEntryFalse_Acs
        '
        Me.rdoEntryFalse_Acs.Location = New System.Drawing.Point(309, 8)
        Me.rdoEntryFalse_Acs.Name = "rdoEntryFalse_Acs"
        Me.rdoEntryFalse_Acs.Size = New System.Drawing.Size(112, 20)
        Me.rdoEntryFalse_Acs.TabIndex = 2
        Me.rdoEntryFalse_Acs.Text = "無効"
        '
        'rdoEntryOn_Acs
        '
        Me.rdoEntryOn_Acs.Checked = True
        Me.rdoEntryOn_Acs.Location = New System.Drawing.Point(193, 8)
        Me.rdoEntryOn_Acs.Name = "rdoEntryOn_Acs"
        Me.rdoEntryOn_Acs.Size = New System.Drawing.Size(112, 20)
        Me.rdoEntryOn_Acs.TabIndex = 1
        Me.rdoEntryOn_Acs.TabStop = True
        Me.rdoEntryOn_Acs.Text = "有効"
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
        Me.pnlMain.Size = New System.Drawing.Size(644, 606)
        Me.pnlMain.TabIndex = 2
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter2.Location = New System.Drawing.Point(0, 566)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(644, 4)
        Me.Splitter2.TabIndex = 7
        Me.Splitter2.TabStop = False
        '
        'txtCombiErrorList
        '
        Me.txtCombiErrorList.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtCombiErrorList.Location = New System.Drawing.Point(0, 570)
        Me.txtCombiErrorList.Multiline = True
        Me.txtCombiErrorList.Name = "txtCombiErrorList"
        Me.txtCombiErrorList.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtCombiErrorList.Size = New System.Drawing.Size(644, 36)
        Me.txtCombiErrorList.TabIndex = 6
        Me.txtCombiErrorList.Text = "TextBox"
        '
        'pnlSetting
        '
        Me.pnlSetting.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSetting.Controls.Add(Me.ctlPasswordSend)
        Me.pnlSetting.Controls.Add(Me.ctlFileName)
        Me.pnlSetting.Controls.Add(Me.ctlPollingSend)
        Me.pnlSetting.Controls.Add(Me.ctlEmail)
        Me.pnlSetting.Controls.Add(Me.ctlTime)
        Me.pnlSetting.Controls.Add(Me.ctlFCode)
        Me.pnlSetting.Controls.Add(Me.ctlQuickSend)
        Me.pnlSetting.Controls.Add(Me.ctlEmailContent)
        Me.pnlSetting.Controls.Add(Me.ctlEmailTitle)
        Me.pnlSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSetting.Location = New System.Drawing.Point(0, 140)
        Me.pnlSetting.Name = "pnlSetting"
        Me.pnlSetting.Size = New System.Drawing.Size(644, 466)
        Me.pnlSetting.TabIndex = 3
        '
        'ctlPasswordSend
        '
        Me.ctlPasswordSend.CheckText = "CheckBox1"
        Me.ctlPasswordSend.HelpText = ""
        Me.ctlPasswordSend.LabelText = "Label1"
        Me.ctlPasswordSend.Location = New System.Drawing.Point(472, 132)
        Me.ctlPasswordSend.Name = "ctlPasswordSend"
        Me.ctlPasswordSend.Size = New System.Drawing.Size(308, 76)
        Me.ctlPasswordSend.TabIndex = 13
        '
        'ctlFileName
        '
        Me.ctlFileName.HelpText = ""
        Me.ctlFileName.Location = New System.Drawing.Point(480, 208)
        Me.ctlFileName.Name = "ctlFileName"
        Me.ctlFileName.Size = New System.Drawing.Size(308, 92)
        Me.ctlFileName.TabIndex = 12
        Me.ctlFileName.TitleText = "ファイル名"
        '
        'ctlPollingSend
        '
        Me.ctlPollingSend.HelpText = ""
        Me.ctlPollingSend.Location = New System.Drawing.Point(272, 112)
        Me.ctlPollingSend.Name = "ctlPollingSend"
        Me.ctlPollingSend.Size = New System.Drawing.Size(192, 96)
        Me.ctlPollingSend.TabIndex = 10
        Me.ctlPollingSend.TitleText = "ポーリング送信する"
        '
        'ctlEmail
        '
        Me.ctlEmail.CheckText = "E-Mail通知先設定する"
        Me.ctlEmail.HelpText = ""
        Me.ctlEmail.LabelText = "通知先アドレス"
        Me.ctlEmail.Location = New System.Drawing.Point(16, 8)
        Me.ctlEmail.Name = "ctlEmail"
        Me.ctlEmail.Size = New System.Drawing.Size(244, 84)
        Me.ctlEmail.TabIndex = 9
        '
        'ctlTime
        '
        Me.ctlTime.HelpText = ""
        Me.ctlTime.HourMaximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.ctlTime.HourMinimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.ctlTime.Location = New System.Drawing.Point(264, 316)
        Me.ctlTime.MinutesMaximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.ctlTime.MinutesMinimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.ctlTime.Name = "ctlTime"
        Me.ctlTime.Size = New System.Drawing.Size(576, 140)
        Me.ctlTime.TabIndex = 8
        Me.ctlTime.TitleText = "通信予定時刻を設定する"
        Me.ctlTime.TitleTextDetail = "（時：分）"
        Me.ctlTime.TitleTextSeparator = ":"
        '
        'ctlFCode
        '
        Me.ctlFCode.HelpText = ""
        Me.ctlFCode.Location = New System.Drawing.Point(468, 16)
        Me.ctlFCode.Name = "ctlFCode"
        Me.ctlFCode.Size = New System.Drawing.Size(368, 116)
        Me.ctlFCode.TabIndex = 6
        Me.ctlFCode.TitleText = "Ｆコード指定送信する"
        Me.ctlFCode.TitleTextPWD = "PWD指定"
        Me.ctlFCode.TitleTextSUB = "SUB指定"
        '
        'ctlQuickSend
        '
        Me.ctlQuickSend.HelpText = ""
        Me.ctlQuickSend.Location = New System.Drawing.Point(264, 12)
        Me.ctlQuickSend.Name = "ctlQuickSend"
        Me.ctlQuickSend.Size = New System.Drawing.Size(192, 96)
        Me.ctlQuickSend.TabIndex = 4
        Me.ctlQuickSend.TitleText = "クイックメモリ送信する"
        '
        'ctlEmailContent
        '
        Me.ctlEmailContent.HelpText = "参照ボタンで選択ダイアログを開き、E-Mail本文を設定します。"
        Me.ctlEmailContent.Location = New System.Drawing.Point(8, 324)
        Me.ctlEmailContent.Name = "ctlEmailContent"
        Me.ctlEmailContent.SelectButtonText = "選択"
        Me.ctlEmailContent.Size = New System.Drawing.Size(248, 136)
        Me.ctlEmailContent.TabIndex = 3
        Me.ctlEmailContent.TitleText = "E-Mail本文"
        Me.ctlEmailContent.UnSelectButtonText = "解除"
        '
        'ctlEmailTitle
        '
        Me.ctlEmailTitle.HelpText = "参照ボタンで選択ダイアログを開き、E-Mailタイトル番号を設定します。"
        Me.ctlEmailTitle.Location = New System.Drawing.Point(12, 184)
        Me.ctlEmailTitle.Name = "ctlEmailTitle"
        Me.ctlEmailTitle.SelectButtonText = "選択"
        Me.ctlEmailTitle.Size = New System.Drawing.Size(248, 136)
        Me.ctlEmailTitle.TabIndex = 2
        Me.ctlEmailTitle.TitleText = "E-Mailタイトル"
        Me.ctlEmailTitle.UnSelectButtonText = "解除"
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 136)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(644, 4)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'lstSetting
        '
        Me.lstSetting.Dock = System.Windows.Forms.DockStyle.Top
        Me.lstSetting.Location = New System.Drawing.Point(0, 20)
        Me.lstSetting.Name = "lstSetting"
        Me.lstSetting.Size = New System.Drawing.Size(644, 116)
        Me.lstSetting.TabIndex = 1
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(644, 20)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Label1"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FCommunicationSetting
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(660, 682)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlBottom)
        Me.hlpScanSetting.SetHelpKeyword(Me, "/data/ABU2_sendSetting.html#common")
        Me.Name = "FCommunicationSetting"
        Me.hlpScanSetting.SetShowHelp(Me, True)
        Me.Text = "FScanSetting"
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlSetting.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
