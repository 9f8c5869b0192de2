Namespace GUI.Setting.Authentication.User
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FCounterLimit
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents grpLmtTarget_No As System.Windows.Forms.GroupBox
    Friend WithEvents rdoSelectLimit_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAllLimit_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents lblCntLmtSetting_No As System.Windows.Forms.Label
    Friend WithEvents grpAddValue As System.Windows.Forms.GroupBox
    Friend WithEvents lblLimitBwMaxLength As System.Windows.Forms.Label
    Friend WithEvents lblLimitColorMaxLength As System.Windows.Forms.Label
    Friend WithEvents lblLimitTotalMaxLength As System.Windows.Forms.Label
    Friend WithEvents chkLimitBw_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents chkLimitColor_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents chkLimitTotal_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents cmbBwLimit As System.Windows.Forms.ComboBox
    Friend WithEvents cmbColorLimit As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTotalLimit As System.Windows.Forms.ComboBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents grpSetMethod As System.Windows.Forms.GroupBox
    Friend WithEvents rdoAddToCounter_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAddToLimit_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents chkForceUpdateSetting_Acs As System.Windows.Forms.CheckBox

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.chkForceUpdateSetting_Acs = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpLmtTarget_No = New System.Windows.Forms.GroupBox
        Me.rdoSelectLimit_Acs = New System.Windows.Forms.RadioButton
        Me.rdoAllLimit_Acs = New System.Windows.Forms.RadioButton
        Me.lblCntLmtSetting_No = New System.Windows.Forms.Label
        Me.grpAddValue = New System.Windows.Forms.GroupBox
        Me.lblLimitBwMaxLength = New System.Windows.Forms.Label
        Me.lblLimitColorMaxLength = New System.Windows.Forms.Label
        Me.lblLimitTotalMaxLength = New System.Windows.Forms.Label
        Me.chkLimitBw_Acs = New System.Windows.Forms.CheckBox
        Me.chkLimitColor_Acs = New System.Windows.Forms.CheckBox
        Me.chkLimitTotal_Acs = New System.Windows.Forms.CheckBox
        Me.cmbBwLimit = New System.Windows.Forms.ComboBox
        Me.cmbColorLimit = New System.Windows.Forms.ComboBox
        Me.cmbTotalLimit = New System.Windows.Forms.ComboBox
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.grpSetMethod = New System.Windows.Forms.GroupBox
        Me.rdoAddToCounter_Acs = New System.Windows.Forms.RadioButton
        Me.rdoAddToLimit_Acs = New System.Windows.Forms.RadioButton
        Me.pnlButtons.SuspendLayout()
        Me.grpLmtTarget_No.SuspendLayout()
        Me.grpAddValue.SuspendLayout()
        Me.grpSetMethod.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.lnkHelp)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 290)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(472, 36)
        Me.pnlButtons.TabIndex = 11
        '
        'lnkHelp
        '
        Me.lnkHelp.BackColor = System.Drawing.Color.Transparent
        Me.lnkHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lnkHelp.Location = New System.Drawing.Point(12, 12)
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
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(352, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "キャンセル"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(228, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(108, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'chkForceUpdateSetting_Acs
        '
        Me.chkForceUpdateSetting_Acs.Location = New System.Drawing.Point(10, 262)
        Me.chkForceUpdateSetting_Acs.Name = "chkForceUpdateSetting_Acs"
        Me.chkForceUpdateSetting_Acs.Size = New System.Drawing.Size(458, 28)
        Me.chkForceUpdateSetting_Acs.TabIndex = 10
        Me.chkForceUpdateSetting_Acs.Text = "上限値設定がOffになっている場合は、Onにして設定するああああああああああああああああああああああああああああああ"
        '
        'grpLmtTarget_No
        '
        Me.grpLmtTarget_No.Controls.Add(Me.rdoSelectLimit_Acs)
        Me.grpLmtTarget_No.Controls.Add(Me.rdoAllLimit_Acs)
        Me.grpLmtTarget_No.Location = New System.Drawing.Point(8, 26)
        Me.grpLmtTarget_No.Name = "grpLmtTarget_No"
        Me.grpLmtTarget_No.Size = New System.Drawing.Size(456, 66)
        Me.grpLmtTarget_No.TabIndex = 7
        Me.grpLmtTarget_No.TabStop = False
        Me.grpLmtTarget_No.Text = "設定対象"
        '
        'rdoSelectLimit_Acs
        '
        Me.rdoSelectLimit_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoSelectLimit_Acs.Checked = True
        Me.rdoSelectLimit_Acs.Location = New System.Drawing.Point(16, 20)
        Me.rdoSelectLimit_Acs.Name = "rdoSelectLimit_Acs"
        Me.rdoSelectLimit_Acs.Size = New System.Drawing.Size(436, 20)
        Me.rdoSelectLimit_Acs.TabIndex = 0
        Me.rdoSelectLimit_Acs.TabStop = True
        Me.rdoSelectLimit_Acs.Text = "選択されているユーザのみ"
        '
        'rdoAllLimit_Acs
        '
        Me.rdoAllLimit_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoAllLimit_Acs.Location = New System.Drawing.Point(16, 40)
        Me.rdoAllLimit_Acs.Name = "rdoAllLimit_Acs"
        Me.rdoAllLimit_Acs.Size = New System.Drawing.Size(436, 20)
        Me.rdoAllLimit_Acs.TabIndex = 1
        Me.rdoAllLimit_Acs.Text = "全てのユーザ"
        '
        'lblCntLmtSetting_No
        '
        Me.lblCntLmtSetting_No.Location = New System.Drawing.Point(8, 4)
        Me.lblCntLmtSetting_No.Name = "lblCntLmtSetting_No"
        Me.lblCntLmtSetting_No.Size = New System.Drawing.Size(458, 18)
        Me.lblCntLmtSetting_No.TabIndex = 6
        Me.lblCntLmtSetting_No.Text = "ユーザ上限値の設定値を一括追加更新します"
        Me.lblCntLmtSetting_No.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpAddValue
        '
        Me.grpAddValue.Controls.Add(Me.lblLimitTotalMaxLength)
        Me.grpAddValue.Controls.Add(Me.chkLimitTotal_Acs)
        Me.grpAddValue.Controls.Add(Me.cmbTotalLimit)
        Me.grpAddValue.Location = New System.Drawing.Point(8, 170)
        Me.grpAddValue.Name = "grpAddValue"
        Me.grpAddValue.Size = New System.Drawing.Size(456, 90)
        Me.grpAddValue.TabIndex = 9
        Me.grpAddValue.TabStop = False
        Me.grpAddValue.Text = "追加する値"
        '
        'lblLimitBwMaxLength
        '
        Me.lblLimitBwMaxLength.Location = New System.Drawing.Point(362, 64)
        Me.lblLimitBwMaxLength.Name = "lblLimitBwMaxLength"
        Me.lblLimitBwMaxLength.Size = New System.Drawing.Size(88, 20)
        Me.lblLimitBwMaxLength.TabIndex = 8
        Me.lblLimitBwMaxLength.Tag = ""
        Me.lblLimitBwMaxLength.Text = "(1-999999999)"
        Me.lblLimitBwMaxLength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLimitColorMaxLength
        '
        Me.lblLimitColorMaxLength.Location = New System.Drawing.Point(362, 42)
        Me.lblLimitColorMaxLength.Name = "lblLimitColorMaxLength"
        Me.lblLimitColorMaxLength.Size = New System.Drawing.Size(88, 20)
        Me.lblLimitColorMaxLength.TabIndex = 5
        Me.lblLimitColorMaxLength.Tag = ""
        Me.lblLimitColorMaxLength.Text = "(1-999999999)"
        Me.lblLimitColorMaxLength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLimitTotalMaxLength
        '
        Me.lblLimitTotalMaxLength.Location = New System.Drawing.Point(362, 20)
        Me.lblLimitTotalMaxLength.Name = "lblLimitTotalMaxLength"
        Me.lblLimitTotalMaxLength.Size = New System.Drawing.Size(88, 20)
        Me.lblLimitTotalMaxLength.TabIndex = 2
        Me.lblLimitTotalMaxLength.Tag = ""
        Me.lblLimitTotalMaxLength.Text = "(1-999999999)"
        Me.lblLimitTotalMaxLength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkLimitBw_Acs
        '
        Me.chkLimitBw_Acs.Location = New System.Drawing.Point(16, 64)
        Me.chkLimitBw_Acs.Name = "chkLimitBw_Acs"
        Me.chkLimitBw_Acs.Size = New System.Drawing.Size(232, 20)
        Me.chkLimitBw_Acs.TabIndex = 6
        Me.chkLimitBw_Acs.Text = "モノクロ:"
        '
        'chkLimitColor_Acs
        '
        Me.chkLimitColor_Acs.Location = New System.Drawing.Point(16, 42)
        Me.chkLimitColor_Acs.Name = "chkLimitColor_Acs"
        Me.chkLimitColor_Acs.Size = New System.Drawing.Size(232, 20)
        Me.chkLimitColor_Acs.TabIndex = 3
        Me.chkLimitColor_Acs.Text = "カラー:"
        '
        'chkLimitTotal_Acs
        '
        Me.chkLimitTotal_Acs.Location = New System.Drawing.Point(16, 20)
        Me.chkLimitTotal_Acs.Name = "chkLimitTotal_Acs"
        Me.chkLimitTotal_Acs.Size = New System.Drawing.Size(232, 20)
        Me.chkLimitTotal_Acs.TabIndex = 0
        Me.chkLimitTotal_Acs.Text = "トータル:"
        '
        'cmbBwLimit
        '
        Me.cmbBwLimit.Items.AddRange(New Object() {"1000", "2000", "5000"})
        Me.cmbBwLimit.Location = New System.Drawing.Point(250, 62)
        Me.cmbBwLimit.Name = "cmbBwLimit"
        Me.cmbBwLimit.Size = New System.Drawing.Size(106, 20)
        Me.cmbBwLimit.Sorted = True
        Me.cmbBwLimit.TabIndex = 7
        Me.cmbBwLimit.Text = "99999999999"
        '
        'cmbColorLimit
        '
        Me.cmbColorLimit.Location = New System.Drawing.Point(250, 40)
        Me.cmbColorLimit.Name = "cmbColorLimit"
        Me.cmbColorLimit.Size = New System.Drawing.Size(106, 20)
        Me.cmbColorLimit.Sorted = True
        Me.cmbColorLimit.TabIndex = 4
        '
        'cmbTotalLimit
        '
        Me.cmbTotalLimit.Location = New System.Drawing.Point(250, 18)
        Me.cmbTotalLimit.Name = "cmbTotalLimit"
        Me.cmbTotalLimit.Size = New System.Drawing.Size(106, 20)
        Me.cmbTotalLimit.Sorted = True
        Me.cmbTotalLimit.TabIndex = 1
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "AdminToolHelp.chm"
        '
        'grpSetMethod
        '
        Me.grpSetMethod.Controls.Add(Me.rdoAddToCounter_Acs)
        Me.grpSetMethod.Controls.Add(Me.rdoAddToLimit_Acs)
        Me.grpSetMethod.Location = New System.Drawing.Point(8, 98)
        Me.grpSetMethod.Name = "grpSetMethod"
        Me.grpSetMethod.Size = New System.Drawing.Size(456, 66)
        Me.grpSetMethod.TabIndex = 8
        Me.grpSetMethod.TabStop = False
        Me.grpSetMethod.Text = "設定方法"
        '
        'rdoAddToCounter_Acs
        '
        Me.rdoAddToCounter_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoAddToCounter_Acs.Checked = True
        Me.rdoAddToCounter_Acs.Location = New System.Drawing.Point(16, 20)
        Me.rdoAddToCounter_Acs.Name = "rdoAddToCounter_Acs"
        Me.rdoAddToCounter_Acs.Size = New System.Drawing.Size(436, 20)
        Me.rdoAddToCounter_Acs.TabIndex = 0
        Me.rdoAddToCounter_Acs.TabStop = True
        Me.rdoAddToCounter_Acs.Text = "現在のカウンタ値＋追加する値=新しい上限値"
        '
        'rdoAddToLimit_Acs
        '
        Me.rdoAddToLimit_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoAddToLimit_Acs.Location = New System.Drawing.Point(16, 40)
        Me.rdoAddToLimit_Acs.Name = "rdoAddToLimit_Acs"
        Me.rdoAddToLimit_Acs.Size = New System.Drawing.Size(436, 20)
        Me.rdoAddToLimit_Acs.TabIndex = 1
        Me.rdoAddToLimit_Acs.Text = "元の上限値＋追加する値=新しい上限値"
        '
        'FCounterLimit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(472, 326)
        Me.Controls.Add(Me.grpLmtTarget_No)
        Me.Controls.Add(Me.lblCntLmtSetting_No)
        Me.Controls.Add(Me.grpAddValue)
        Me.Controls.Add(Me.grpSetMethod)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.chkForceUpdateSetting_Acs)
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/PSDA_1deviceSetLimit.html")
        Me.Name = "FCounterLimit"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "FCounterLimit"
        Me.pnlButtons.ResumeLayout(False)
        Me.grpLmtTarget_No.ResumeLayout(False)
        Me.grpAddValue.ResumeLayout(False)
        Me.grpSetMethod.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
