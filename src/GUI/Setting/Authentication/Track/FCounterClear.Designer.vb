Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.Setting.Authentication.Track
Partial Class FCounterClear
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

    Friend WithEvents ttpCounterClear As System.Windows.Forms.ToolTip
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents rdoSelectClear_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAllClear_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents grpClearTarget As System.Windows.Forms.GroupBox
    Friend WithEvents lblCounterClear As System.Windows.Forms.Label

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    '修正するには、Windows フォーム デザイナーを使用します。  
    'コード エディターを使って修正しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.grpClearTarget = New System.Windows.Forms.GroupBox
        Me.rdoSelectClear_Acs = New System.Windows.Forms.RadioButton
        Me.rdoAllClear_Acs = New System.Windows.Forms.RadioButton
        Me.ttpCounterClear = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblCounterClear = New System.Windows.Forms.Label
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.grpClearTarget.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpClearTarget
        '
        Me.grpClearTarget.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpClearTarget.Controls.Add(Me.rdoSelectClear_Acs)
        Me.grpClearTarget.Controls.Add(Me.rdoAllClear_Acs)
        Me.grpClearTarget.Location = New System.Drawing.Point(18, 48)
        Me.grpClearTarget.Name = "grpClearTarget"
        Me.grpClearTarget.Size = New System.Drawing.Size(356, 91)
        Me.grpClearTarget.TabIndex = 20
        Me.grpClearTarget.TabStop = False
        Me.grpClearTarget.Text = "設定対象"
        '
        'rdoSelectClear_Acs
        '
        Me.rdoSelectClear_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoSelectClear_Acs.Checked = True
        Me.rdoSelectClear_Acs.Location = New System.Drawing.Point(8, 23)
        Me.rdoSelectClear_Acs.Name = "rdoSelectClear_Acs"
        Me.rdoSelectClear_Acs.Size = New System.Drawing.Size(340, 24)
        Me.rdoSelectClear_Acs.TabIndex = 10
        Me.rdoSelectClear_Acs.TabStop = True
        Me.rdoSelectClear_Acs.Text = "選択されているユーザのみ"
        '
        'rdoAllClear_Acs
        '
        Me.rdoAllClear_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoAllClear_Acs.Location = New System.Drawing.Point(8, 54)
        Me.rdoAllClear_Acs.Name = "rdoAllClear_Acs"
        Me.rdoAllClear_Acs.Size = New System.Drawing.Size(340, 24)
        Me.rdoAllClear_Acs.TabIndex = 11
        Me.rdoAllClear_Acs.Text = "全てのユーザ"
        '
        'lblCounterClear
        '
        Me.lblCounterClear.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCounterClear.Location = New System.Drawing.Point(18, 12)
        Me.lblCounterClear.Name = "lblCounterClear"
        Me.lblCounterClear.Size = New System.Drawing.Size(352, 23)
        Me.lblCounterClear.TabIndex = 17
        Me.lblCounterClear.Text = "ユーザのカウンタの一括クリア設定をします"
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.lnkHelp)
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 162)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(392, 44)
        Me.pnlButtons.TabIndex = 21
        '
        'lnkHelp
        '
        Me.lnkHelp.BackColor = System.Drawing.Color.Transparent
        Me.lnkHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lnkHelp.Location = New System.Drawing.Point(20, 14)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(100, 16)
        Me.lnkHelp.TabIndex = 22
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Tag = "02611"
        Me.lnkHelp.Text = "Help"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(160, 9)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(104, 26)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(268, 9)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(104, 26)
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "キャンセル"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "AdminToolHelp.chm"
        '
        'FCounterClear
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(392, 206)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.grpClearTarget)
        Me.Controls.Add(Me.lblCounterClear)
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/PSDA_1deviceClearCounter.html")
        Me.Name = "FCounterClear"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "FCounterClear"
        Me.grpClearTarget.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
