Namespace GUI.MdiChild.AdminSetting.PowerManage.Template
Partial Class FNameSetting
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

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents txtTemplateName As GUI.UserComponent.PsaTextBox
    Friend WithEvents lblQueryString_Acs As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.txtTemplateName = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaTextBox(Me.components)
        Me.lblQueryString_Acs = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(148, 108)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(108, 23)
        Me.btnOK.TabIndex = 12
        Me.btnOK.Tag = "02020"
        Me.btnOK.Text = "OK"
        Me.ToolTip1.SetToolTip(Me.btnOK, "40030")
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(268, 108)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Tag = "02013"
        Me.btnCancel.Text = "キャンセル"
        Me.ToolTip1.SetToolTip(Me.btnCancel, "40082")
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ""
        '
        'lnkHelp
        '
        Me.lnkHelp.BackColor = System.Drawing.Color.Transparent
        Me.lnkHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lnkHelp.Location = New System.Drawing.Point(16, 112)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(100, 16)
        Me.lnkHelp.TabIndex = 14
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Tag = "02611"
        Me.lnkHelp.Text = "Help"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTemplateName
        '
        Me.txtTemplateName.Location = New System.Drawing.Point(16, 60)
        Me.txtTemplateName.MaxLength = 30
        Me.txtTemplateName.Name = "txtTemplateName"
        Me.txtTemplateName.Size = New System.Drawing.Size(360, 19)
        Me.txtTemplateName.TabIndex = 11
        Me.txtTemplateName.Text = ""
        '
        'lblQueryString_Acs
        '
        Me.lblQueryString_Acs.Location = New System.Drawing.Point(16, 28)
        Me.lblQueryString_Acs.Name = "lblQueryString_Acs"
        Me.lblQueryString_Acs.Size = New System.Drawing.Size(360, 28)
        Me.lblQueryString_Acs.TabIndex = 10
        Me.lblQueryString_Acs.Tag = "20191"
        Me.lblQueryString_Acs.Text = "テンプレート名"
        '
        'FNameSetting
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(392, 146)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.txtTemplateName)
        Me.Controls.Add(Me.lblQueryString_Acs)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/PSDA_1deviceAdminPowerWeek.html#TempName")
        Me.Name = "FNameSetting"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "FNameSetting"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
