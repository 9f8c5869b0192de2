Namespace GUI.MdiChild.AdminSetting
    Partial Class MfpFaxSetting
        Inherits AbstractMfpView

        'Control は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Windows フォーム デザイナで必要です。
        Private components As System.ComponentModel.IContainer

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container
            Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
            Me.pnlLeft = New System.Windows.Forms.Panel
            Me.pnlMode = New System.Windows.Forms.Panel
            Me.lblName = New System.Windows.Forms.Label
            Me.pnlDetail = New System.Windows.Forms.Panel
            Me.grpSetting = New System.Windows.Forms.GroupBox
            Me.ctlAutoCircuitChange = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminTelFax
            Me.ctlSoundVolume = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
            Me.ctlSoundEnable = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminCheck
            Me.ctlAnsweringDevice = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminCheck
            Me.ctlIntervalOfRedial = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
            Me.ctlNumberOfRedial = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
            Me.ctlNumberOfReceive = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
            Me.ctlRtiInfo = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminCombo
            Me.ctlDialType = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminCombo
            Me.ctlReceiveType = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminCombo
            Me.ctlTtiInfo = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminCombo
            Me.ctlFaxIdName = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
            Me.ctlFaxID = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl.UCtlAdminText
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
            Me.lblName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
            Me.lblName.Location = New System.Drawing.Point(4, 8)
            Me.lblName.Name = "lblName"
            Me.lblName.Size = New System.Drawing.Size(1015, 20)
            Me.lblName.TabIndex = 0
            Me.lblName.Text = "ファクス設定"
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
            Me.grpSetting.Controls.Add(Me.ctlAutoCircuitChange)
            Me.grpSetting.Controls.Add(Me.ctlSoundVolume)
            Me.grpSetting.Controls.Add(Me.ctlSoundEnable)
            Me.grpSetting.Controls.Add(Me.ctlAnsweringDevice)
            Me.grpSetting.Controls.Add(Me.ctlIntervalOfRedial)
            Me.grpSetting.Controls.Add(Me.ctlNumberOfRedial)
            Me.grpSetting.Controls.Add(Me.ctlNumberOfReceive)
            Me.grpSetting.Controls.Add(Me.ctlRtiInfo)
            Me.grpSetting.Controls.Add(Me.ctlDialType)
            Me.grpSetting.Controls.Add(Me.ctlReceiveType)
            Me.grpSetting.Controls.Add(Me.ctlTtiInfo)
            Me.grpSetting.Controls.Add(Me.ctlFaxIdName)
            Me.grpSetting.Controls.Add(Me.ctlFaxID)
            Me.grpSetting.Dock = System.Windows.Forms.DockStyle.Fill
            Me.grpSetting.Location = New System.Drawing.Point(0, 20)
            Me.grpSetting.Name = "grpSetting"
            Me.grpSetting.Size = New System.Drawing.Size(1000, 524)
            Me.grpSetting.TabIndex = 6
            Me.grpSetting.TabStop = False
            '
            'ctlAutoCircuitChange
            '
            Me.ctlAutoCircuitChange.HelpText = ""
            Me.ctlAutoCircuitChange.Location = New System.Drawing.Point(468, 200)
            Me.ctlAutoCircuitChange.Name = "ctlAutoCircuitChange"
            Me.ctlAutoCircuitChange.Size = New System.Drawing.Size(280, 132)
            Me.ctlAutoCircuitChange.TabIndex = 12
            Me.ctlAutoCircuitChange.TitleTextCallTime = "呼出し時間"
            Me.ctlAutoCircuitChange.TitleTextOnOff = "TEL/FAX自動切換え機能On"
            Me.ctlAutoCircuitChange.TitleTextSound = "外部電話呼出し機能On"
            '
            'ctlSoundVolume
            '
            Me.ctlSoundVolume.HelpText = ""
            Me.ctlSoundVolume.Location = New System.Drawing.Point(468, 100)
            Me.ctlSoundVolume.Name = "ctlSoundVolume"
            Me.ctlSoundVolume.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
            Me.ctlSoundVolume.Size = New System.Drawing.Size(228, 96)
            Me.ctlSoundVolume.TabIndex = 11
            Me.ctlSoundVolume.TitleText = "回線モニター音レベル"
            '
            'ctlSoundEnable
            '
            Me.ctlSoundEnable.HelpText = "回線モニター音の発信有無を設定します。"
            Me.ctlSoundEnable.Location = New System.Drawing.Point(468, 20)
            Me.ctlSoundEnable.Name = "ctlSoundEnable"
            Me.ctlSoundEnable.Size = New System.Drawing.Size(236, 76)
            Me.ctlSoundEnable.TabIndex = 10
            Me.ctlSoundEnable.TitleText = "回線モニター音を発信する"
            '
            'ctlAnsweringDevice
            '
            Me.ctlAnsweringDevice.HelpText = ""
            Me.ctlAnsweringDevice.Location = New System.Drawing.Point(236, 416)
            Me.ctlAnsweringDevice.Name = "ctlAnsweringDevice"
            Me.ctlAnsweringDevice.Size = New System.Drawing.Size(228, 76)
            Me.ctlAnsweringDevice.TabIndex = 9
            Me.ctlAnsweringDevice.TitleText = "留守電接続設定"
            '
            'ctlIntervalOfRedial
            '
            Me.ctlIntervalOfRedial.HelpText = ""
            Me.ctlIntervalOfRedial.Location = New System.Drawing.Point(236, 316)
            Me.ctlIntervalOfRedial.Name = "ctlIntervalOfRedial"
            Me.ctlIntervalOfRedial.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
            Me.ctlIntervalOfRedial.Size = New System.Drawing.Size(228, 96)
            Me.ctlIntervalOfRedial.TabIndex = 8
            Me.ctlIntervalOfRedial.TitleText = "オートリダイアル間隔"
            '
            'ctlNumberOfRedial
            '
            Me.ctlNumberOfRedial.HelpText = ""
            Me.ctlNumberOfRedial.Location = New System.Drawing.Point(236, 216)
            Me.ctlNumberOfRedial.Name = "ctlNumberOfRedial"
            Me.ctlNumberOfRedial.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
            Me.ctlNumberOfRedial.Size = New System.Drawing.Size(228, 96)
            Me.ctlNumberOfRedial.TabIndex = 7
            Me.ctlNumberOfRedial.TitleText = "オートリダイアル回数"
            '
            'ctlNumberOfReceive
            '
            Me.ctlNumberOfReceive.HelpText = ""
            Me.ctlNumberOfReceive.Location = New System.Drawing.Point(236, 116)
            Me.ctlNumberOfReceive.Name = "ctlNumberOfReceive"
            Me.ctlNumberOfReceive.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
            Me.ctlNumberOfReceive.Size = New System.Drawing.Size(228, 96)
            Me.ctlNumberOfReceive.TabIndex = 6
            Me.ctlNumberOfReceive.TitleText = "着信回数設定"
            '
            'ctlRtiInfo
            '
            Me.ctlRtiInfo.HelpText = ""
            Me.ctlRtiInfo.Location = New System.Drawing.Point(4, 316)
            Me.ctlRtiInfo.Name = "ctlRtiInfo"
            Me.ctlRtiInfo.Size = New System.Drawing.Size(228, 92)
            Me.ctlRtiInfo.TabIndex = 5
            Me.ctlRtiInfo.TitleText = "受信情報記録"
            '
            'ctlDialType
            '
            Me.ctlDialType.HelpText = ""
            Me.ctlDialType.Location = New System.Drawing.Point(4, 412)
            Me.ctlDialType.Name = "ctlDialType"
            Me.ctlDialType.Size = New System.Drawing.Size(228, 92)
            Me.ctlDialType.TabIndex = 4
            Me.ctlDialType.TitleText = "ダイヤル方式"
            '
            'ctlReceiveType
            '
            Me.ctlReceiveType.HelpText = ""
            Me.ctlReceiveType.Location = New System.Drawing.Point(236, 20)
            Me.ctlReceiveType.Name = "ctlReceiveType"
            Me.ctlReceiveType.Size = New System.Drawing.Size(228, 92)
            Me.ctlReceiveType.TabIndex = 3
            Me.ctlReceiveType.TitleText = "受信方式"
            '
            'ctlTtiInfo
            '
            Me.ctlTtiInfo.HelpText = ""
            Me.ctlTtiInfo.Location = New System.Drawing.Point(4, 220)
            Me.ctlTtiInfo.Name = "ctlTtiInfo"
            Me.ctlTtiInfo.Size = New System.Drawing.Size(228, 92)
            Me.ctlTtiInfo.TabIndex = 2
            Me.ctlTtiInfo.TitleText = "発信元情報記録"
            '
            'ctlFaxIdName
            '
            Me.ctlFaxIdName.HelpText = ""
            Me.ctlFaxIdName.Location = New System.Drawing.Point(4, 120)
            Me.ctlFaxIdName.Name = "ctlFaxIdName"
            Me.ctlFaxIdName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
            Me.ctlFaxIdName.Size = New System.Drawing.Size(228, 96)
            Me.ctlFaxIdName.TabIndex = 1
            Me.ctlFaxIdName.TitleText = "発信元名"
            '
            'ctlFaxID
            '
            Me.ctlFaxID.HelpText = ""
            Me.ctlFaxID.Location = New System.Drawing.Point(4, 20)
            Me.ctlFaxID.Name = "ctlFaxID"
            Me.ctlFaxID.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
            Me.ctlFaxID.Size = New System.Drawing.Size(228, 96)
            Me.ctlFaxID.TabIndex = 0
            Me.ctlFaxID.TitleText = "ファクスＩＤ"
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
            'MfpFaxSetting
            '
            Me.Controls.Add(Me.pnlDetail)
            Me.Controls.Add(Me.Splitter1)
            Me.Controls.Add(Me.lstSetting)
            Me.Controls.Add(Me.lblTitle_Acs)
            Me.Controls.Add(Me.pnlLeft)
            Me.Controls.Add(Me.pnlRight)
            Me.Controls.Add(Me.pnlMode)
            Me.Name = "MfpFaxSetting"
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
        Friend WithEvents ctlSoundVolume As UserControl.UCtlAdminText
        Friend WithEvents ctlSoundEnable As UserControl.UCtlAdminCheck
        Friend WithEvents ctlAnsweringDevice As UserControl.UCtlAdminCheck
        Friend WithEvents ctlIntervalOfRedial As UserControl.UCtlAdminText
        Friend WithEvents ctlNumberOfRedial As UserControl.UCtlAdminText
        Friend WithEvents ctlNumberOfReceive As UserControl.UCtlAdminText
        Friend WithEvents ctlRtiInfo As UserControl.UCtlAdminCombo
        Friend WithEvents ctlDialType As UserControl.UCtlAdminCombo
        Friend WithEvents ctlReceiveType As UserControl.UCtlAdminCombo
        Friend WithEvents ctlTtiInfo As UserControl.UCtlAdminCombo
        Friend WithEvents ctlFaxIdName As UserControl.UCtlAdminText
        Friend WithEvents ctlFaxID As UserControl.UCtlAdminText
        Friend WithEvents ctlAutoCircuitChange As UserControl.UCtlAdminTelFax
    End Class
End Namespace
