Namespace GUI.Setting.Address.PrefixSuffix
Partial Class FSingleEdit
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents ttpEdit As System.Windows.Forms.ToolTip
    Friend WithEvents lblNo As System.Windows.Forms.Label
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblNumber As System.Windows.Forms.Label
    Friend WithEvents txtPrefix As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText
    Friend WithEvents txtSuffix As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText
    Friend WithEvents lblSuffix_Acs As System.Windows.Forms.Label
    Friend WithEvents lblPrefix_Acs As System.Windows.Forms.Label
    Friend WithEvents lblNecessary As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ttpEdit = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblSuffix_Acs = New System.Windows.Forms.Label
        Me.lblPrefix_Acs = New System.Windows.Forms.Label
        Me.lblNumber = New System.Windows.Forms.Label
        Me.lblNo = New System.Windows.Forms.Label
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.txtPrefix = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText
        Me.txtSuffix = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText
        Me.lblNecessary = New System.Windows.Forms.Label
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSuffix_Acs
        '
        Me.lblSuffix_Acs.Location = New System.Drawing.Point(8, 92)
        Me.lblSuffix_Acs.Name = "lblSuffix_Acs"
        Me.lblSuffix_Acs.Size = New System.Drawing.Size(104, 20)
        Me.lblSuffix_Acs.TabIndex = 4
        Me.lblSuffix_Acs.Text = "Suffix:"
        Me.lblSuffix_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrefix_Acs
        '
        Me.lblPrefix_Acs.Location = New System.Drawing.Point(8, 54)
        Me.lblPrefix_Acs.Name = "lblPrefix_Acs"
        Me.lblPrefix_Acs.Size = New System.Drawing.Size(104, 20)
        Me.lblPrefix_Acs.TabIndex = 2
        Me.lblPrefix_Acs.Text = "Prefix:"
        Me.lblPrefix_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNumber
        '
        Me.lblNumber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNumber.Location = New System.Drawing.Point(116, 14)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(100, 20)
        Me.lblNumber.TabIndex = 1
        Me.lblNumber.Text = "1"
        Me.lblNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNo
        '
        Me.lblNo.Location = New System.Drawing.Point(8, 14)
        Me.lblNo.Name = "lblNo"
        Me.lblNo.Size = New System.Drawing.Size(104, 25)
        Me.lblNo.TabIndex = 0
        Me.lblNo.Text = "No."
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.lnkHelp)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 162)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(392, 44)
        Me.pnlButtons.TabIndex = 7
        '
        'lnkHelp
        '
        Me.lnkHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkHelp.BackColor = System.Drawing.Color.Transparent
        Me.lnkHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lnkHelp.Location = New System.Drawing.Point(11, 16)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(117, 16)
        Me.lnkHelp.TabIndex = 2
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Tag = "02611"
        Me.lnkHelp.Text = "Help"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(272, 11)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Tag = "02124"
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(156, 11)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(108, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Tag = "02274"
        Me.btnOK.Text = "OK"
        '
        'txtPrefix
        '
        Me.txtPrefix.Location = New System.Drawing.Point(116, 56)
        Me.txtPrefix.MaxLength = 32767
        Me.txtPrefix.Name = "txtPrefix"
        Me.txtPrefix.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtPrefix.Size = New System.Drawing.Size(268, 20)
        Me.txtPrefix.SupplementText = "Label1"
        Me.txtPrefix.TabIndex = 3
        '
        'txtSuffix
        '
        Me.txtSuffix.Location = New System.Drawing.Point(116, 92)
        Me.txtSuffix.MaxLength = 32767
        Me.txtSuffix.Name = "txtSuffix"
        Me.txtSuffix.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtSuffix.Size = New System.Drawing.Size(268, 20)
        Me.txtSuffix.SupplementText = "Label1"
        Me.txtSuffix.TabIndex = 5
        '
        'lblNecessary
        '
        Me.lblNecessary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNecessary.Location = New System.Drawing.Point(8, 140)
        Me.lblNecessary.Name = "lblNecessary"
        Me.lblNecessary.Size = New System.Drawing.Size(372, 16)
        Me.lblNecessary.TabIndex = 6
        Me.lblNecessary.Tag = "40689"
        Me.lblNecessary.Text = "AboutNecessary"
        Me.lblNecessary.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FSingleEdit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(392, 206)
        Me.Controls.Add(Me.lblNecessary)
        Me.Controls.Add(Me.txtSuffix)
        Me.Controls.Add(Me.txtPrefix)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.lblSuffix_Acs)
        Me.Controls.Add(Me.lblPrefix_Acs)
        Me.Controls.Add(Me.lblNumber)
        Me.Controls.Add(Me.lblNo)
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/ABU2_addressPrefix.html")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Name = "FSingleEdit"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "FSingleEdit"
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
