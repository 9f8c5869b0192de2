Namespace GUI.Setting.Authentication.Track
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FEdit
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

    Friend WithEvents grpMaxCounter As System.Windows.Forms.GroupBox
    Friend WithEvents lblSetByFunc As System.Windows.Forms.Label
    Public WithEvents hlpTrackEdit As System.Windows.Forms.HelpProvider
    Friend WithEvents ttpTrackEdit As System.Windows.Forms.ToolTip
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ctlLimit As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.UserControl.UCtlLimitSettingAll
    Friend WithEvents txtTrackName As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText
    Friend WithEvents lblNecessary As System.Windows.Forms.Label
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents txtPassword As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.UserControl.UCtlInputText
    Friend WithEvents txtTrackInfo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.UserControl.UCtlInputText
    Friend WithEvents clbEnabled As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.UserControl.UCtlCheckList
    Friend WithEvents lblTrackName_Acs As System.Windows.Forms.Label

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.grpMaxCounter = New System.Windows.Forms.GroupBox
        Me.ctlLimit = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.UserControl.UCtlLimitSettingAll
        Me.lblTrackName_Acs = New System.Windows.Forms.Label
        Me.lblSetByFunc = New System.Windows.Forms.Label
        Me.hlpTrackEdit = New System.Windows.Forms.HelpProvider
        Me.ttpTrackEdit = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.lblNecessary = New System.Windows.Forms.Label
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.txtTrackName = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText
        Me.txtPassword = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.UserControl.UCtlInputText
        Me.txtTrackInfo = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.UserControl.UCtlInputText
        Me.clbEnabled = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.UserControl.UCtlCheckList
        Me.grpMaxCounter.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpMaxCounter
        '
        Me.grpMaxCounter.Controls.Add(Me.ctlLimit)
        Me.grpMaxCounter.Location = New System.Drawing.Point(11, 184)
        Me.grpMaxCounter.Name = "grpMaxCounter"
        Me.grpMaxCounter.Size = New System.Drawing.Size(573, 168)
        Me.grpMaxCounter.TabIndex = 6
        Me.grpMaxCounter.TabStop = False
        Me.grpMaxCounter.Tag = "29330"
        Me.grpMaxCounter.Text = "カウンタの上限値設定"
        '
        'ctlLimit
        '
        Me.ctlLimit.LabelCounterValue = "カウンタ値"
        Me.ctlLimit.LabelLimitSetting = "上限値設定"
        Me.ctlLimit.LabelLimitValue = "現在の上限値"
        Me.ctlLimit.Location = New System.Drawing.Point(8, 24)
        Me.ctlLimit.Name = "ctlLimit"
        Me.ctlLimit.Size = New System.Drawing.Size(561, 132)
        Me.ctlLimit.TabIndex = 0
        '
        'lblTrackName_Acs
        '
        Me.lblTrackName_Acs.Location = New System.Drawing.Point(8, 16)
        Me.lblTrackName_Acs.Name = "lblTrackName_Acs"
        Me.lblTrackName_Acs.Size = New System.Drawing.Size(208, 20)
        Me.lblTrackName_Acs.TabIndex = 0
        Me.lblTrackName_Acs.Tag = "03041"
        Me.lblTrackName_Acs.Text = "部門名"
        Me.lblTrackName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSetByFunc
        '
        Me.lblSetByFunc.Location = New System.Drawing.Point(8, 92)
        Me.lblSetByFunc.Name = "lblSetByFunc"
        Me.lblSetByFunc.Size = New System.Drawing.Size(208, 28)
        Me.lblSetByFunc.TabIndex = 4
        Me.lblSetByFunc.Tag = ""
        Me.lblSetByFunc.Text = "機能ごとの許可設定："
        '
        'hlpTrackEdit
        '
        Me.hlpTrackEdit.HelpNamespace = ""
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(474, 12)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Tag = "02124"
        Me.btnCancel.Text = "Cancel"
        Me.ttpTrackEdit.SetToolTip(Me.btnCancel, "40017")
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(358, 12)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(108, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Tag = "02274"
        Me.btnOK.Text = "OK"
        Me.ttpTrackEdit.SetToolTip(Me.btnOK, "40016")
        '
        'pnlFooter
        '
        Me.pnlFooter.Controls.Add(Me.lblNecessary)
        Me.pnlFooter.Controls.Add(Me.lnkHelp)
        Me.pnlFooter.Controls.Add(Me.btnCancel)
        Me.pnlFooter.Controls.Add(Me.btnOK)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 362)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(592, 44)
        Me.pnlFooter.TabIndex = 7
        '
        'lblNecessary
        '
        Me.lblNecessary.Location = New System.Drawing.Point(132, 16)
        Me.lblNecessary.Name = "lblNecessary"
        Me.lblNecessary.Size = New System.Drawing.Size(176, 16)
        Me.lblNecessary.TabIndex = 3
        Me.lblNecessary.Tag = "40689"
        Me.lblNecessary.Text = "*;必須入力"
        Me.lblNecessary.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lnkHelp
        '
        Me.lnkHelp.BackColor = System.Drawing.Color.Transparent
        Me.lnkHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lnkHelp.Location = New System.Drawing.Point(13, 16)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(100, 16)
        Me.lnkHelp.TabIndex = 2
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Tag = "02611"
        Me.lnkHelp.Text = "Help"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTrackName
        '
        Me.txtTrackName.Location = New System.Drawing.Point(220, 16)
        Me.txtTrackName.MaxLength = 19
        Me.txtTrackName.Name = "txtTrackName"
        Me.txtTrackName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtTrackName.Size = New System.Drawing.Size(364, 20)
        Me.txtTrackName.SupplementText = "(全角xx字、半角xx字以内)"
        Me.txtTrackName.TabIndex = 1
        '
        'txtPassword
        '
        Me.txtPassword.LabelSupplement = "(全角xx字、半角xx字以内)"
        Me.txtPassword.LabelTitle = "パスワード"
        Me.txtPassword.Location = New System.Drawing.Point(8, 40)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(576, 20)
        Me.txtPassword.TabIndex = 2
        '
        'txtTrackInfo
        '
        Me.txtTrackInfo.LabelSupplement = "(全角xx字、半角xx字以内)"
        Me.txtTrackInfo.LabelTitle = "部門情報"
        Me.txtTrackInfo.Location = New System.Drawing.Point(8, 64)
        Me.txtTrackInfo.Name = "txtTrackInfo"
        Me.txtTrackInfo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtTrackInfo.Size = New System.Drawing.Size(576, 20)
        Me.txtTrackInfo.TabIndex = 3
        '
        'clbEnabled
        '
        Me.clbEnabled.Location = New System.Drawing.Point(220, 88)
        Me.clbEnabled.Name = "clbEnabled"
        Me.clbEnabled.Size = New System.Drawing.Size(364, 92)
        Me.clbEnabled.TabIndex = 5
        '
        'FEdit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(592, 406)
        Me.Controls.Add(Me.clbEnabled)
        Me.Controls.Add(Me.txtTrackInfo)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtTrackName)
        Me.Controls.Add(Me.lblSetByFunc)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.grpMaxCounter)
        Me.Controls.Add(Me.lblTrackName_Acs)
        Me.hlpTrackEdit.SetHelpKeyword(Me, "/data/ABU2_authTrackEdit.html")
        Me.Name = "FEdit"
        Me.hlpTrackEdit.SetShowHelp(Me, True)
        Me.Text = "FEdit"
        Me.grpMaxCounter.ResumeLayout(False)
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
