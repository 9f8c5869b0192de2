Namespace GUI.MdiChild.AdminSetting.Network
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MfpNetwereSetting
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
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlLeft = New System.Windows.Forms.Panel
        Me.pnlMode = New System.Windows.Forms.Panel
        Me.lblName = New System.Windows.Forms.Label
        Me.pnlDetail = New System.Windows.Forms.Panel
        Me.grpSetting = New System.Windows.Forms.GroupBox
        Me.ctlPServerServerName = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminNamePassword
        Me.ctlNPrinterPrinterNo = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminNprinterNo
        Me.ctlNetWarePrintMode = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminCheckCombo
        Me.ctlPServerNdsTree = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
        Me.ctlPServerNdsContext = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
        Me.ctlPServerFileServer = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
        Me.ctlNPrinterPrinterName = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
        Me.ctlPServerMode = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminCombo
        Me.ctlPServerQueueScanRate = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
        Me.ctlUserAuthenticationSetting = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminCheck
        Me.ctlNetworkSettingFrameType = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminCombo
        Me.ctlIPXSettingEnable = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminCheck
        Me.lblDetail = New System.Windows.Forms.Label
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.lstSetting = New System.Windows.Forms.ListView
        Me.pnlRight = New System.Windows.Forms.Panel
        Me.lblTitle_Acs = New System.Windows.Forms.Label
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
        Me.pnlLeft.Size = New System.Drawing.Size(12, 736)
        Me.pnlLeft.TabIndex = 9
        '
        'pnlMode
        '
        Me.pnlMode.Controls.Add(Me.lblName)
        Me.pnlMode.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMode.Location = New System.Drawing.Point(0, 0)
        Me.pnlMode.Name = "pnlMode"
        Me.pnlMode.Size = New System.Drawing.Size(1024, 32)
        Me.pnlMode.TabIndex = 8
        '
        'lblName
        '
        Me.lblName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblName.Location = New System.Drawing.Point(4, 8)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(1015, 20)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "NetWare設定"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlDetail
        '
        Me.pnlDetail.Controls.Add(Me.grpSetting)
        Me.pnlDetail.Controls.Add(Me.lblDetail)
        Me.pnlDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetail.Location = New System.Drawing.Point(12, 224)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(1000, 544)
        Me.pnlDetail.TabIndex = 14
        '
        'grpSetting
        '
        Me.grpSetting.Controls.Add(Me.ctlPServerServerName)
        Me.grpSetting.Controls.Add(Me.ctlNPrinterPrinterNo)
        Me.grpSetting.Controls.Add(Me.ctlNetWarePrintMode)
        Me.grpSetting.Controls.Add(Me.ctlPServerNdsTree)
        Me.grpSetting.Controls.Add(Me.ctlPServerNdsContext)
        Me.grpSetting.Controls.Add(Me.ctlPServerFileServer)
        Me.grpSetting.Controls.Add(Me.ctlNPrinterPrinterName)
        Me.grpSetting.Controls.Add(Me.ctlPServerMode)
        Me.grpSetting.Controls.Add(Me.ctlPServerQueueScanRate)
        Me.grpSetting.Controls.Add(Me.ctlUserAuthenticationSetting)
        Me.grpSetting.Controls.Add(Me.ctlNetworkSettingFrameType)
        Me.grpSetting.Controls.Add(Me.ctlIPXSettingEnable)
        Me.grpSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpSetting.Location = New System.Drawing.Point(0, 20)
        Me.grpSetting.Name = "grpSetting"
        Me.grpSetting.Size = New System.Drawing.Size(1000, 524)
        Me.grpSetting.TabIndex = 6
        Me.grpSetting.TabStop = False
        '
        'ctlPServerServerName
        '
        Me.ctlPServerServerName.HelpText = "Pserverとして動作させる場合のプリントサーバ名、パスワードを入力します。"
        Me.ctlPServerServerName.Location = New System.Drawing.Point(372, 20)
        Me.ctlPServerServerName.Name = "ctlPServerServerName"
        Me.ctlPServerServerName.Size = New System.Drawing.Size(380, 120)
        Me.ctlPServerServerName.TabIndex = 15
        Me.ctlPServerServerName.TitleEnablePassword = "パスワードを設定する"
        Me.ctlPServerServerName.TitleTextPassword = "プリントサーバパスワード"
        Me.ctlPServerServerName.TitleTextUserName = "プリントサーバ名"
        '
        'ctlNPrinterPrinterNo
        '
        Me.ctlNPrinterPrinterNo.CheckText = "自動設定"
        Me.ctlNPrinterPrinterNo.HelpText = "プリンタ番号を入力してください。（{0}-{1})"
        Me.ctlNPrinterPrinterNo.LabelText = "NPrinter/RPrinter設定-プリンタ番号"
        Me.ctlNPrinterPrinterNo.Location = New System.Drawing.Point(4, 332)
        Me.ctlNPrinterPrinterNo.Name = "ctlNPrinterPrinterNo"
        Me.ctlNPrinterPrinterNo.Size = New System.Drawing.Size(416, 128)
        Me.ctlNPrinterPrinterNo.TabIndex = 14
        '
        'ctlNetWarePrintMode
        '
        Me.ctlNetWarePrintMode.CheckText = "NetWareプリントモードを使用しない"
        Me.ctlNetWarePrintMode.HelpText = "NetWareでの印刷を有効にするか、無効にするかを設定します。"
        Me.ctlNetWarePrintMode.LabelText = "NetWareプリントモード"
        Me.ctlNetWarePrintMode.Location = New System.Drawing.Point(8, 228)
        Me.ctlNetWarePrintMode.Name = "ctlNetWarePrintMode"
        Me.ctlNetWarePrintMode.Size = New System.Drawing.Size(360, 100)
        Me.ctlNetWarePrintMode.TabIndex = 13
        '
        'ctlPServerNdsTree
        '
        Me.ctlPServerNdsTree.HelpText = "プリントサーバで接続するNDSツリー名を設定します。"
        Me.ctlPServerNdsTree.Location = New System.Drawing.Point(656, 248)
        Me.ctlPServerNdsTree.Name = "ctlPServerNdsTree"
        Me.ctlPServerNdsTree.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ctlPServerNdsTree.Size = New System.Drawing.Size(228, 100)
        Me.ctlPServerNdsTree.TabIndex = 12
        Me.ctlPServerNdsTree.TitleText = "PServer設定-NDSツリー名"
        '
        'ctlPServerNdsContext
        '
        Me.ctlPServerNdsContext.HelpText = "プリントサーバで接続するNDSコンテキスト名を設定します。"
        Me.ctlPServerNdsContext.Location = New System.Drawing.Point(656, 144)
        Me.ctlPServerNdsContext.Name = "ctlPServerNdsContext"
        Me.ctlPServerNdsContext.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ctlPServerNdsContext.Size = New System.Drawing.Size(228, 100)
        Me.ctlPServerNdsContext.TabIndex = 11
        Me.ctlPServerNdsContext.TitleText = "PServer設定-NDSコンテキスト名"
        '
        'ctlPServerFileServer
        '
        Me.ctlPServerFileServer.HelpText = "ファイルサーバ名を入力してください。"
        Me.ctlPServerFileServer.Location = New System.Drawing.Point(424, 144)
        Me.ctlPServerFileServer.Name = "ctlPServerFileServer"
        Me.ctlPServerFileServer.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ctlPServerFileServer.Size = New System.Drawing.Size(228, 100)
        Me.ctlPServerFileServer.TabIndex = 10
        Me.ctlPServerFileServer.TitleText = "PServer設定-ファイルサーバ名"
        '
        'ctlNPrinterPrinterName
        '
        Me.ctlNPrinterPrinterName.HelpText = "プリンタ名を入力してください。"
        Me.ctlNPrinterPrinterName.Location = New System.Drawing.Point(656, 352)
        Me.ctlNPrinterPrinterName.Name = "ctlNPrinterPrinterName"
        Me.ctlNPrinterPrinterName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ctlNPrinterPrinterName.Size = New System.Drawing.Size(228, 100)
        Me.ctlNPrinterPrinterName.TabIndex = 9
        Me.ctlNPrinterPrinterName.TitleText = "NPrinter/RPrinter設定-プリンタ名"
        '
        'ctlPServerMode
        '
        Me.ctlPServerMode.HelpText = "Binderyモードで動作するか、NDSモードで動作するかを設定します。"
        Me.ctlPServerMode.Location = New System.Drawing.Point(184, 124)
        Me.ctlPServerMode.Name = "ctlPServerMode"
        Me.ctlPServerMode.Size = New System.Drawing.Size(184, 100)
        Me.ctlPServerMode.TabIndex = 7
        Me.ctlPServerMode.TitleText = "PServer設定-NDS/Bindery設定"
        '
        'ctlPServerQueueScanRate
        '
        Me.ctlPServerQueueScanRate.HelpText = "ジョブの問い合わせを行う間隔を設定します。({0}-{1}秒）"
        Me.ctlPServerQueueScanRate.Location = New System.Drawing.Point(424, 248)
        Me.ctlPServerQueueScanRate.Name = "ctlPServerQueueScanRate"
        Me.ctlPServerQueueScanRate.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ctlPServerQueueScanRate.Size = New System.Drawing.Size(228, 100)
        Me.ctlPServerQueueScanRate.TabIndex = 6
        Me.ctlPServerQueueScanRate.TitleText = "PServer設定-ポーリング間隔"
        '
        'ctlUserAuthenticationSetting
        '
        Me.ctlUserAuthenticationSetting.HelpText = "ユーザ認証に使用するかどうかを指定します。"
        Me.ctlUserAuthenticationSetting.Location = New System.Drawing.Point(12, 100)
        Me.ctlUserAuthenticationSetting.Name = "ctlUserAuthenticationSetting"
        Me.ctlUserAuthenticationSetting.Size = New System.Drawing.Size(168, 80)
        Me.ctlUserAuthenticationSetting.TabIndex = 2
        Me.ctlUserAuthenticationSetting.TitleText = "ユーザ認証設定"
        '
        'ctlNetworkSettingFrameType
        '
        Me.ctlNetworkSettingFrameType.HelpText = "使用するEthernetのフレームタイプを設定します。"
        Me.ctlNetworkSettingFrameType.Location = New System.Drawing.Point(184, 20)
        Me.ctlNetworkSettingFrameType.Name = "ctlNetworkSettingFrameType"
        Me.ctlNetworkSettingFrameType.Size = New System.Drawing.Size(184, 100)
        Me.ctlNetworkSettingFrameType.TabIndex = 1
        Me.ctlNetworkSettingFrameType.TitleText = "イーサネットフレームタイプ"
        '
        'ctlIPXSettingEnable
        '
        Me.ctlIPXSettingEnable.HelpText = "IPX設定の有効・無効を設定します。"
        Me.ctlIPXSettingEnable.Location = New System.Drawing.Point(12, 20)
        Me.ctlIPXSettingEnable.Name = "ctlIPXSettingEnable"
        Me.ctlIPXSettingEnable.Size = New System.Drawing.Size(168, 76)
        Me.ctlIPXSettingEnable.TabIndex = 0
        Me.ctlIPXSettingEnable.TitleText = "IPX設定有効無効"
        '
        'lblDetail
        '
        Me.lblDetail.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDetail.Location = New System.Drawing.Point(0, 0)
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.Size = New System.Drawing.Size(1000, 20)
        Me.lblDetail.TabIndex = 5
        Me.lblDetail.Text = "設定"
        Me.lblDetail.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(12, 220)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(1000, 4)
        Me.Splitter1.TabIndex = 13
        Me.Splitter1.TabStop = False
        '
        'lstSetting
        '
        Me.lstSetting.Dock = System.Windows.Forms.DockStyle.Top
        Me.lstSetting.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSetting.Location = New System.Drawing.Point(12, 52)
        Me.lstSetting.Name = "lstSetting"
        Me.lstSetting.Size = New System.Drawing.Size(1000, 168)
        Me.lstSetting.TabIndex = 12
        '
        'pnlRight
        '
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(1012, 32)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(12, 736)
        Me.pnlRight.TabIndex = 10
        '
        'lblTitle_Acs
        '
        Me.lblTitle_Acs.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle_Acs.Location = New System.Drawing.Point(12, 32)
        Me.lblTitle_Acs.Name = "lblTitle_Acs"
        Me.lblTitle_Acs.Size = New System.Drawing.Size(1000, 20)
        Me.lblTitle_Acs.TabIndex = 11
        Me.lblTitle_Acs.Text = "設定リスト"
        Me.lblTitle_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MfpNetwereSetting
        '
        Me.Controls.Add(Me.pnlDetail)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.lstSetting)
        Me.Controls.Add(Me.lblTitle_Acs)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlMode)
        Me.Name = "MfpNetwereSetting"
        Me.Size = New System.Drawing.Size(1024, 768)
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
    Friend WithEvents ctlIPXSettingEnable As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminCheck
    Friend WithEvents ctlNetworkSettingFrameType As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminCombo
    Friend WithEvents ctlUserAuthenticationSetting As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminCheck
    Friend WithEvents ctlPServerQueueScanRate As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
    Friend WithEvents ctlPServerMode As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminCombo
    Friend WithEvents ctlPServerNdsTree As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
    Friend WithEvents ctlPServerNdsContext As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
    Friend WithEvents ctlPServerFileServer As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
    Friend WithEvents ctlNPrinterPrinterName As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
    Friend WithEvents ctlNetWarePrintMode As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminCheckCombo
    Friend WithEvents ctlNPrinterPrinterNo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminNprinterNo
    Friend WithEvents ctlPServerServerName As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminNamePassword
End Class
End Namespace
