Namespace GUI.MdiChild.AuthSetting
Partial Class MfpAuthSetting
    Inherits AbstractMfpView

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'コンポーネント デザイナーで必要です。
    Private components As System.ComponentModel.IContainer 'メモ: 以下のプロシージャはコンポーネント デザイナーで必要です。
    'コンポーネント デザイナーを使用して変更できます。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlMode = New System.Windows.Forms.Panel()
        Me.lblSettingMode = New System.Windows.Forms.TextBox()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.lblTitle_Acs = New System.Windows.Forms.Label()
        Me.lstSetting = New System.Windows.Forms.ListView()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.grpSetting = New System.Windows.Forms.GroupBox()
        Me.ctlNDSName = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AuthSetting.UserControl.UCtlNDS()
        Me.ctlPublicUser = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AuthSetting.UserControl.UCtlPublicUser()
        Me.ctlPrintSend = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AuthSetting.UserControl.UCtlCheck()
        Me.ctlScanner = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AuthSetting.UserControl.UCtlCheck()
        Me.ctlUserList = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AuthSetting.UserControl.UCtlCheck()
        Me.ctlPrint = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AuthSetting.UserControl.UCtlCheck()
        Me.ctlBox = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AuthSetting.UserControl.UCtlCheck()
        Me.ctlFaxSend = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AuthSetting.UserControl.UCtlCheck()
        Me.ctlScan = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AuthSetting.UserControl.UCtlCheck()
        Me.ctlCopy = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AuthSetting.UserControl.UCtlCheck()
        Me.ctlSmbName = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AuthSetting.UserControl.UCtlText()
        Me.ctlActDirectName = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AuthSetting.UserControl.UCtlAdDomain()
        Me.ctlNetworkServer = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AuthSetting.UserControl.UCtlCombo()
        Me.ctlUserMethod = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AuthSetting.UserControl.UCtlCombo()
        Me.ctlNotSpecify = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AuthSetting.UserControl.UCtlCheck()
        Me.ctlConnect = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AuthSetting.UserControl.UCtlCheck()
        Me.ctlUserCounter = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AuthSetting.UserControl.UCtlDispCounter()
        Me.ctlCounterLimitAction = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AuthSetting.UserControl.UCtlCombo()
        Me.lblDetail = New System.Windows.Forms.Label()
        Me.pnlMode.SuspendLayout()
        Me.pnlDetail.SuspendLayout()
        Me.grpSetting.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMode
        '
        Me.pnlMode.Controls.Add(Me.lblSettingMode)
        Me.pnlMode.Controls.Add(Me.lblMode)
        Me.pnlMode.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMode.Location = New System.Drawing.Point(12, 0)
        Me.pnlMode.Name = "pnlMode"
        Me.pnlMode.Size = New System.Drawing.Size(812, 32)
        Me.pnlMode.TabIndex = 0
        '
        'lblSettingMode
        '
        Me.lblSettingMode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSettingMode.Location = New System.Drawing.Point(156, 8)
        Me.lblSettingMode.Name = "lblSettingMode"
        Me.lblSettingMode.ReadOnly = True
        Me.lblSettingMode.Size = New System.Drawing.Size(656, 19)
        Me.lblSettingMode.TabIndex = 2
        Me.lblSettingMode.Text = ""
        '
        'lblMode
        '
        Me.lblMode.Location = New System.Drawing.Point(0, 8)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(156, 20)
        Me.lblMode.TabIndex = 0
        Me.lblMode.Text = "認証モード"
        Me.lblMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlLeft
        '
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(12, 696)
        Me.pnlLeft.TabIndex = 2
        '
        'pnlRight
        '
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(824, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(12, 696)
        Me.pnlRight.TabIndex = 3
        '
        'lblTitle_Acs
        '
        Me.lblTitle_Acs.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle_Acs.Location = New System.Drawing.Point(12, 32)
        Me.lblTitle_Acs.Name = "lblTitle_Acs"
        Me.lblTitle_Acs.Size = New System.Drawing.Size(812, 20)
        Me.lblTitle_Acs.TabIndex = 4
        Me.lblTitle_Acs.Text = "設定リスト"
        Me.lblTitle_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstSetting
        '
        Me.lstSetting.Dock = System.Windows.Forms.DockStyle.Top
        Me.lstSetting.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSetting.Location = New System.Drawing.Point(12, 52)
        Me.lstSetting.Name = "lstSetting"
        Me.lstSetting.Size = New System.Drawing.Size(812, 168)
        Me.lstSetting.TabIndex = 5
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(12, 220)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(812, 4)
        Me.Splitter1.TabIndex = 6
        Me.Splitter1.TabStop = False
        '
        'pnlDetail
        '
        Me.pnlDetail.Controls.Add(Me.grpSetting)
        Me.pnlDetail.Controls.Add(Me.lblDetail)
        Me.pnlDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetail.Location = New System.Drawing.Point(12, 224)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(812, 472)
        Me.pnlDetail.TabIndex = 7
        '
        'grpSetting
        '
        Me.grpSetting.Controls.Add(Me.ctlNDSName)
        Me.grpSetting.Controls.Add(Me.ctlPublicUser)
        Me.grpSetting.Controls.Add(Me.ctlPrintSend)
        Me.grpSetting.Controls.Add(Me.ctlScanner)
        Me.grpSetting.Controls.Add(Me.ctlUserList)
        Me.grpSetting.Controls.Add(Me.ctlPrint)
        Me.grpSetting.Controls.Add(Me.ctlBox)
        Me.grpSetting.Controls.Add(Me.ctlFaxSend)
        Me.grpSetting.Controls.Add(Me.ctlScan)
        Me.grpSetting.Controls.Add(Me.ctlCopy)
        Me.grpSetting.Controls.Add(Me.ctlSmbName)
        Me.grpSetting.Controls.Add(Me.ctlActDirectName)
        Me.grpSetting.Controls.Add(Me.ctlNetworkServer)
        Me.grpSetting.Controls.Add(Me.ctlUserMethod)
        Me.grpSetting.Controls.Add(Me.ctlNotSpecify)
        Me.grpSetting.Controls.Add(Me.ctlConnect)
        Me.grpSetting.Controls.Add(Me.ctlUserCounter)
        Me.grpSetting.Controls.Add(Me.ctlCounterLimitAction)
        Me.grpSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpSetting.Location = New System.Drawing.Point(0, 20)
        Me.grpSetting.Name = "grpSetting"
        Me.grpSetting.Size = New System.Drawing.Size(812, 452)
        Me.grpSetting.TabIndex = 6
        Me.grpSetting.TabStop = False
        '
        'ctlNDSName
        '
        Me.ctlNDSName.HelpText = "デフォルトNDSツリー名・コンテキスト名を入力してください。"
        Me.ctlNDSName.Location = New System.Drawing.Point(108, 220)
        Me.ctlNDSName.Name = "ctlNDSName"
        Me.ctlNDSName.Size = New System.Drawing.Size(412, 80)
        Me.ctlNDSName.TabIndex = 20
        Me.ctlNDSName.TitleContextText = "デフォルトコンテキスト名"
        Me.ctlNDSName.TitleTreeText = "デフォルトツリー名"
        '
        'ctlPublicUser
        '
        Me.ctlPublicUser.HelpText = "パブリックユーザを許可するかどうかを設定してください。"
        Me.ctlPublicUser.Location = New System.Drawing.Point(576, 248)
        Me.ctlPublicUser.Name = "ctlPublicUser"
        Me.ctlPublicUser.Size = New System.Drawing.Size(184, 148)
        Me.ctlPublicUser.TabIndex = 19
        Me.ctlPublicUser.TitleText = "パブリックユーザを許可する"
        '
        'ctlPrintSend
        '
        Me.ctlPrintSend.HelpText = "外部サーバで認証されたユーザに対するプリンタ送信の初期機能制限を設定してください。"
        Me.ctlPrintSend.Location = New System.Drawing.Point(576, 172)
        Me.ctlPrintSend.Name = "ctlPrintSend"
        Me.ctlPrintSend.Size = New System.Drawing.Size(184, 72)
        Me.ctlPrintSend.TabIndex = 18
        Me.ctlPrintSend.TitleText = "外部ユーザのプリンタ送信を許可する"
        '
        'ctlScanner
        '
        Me.ctlScanner.HelpText = "スキャナ設定の機能制限を設定してくだい。"
        Me.ctlScanner.Location = New System.Drawing.Point(576, 96)
        Me.ctlScanner.Name = "ctlScanner"
        Me.ctlScanner.Size = New System.Drawing.Size(184, 72)
        Me.ctlScanner.TabIndex = 17
        Me.ctlScanner.TitleText = "スキャナ設定を許可する"
        '
        'ctlUserList
        '
        Me.ctlUserList.HelpText = "装置パネル上にユーザリストを表示するかどうかを設定します。"
        Me.ctlUserList.Location = New System.Drawing.Point(576, 20)
        Me.ctlUserList.Name = "ctlUserList"
        Me.ctlUserList.Size = New System.Drawing.Size(184, 72)
        Me.ctlUserList.TabIndex = 16
        Me.ctlUserList.TitleText = "装置のパネルにユーザリストを表示する"
        '
        'ctlPrint
        '
        Me.ctlPrint.HelpText = "外部サーバで認証されたユーザに対するプリンタ印字の初期機能制限を設定してください。"
        Me.ctlPrint.Location = New System.Drawing.Point(388, 324)
        Me.ctlPrint.Name = "ctlPrint"
        Me.ctlPrint.Size = New System.Drawing.Size(184, 72)
        Me.ctlPrint.TabIndex = 14
        Me.ctlPrint.TitleText = "外部ユーザのプリンタ印字を許可する"
        '
        'ctlBox
        '
        Me.ctlBox.HelpText = "外部サーバで認証されたユーザに対する蓄積文書操作の初期機能制限を設定してください。"
        Me.ctlBox.Location = New System.Drawing.Point(388, 248)
        Me.ctlBox.Name = "ctlBox"
        Me.ctlBox.Size = New System.Drawing.Size(184, 72)
        Me.ctlBox.TabIndex = 13
        Me.ctlBox.TitleText = "外部ユーザの蓄積文書操作を許可する"
        '
        'ctlFaxSend
        '
        Me.ctlFaxSend.HelpText = "外部サーバで認証されたユーザに対するファクス操作の初期機能制限を設定してください。"
        Me.ctlFaxSend.Location = New System.Drawing.Point(388, 172)
        Me.ctlFaxSend.Name = "ctlFaxSend"
        Me.ctlFaxSend.Size = New System.Drawing.Size(184, 72)
        Me.ctlFaxSend.TabIndex = 12
        Me.ctlFaxSend.TitleText = "外部ユーザのファクス操作を許可する"
        '
        'ctlScan
        '
        Me.ctlScan.HelpText = "外部サーバで認証されたユーザに対するスキャン操作の初期機能制限を設定してください。"
        Me.ctlScan.Location = New System.Drawing.Point(388, 96)
        Me.ctlScan.Name = "ctlScan"
        Me.ctlScan.Size = New System.Drawing.Size(184, 72)
        Me.ctlScan.TabIndex = 11
        Me.ctlScan.TitleText = "外部ユーザのスキャン操作を許可する"
        '
        'ctlCopy
        '
        Me.ctlCopy.HelpText = "外部サーバで認証されたユーザに対するコピー操作の初期機能制限を設定してください。"
        Me.ctlCopy.Location = New System.Drawing.Point(388, 20)
        Me.ctlCopy.Name = "ctlCopy"
        Me.ctlCopy.Size = New System.Drawing.Size(184, 72)
        Me.ctlCopy.TabIndex = 10
        Me.ctlCopy.TitleText = "外部ユーザのコピー操作を許可する"
        '
        'ctlSmbName
        '
        Me.ctlSmbName.HelpText = "SMBサーバのデフォルトドメイン名を入力してください。"
        Me.ctlSmbName.Location = New System.Drawing.Point(200, 172)
        Me.ctlSmbName.Name = "ctlSmbName"
        Me.ctlSmbName.Size = New System.Drawing.Size(184, 72)
        Me.ctlSmbName.TabIndex = 7
        Me.ctlSmbName.TitleText = "SMBデフォルトドメイン名"
        '
        'ctlActDirectName
        '
        Me.ctlActDirectName.HelpText = "ActiveDirectoryサーバのデフォルトドメイン名を入力してください。"
        Me.ctlActDirectName.Location = New System.Drawing.Point(200, 96)
        Me.ctlActDirectName.Name = "ctlActDirectName"
        Me.ctlActDirectName.Size = New System.Drawing.Size(184, 72)
        Me.ctlActDirectName.TabIndex = 6
        Me.ctlActDirectName.TitleText = "ActiveDirectoryデフォルトドメイン名"
        '
        'ctlNetworkServer
        '
        Me.ctlNetworkServer.HelpText = "ユーザ認証方式が外部サーバの時、外部サーバの種類を選択してください。"
        Me.ctlNetworkServer.Location = New System.Drawing.Point(200, 20)
        Me.ctlNetworkServer.Name = "ctlNetworkServer"
        Me.ctlNetworkServer.Size = New System.Drawing.Size(184, 72)
        Me.ctlNetworkServer.TabIndex = 5
        Me.ctlNetworkServer.TitleText = "サーバタイプ"
        '
        'ctlUserMethod
        '
        Me.ctlUserMethod.HelpText = "ユーザ認証方式を選択してください。"
        Me.ctlUserMethod.Location = New System.Drawing.Point(12, 324)
        Me.ctlUserMethod.Name = "ctlUserMethod"
        Me.ctlUserMethod.Size = New System.Drawing.Size(184, 72)
        Me.ctlUserMethod.TabIndex = 4
        Me.ctlUserMethod.TitleText = "ユーザ認証"
        '
        'ctlNotSpecify
        '
        Me.ctlNotSpecify.HelpText = "非認証ユーザまたは部門の印字許可を設定します。"
        Me.ctlNotSpecify.Location = New System.Drawing.Point(12, 248)
        Me.ctlNotSpecify.Name = "ctlNotSpecify"
        Me.ctlNotSpecify.Size = New System.Drawing.Size(184, 72)
        Me.ctlNotSpecify.TabIndex = 3
        Me.ctlNotSpecify.TitleText = "認証指定なしのプリントを許可する"
        '
        'ctlConnect
        '
        Me.ctlConnect.HelpText = "連動するに設定すると、ユーザでログインすると自動的にリンクする部門にもログインしま" & _
            "す。"
        Me.ctlConnect.Location = New System.Drawing.Point(12, 172)
        Me.ctlConnect.Name = "ctlConnect"
        Me.ctlConnect.Size = New System.Drawing.Size(184, 72)
        Me.ctlConnect.TabIndex = 2
        Me.ctlConnect.TitleText = "ユーザ認証と部門認証を連動する"
        '
        'ctlUserCounter
        '
        Me.ctlUserCounter.HelpText = "ユーザ数と部門数の割当です。割当数の変更は[編集]-[認証設定]-[カウンタ領域変更]で行う" & _
            "ことができます。"
        Me.ctlUserCounter.Location = New System.Drawing.Point(12, 96)
        Me.ctlUserCounter.Name = "ctlUserCounter"
        Me.ctlUserCounter.Size = New System.Drawing.Size(184, 72)
        Me.ctlUserCounter.TabIndex = 1
        Me.ctlUserCounter.TitleText = "ユーザカウンタ割当数"
        '
        'ctlCounterLimitAction
        '
        Me.ctlCounterLimitAction.HelpText = "カウンタが上限値に到達した時の動作を選択してください。"
        Me.ctlCounterLimitAction.Location = New System.Drawing.Point(12, 20)
        Me.ctlCounterLimitAction.Name = "ctlCounterLimitAction"
        Me.ctlCounterLimitAction.Size = New System.Drawing.Size(184, 72)
        Me.ctlCounterLimitAction.TabIndex = 0
        Me.ctlCounterLimitAction.TitleText = "カウンタ上限値到達時の動作"
        '
        'lblDetail
        '
        Me.lblDetail.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDetail.Location = New System.Drawing.Point(0, 0)
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.Size = New System.Drawing.Size(812, 20)
        Me.lblDetail.TabIndex = 5
        Me.lblDetail.Text = "設定"
        Me.lblDetail.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'MfpAuthSetting
        '
        Me.Controls.Add(Me.pnlDetail)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.lstSetting)
        Me.Controls.Add(Me.lblTitle_Acs)
        Me.Controls.Add(Me.pnlMode)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlRight)
        Me.Name = "MfpAuthSetting"
        Me.Size = New System.Drawing.Size(836, 696)
        Me.pnlMode.ResumeLayout(False)
        Me.pnlDetail.ResumeLayout(False)
        Me.grpSetting.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pnlMode As System.Windows.Forms.Panel
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents lblTitle_Acs As System.Windows.Forms.Label
    Friend WithEvents lstSetting As System.Windows.Forms.ListView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents lblDetail As System.Windows.Forms.Label
    Friend WithEvents grpSetting As System.Windows.Forms.GroupBox
    Friend WithEvents ctlCounterLimitAction As UserControl.UCtlCombo
    Friend WithEvents ctlUserCounter As UserControl.UCtlDispCounter
    Friend WithEvents ctlConnect As UserControl.UCtlCheck
    Friend WithEvents ctlNotSpecify As UserControl.UCtlCheck
    Friend WithEvents ctlUserMethod As UserControl.UCtlCombo
    Friend WithEvents ctlNetworkServer As UserControl.UCtlCombo
    Friend WithEvents ctlActDirectName As UserControl.UCtlAdDomain
    Friend WithEvents ctlSmbName As UserControl.UCtlText
    Friend WithEvents ctlCopy As UserControl.UCtlCheck
    Friend WithEvents ctlScan As UserControl.UCtlCheck
    Friend WithEvents ctlBox As UserControl.UCtlCheck
    Friend WithEvents ctlPrint As UserControl.UCtlCheck
    Friend WithEvents ctlUserList As UserControl.UCtlCheck
    Friend WithEvents ctlScanner As UserControl.UCtlCheck
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents ctlFaxSend As UserControl.UCtlCheck
    Friend WithEvents ctlPrintSend As UserControl.UCtlCheck
    Friend WithEvents ctlPublicUser As UserControl.UCtlPublicUser
    Friend WithEvents ctlNDSName As UserControl.UCtlNDS
    Friend WithEvents lblSettingMode As System.Windows.Forms.TextBox

End Class
End Namespace
