Namespace GUI.MdiChild.AdminSetting.Network
Partial Class MfpTcpSocketSetting
    Inherits GUI.MdiChild.AbstractMfpView

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents ctlTcpSocketEnable As GUI.MdiChild.AdminSetting.UserControl.UCtlAdminCheck
    Friend WithEvents ctlTcpSocketPortNo As GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
    Friend WithEvents ctlTcpSocketAsciiMode As GUI.MdiChild.AdminSetting.UserControl.UCtlAdminCheckText
    Friend WithEvents ctlTcpSocketSslPortNo As GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
    Friend WithEvents ctlTcpSocketUserSslTsl As GUI.MdiChild.AdminSetting.UserControl.UCtlAdminBoolText

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlLeft = New System.Windows.Forms.Panel
        Me.pnlMode = New System.Windows.Forms.Panel
        Me.lblName = New System.Windows.Forms.Label
        Me.pnlDetail = New System.Windows.Forms.Panel
        Me.grpSetting = New System.Windows.Forms.GroupBox
        Me.ctlTcpSocketSslPortNo = New GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
        Me.ctlTcpSocketAsciiMode = New GUI.MdiChild.AdminSetting.UserControl.UCtlAdminCheckText
        Me.ctlTcpSocketPortNo = New GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
        Me.ctlTcpSocketEnable = New GUI.MdiChild.AdminSetting.UserControl.UCtlAdminCheck
        Me.lblDetail = New System.Windows.Forms.Label
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.lstSetting = New System.Windows.Forms.ListView
        Me.pnlRight = New System.Windows.Forms.Panel
        Me.lblTitle_Acs = New System.Windows.Forms.Label
        Me.ctlTcpSocketUserSslTsl = New GUI.MdiChild.AdminSetting.UserControl.UCtlAdminBoolText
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
        Me.lblName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblName.Location = New System.Drawing.Point(4, 8)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(791, 20)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "TCP Socket 設定"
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
        Me.grpSetting.Controls.Add(Me.ctlTcpSocketUserSslTsl)
        Me.grpSetting.Controls.Add(Me.ctlTcpSocketSslPortNo)
        Me.grpSetting.Controls.Add(Me.ctlTcpSocketAsciiMode)
        Me.grpSetting.Controls.Add(Me.ctlTcpSocketPortNo)
        Me.grpSetting.Controls.Add(Me.ctlTcpSocketEnable)
        Me.grpSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpSetting.Location = New System.Drawing.Point(0, 20)
        Me.grpSetting.Name = "grpSetting"
        Me.grpSetting.Size = New System.Drawing.Size(776, 356)
        Me.grpSetting.TabIndex = 6
        Me.grpSetting.TabStop = False
        '
        'ctlTcpSocketSslPortNo
        '
        Me.ctlTcpSocketSslPortNo.HelpText = "SSLを使用する場合のポート番号です。"
        Me.ctlTcpSocketSslPortNo.Location = New System.Drawing.Point(4, 128)
        Me.ctlTcpSocketSslPortNo.Name = "ctlTcpSocketSslPortNo"
        Me.ctlTcpSocketSslPortNo.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.ctlTcpSocketSslPortNo.Size = New System.Drawing.Size(252, 105)
        Me.ctlTcpSocketSslPortNo.TabIndex = 9
        Me.ctlTcpSocketSslPortNo.TitleText = "SSLポート番号"
        '
        'ctlTcpSocketAsciiMode
        '
        Me.ctlTcpSocketAsciiMode.CheckText = "TCP-Socket（ASCIIモード）設定"
        Me.ctlTcpSocketAsciiMode.HelpText = "TCP-Socket（ASCIIモード）設定の使用有無を設定します。TCP-Socketを使用する場合は、チェックボックスにチェックを入れ、ポート番号（ASCII-mode)を設定してください。"
        Me.ctlTcpSocketAsciiMode.LabelText = "ポート番号（ASCII-mode）"
        Me.ctlTcpSocketAsciiMode.Location = New System.Drawing.Point(4, 240)
        Me.ctlTcpSocketAsciiMode.Name = "ctlTcpSocketAsciiMode"
        Me.ctlTcpSocketAsciiMode.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.ctlTcpSocketAsciiMode.Size = New System.Drawing.Size(508, 88)
        Me.ctlTcpSocketAsciiMode.TabIndex = 7
        '
        'ctlTcpSocketPortNo
        '
        Me.ctlTcpSocketPortNo.HelpText = "ポート番号を入力してください。(1-65535)"
        Me.ctlTcpSocketPortNo.Location = New System.Drawing.Point(260, 16)
        Me.ctlTcpSocketPortNo.Name = "ctlTcpSocketPortNo"
        Me.ctlTcpSocketPortNo.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.ctlTcpSocketPortNo.Size = New System.Drawing.Size(252, 105)
        Me.ctlTcpSocketPortNo.TabIndex = 1
        Me.ctlTcpSocketPortNo.TitleText = "ポート番号"
        '
        'ctlTcpSocketEnable
        '
        Me.ctlTcpSocketEnable.HelpText = "TCP-Socket設定の有効・無効を設定します。"
        Me.ctlTcpSocketEnable.Location = New System.Drawing.Point(8, 16)
        Me.ctlTcpSocketEnable.Name = "ctlTcpSocketEnable"
        Me.ctlTcpSocketEnable.Size = New System.Drawing.Size(248, 108)
        Me.ctlTcpSocketEnable.TabIndex = 0
        Me.ctlTcpSocketEnable.TitleText = "TCP-Socket設定"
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
        'ctlTcpSocketUserSslTsl
        '
        Me.ctlTcpSocketUserSslTsl.HelpText = "SSL通信を使用するかしないかの表示です。"
        Me.ctlTcpSocketUserSslTsl.Location = New System.Drawing.Point(260, 128)
        Me.ctlTcpSocketUserSslTsl.Name = "ctlTcpSocketUserSslTsl"
        Me.ctlTcpSocketUserSslTsl.Size = New System.Drawing.Size(252, 108)
        Me.ctlTcpSocketUserSslTsl.TabIndex = 10
        Me.ctlTcpSocketUserSslTsl.TitleText = "SSL使用"
        '
        'MfpTcpSocketSetting
        '
        Me.Controls.Add(Me.pnlDetail)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.lstSetting)
        Me.Controls.Add(Me.lblTitle_Acs)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlMode)
        Me.Name = "MfpTcpSocketSetting"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.pnlMode.ResumeLayout(False)
        Me.pnlDetail.ResumeLayout(False)
        Me.grpSetting.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
