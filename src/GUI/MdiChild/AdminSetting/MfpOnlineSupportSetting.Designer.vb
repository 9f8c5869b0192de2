Namespace GUI.MdiChild.AdminSetting
Partial Class MfpOnlineSupportSetting
    Inherits AbstractMfpView

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.pnlMode = New System.Windows.Forms.Panel()
        Me.lblName = New System.Windows.Forms.Label()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.grpSetting = New System.Windows.Forms.GroupBox()
        Me.ctlOnlineURL = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText()
        Me.ctlSupplyInfo = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText()
        Me.ctlCorpURL = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText()
        Me.ctlProductURL = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText()
        Me.ctlSiteInfo = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText()
        Me.ctlSiteName = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText()
        Me.lblDetail = New System.Windows.Forms.Label()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.lstSetting = New System.Windows.Forms.ListView()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.lblTitle_Acs = New System.Windows.Forms.Label()
        Me.pnlMode.SuspendLayout()
        Me.pnlDetail.SuspendLayout()
        Me.grpSetting.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlLeft
        '
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 32)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(12, 568)
        Me.pnlLeft.TabIndex = 9
        '
        'pnlMode
        '
        Me.pnlMode.Controls.Add(Me.lblName)
        Me.pnlMode.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMode.Location = New System.Drawing.Point(0, 0)
        Me.pnlMode.Name = "pnlMode"
        Me.pnlMode.Size = New System.Drawing.Size(800, 32)
        Me.pnlMode.TabIndex = 8
        '
        'lblName
        '
        Me.lblName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.lblName.Location = New System.Drawing.Point(4, 8)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(792, 20)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "オンラインサポート設定"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlDetail
        '
        Me.pnlDetail.Controls.Add(Me.grpSetting)
        Me.pnlDetail.Controls.Add(Me.lblDetail)
        Me.pnlDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetail.Location = New System.Drawing.Point(12, 224)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(776, 376)
        Me.pnlDetail.TabIndex = 14
        '
        'grpSetting
        '
        Me.grpSetting.Controls.Add(Me.ctlOnlineURL)
        Me.grpSetting.Controls.Add(Me.ctlSupplyInfo)
        Me.grpSetting.Controls.Add(Me.ctlCorpURL)
        Me.grpSetting.Controls.Add(Me.ctlProductURL)
        Me.grpSetting.Controls.Add(Me.ctlSiteInfo)
        Me.grpSetting.Controls.Add(Me.ctlSiteName)
        Me.grpSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpSetting.Location = New System.Drawing.Point(0, 20)
        Me.grpSetting.Name = "grpSetting"
        Me.grpSetting.Size = New System.Drawing.Size(776, 356)
        Me.grpSetting.TabIndex = 6
        Me.grpSetting.TabStop = False
        '
        'ctlOnlineURL
        '
        Me.ctlOnlineURL.HelpText = "オンラインマニュアルのURLを入力してください。"
        Me.ctlOnlineURL.Location = New System.Drawing.Point(260, 232)
        Me.ctlOnlineURL.Name = "ctlOnlineURL"
        Me.ctlOnlineURL.Size = New System.Drawing.Size(244, 100)
        Me.ctlOnlineURL.TabIndex = 15
        Me.ctlOnlineURL.TitleText = "オンラインマニュアルホームページ"
        '
        'ctlSupplyInfo
        '
        Me.ctlSupplyInfo.HelpText = "消耗品の発注先の情報を入力してください。"
        Me.ctlSupplyInfo.Location = New System.Drawing.Point(260, 128)
        Me.ctlSupplyInfo.Name = "ctlSupplyInfo"
        Me.ctlSupplyInfo.Size = New System.Drawing.Size(244, 100)
        Me.ctlSupplyInfo.TabIndex = 11
        Me.ctlSupplyInfo.TitleText = "消耗品連絡先"
        '
        'ctlCorpURL
        '
        Me.ctlCorpURL.HelpText = "製造元のホームページのURLを入力してください。"
        Me.ctlCorpURL.Location = New System.Drawing.Point(260, 24)
        Me.ctlCorpURL.Name = "ctlCorpURL"
        Me.ctlCorpURL.Size = New System.Drawing.Size(244, 100)
        Me.ctlCorpURL.TabIndex = 10
        Me.ctlCorpURL.TitleText = "製造元ホームページ"
        '
        'ctlProductURL
        '
        Me.ctlProductURL.HelpText = "製品情報のWebサイトのURLを入力してください。"
        Me.ctlProductURL.Location = New System.Drawing.Point(12, 232)
        Me.ctlProductURL.Name = "ctlProductURL"
        Me.ctlProductURL.Size = New System.Drawing.Size(244, 100)
        Me.ctlProductURL.TabIndex = 9
        Me.ctlProductURL.TitleText = "製品情報ホームページ"
        '
        'ctlSiteInfo
        '
        Me.ctlSiteInfo.HelpText = "製品に関する問い合わせ先の電話番号、URLなどを入力してください。"
        Me.ctlSiteInfo.Location = New System.Drawing.Point(12, 128)
        Me.ctlSiteInfo.Name = "ctlSiteInfo"
        Me.ctlSiteInfo.Size = New System.Drawing.Size(244, 100)
        Me.ctlSiteInfo.TabIndex = 8
        Me.ctlSiteInfo.TitleText = "問い合わせ情報"
        '
        'ctlSiteName
        '
        Me.ctlSiteName.HelpText = "製品に関する問い合わせ先を入力してください。"
        Me.ctlSiteName.Location = New System.Drawing.Point(12, 24)
        Me.ctlSiteName.Name = "ctlSiteName"
        Me.ctlSiteName.Size = New System.Drawing.Size(244, 100)
        Me.ctlSiteName.TabIndex = 7
        Me.ctlSiteName.TitleText = "問い合わせ先"
        '
        'lblDetail
        '
        Me.lblDetail.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDetail.Location = New System.Drawing.Point(0, 0)
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.Size = New System.Drawing.Size(776, 20)
        Me.lblDetail.TabIndex = 5
        Me.lblDetail.Text = "設定"
        Me.lblDetail.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(12, 220)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(776, 4)
        Me.Splitter1.TabIndex = 13
        Me.Splitter1.TabStop = False
        '
        'lstSetting
        '
        Me.lstSetting.Dock = System.Windows.Forms.DockStyle.Top
        Me.lstSetting.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSetting.Location = New System.Drawing.Point(12, 52)
        Me.lstSetting.Name = "lstSetting"
        Me.lstSetting.Size = New System.Drawing.Size(776, 168)
        Me.lstSetting.TabIndex = 12
        '
        'pnlRight
        '
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(788, 32)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(12, 568)
        Me.pnlRight.TabIndex = 10
        '
        'lblTitle_Acs
        '
        Me.lblTitle_Acs.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle_Acs.Location = New System.Drawing.Point(12, 32)
        Me.lblTitle_Acs.Name = "lblTitle_Acs"
        Me.lblTitle_Acs.Size = New System.Drawing.Size(776, 20)
        Me.lblTitle_Acs.TabIndex = 11
        Me.lblTitle_Acs.Text = "設定リスト"
        Me.lblTitle_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MfpOnlineSupportSetting
        '
        Me.Controls.Add(Me.pnlDetail)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.lstSetting)
        Me.Controls.Add(Me.lblTitle_Acs)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlMode)
        Me.Name = "MfpOnlineSupportSetting"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.pnlMode.ResumeLayout(False)
        Me.pnlDetail.ResumeLayout(False)
        Me.grpSetting.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents pnlMode As System.Windows.Forms.Panel
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents grpSetting As System.Windows.Forms.GroupBox
    Friend WithEvents lblDetail As System.Windows.Forms.Label
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents lstSetting As System.Windows.Forms.ListView
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents lblTitle_Acs As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label

    Friend WithEvents ctlSupplyInfo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText

    Friend WithEvents ctlCorpURL As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText

    Friend WithEvents ctlProductURL As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText

    Friend WithEvents ctlSiteInfo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText

    Friend WithEvents ctlSiteName As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText

    Friend WithEvents ctlOnlineURL As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
End Class
End Namespace
