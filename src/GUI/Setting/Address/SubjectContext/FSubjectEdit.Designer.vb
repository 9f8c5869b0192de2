Namespace GUI.Setting.Address.SubjectContext
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FSubjectEdit
    Inherits System.Windows.Forms.Form

    'Form 已覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblNecessary As System.Windows.Forms.Label
    Friend WithEvents txtMailInfo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblTitle_Acs As System.Windows.Forms.Label
    Friend WithEvents lblNumber As System.Windows.Forms.Label
    Friend WithEvents ttlMailAddInfo As System.Windows.Forms.ToolTip
    Friend WithEvents lblMailNo As System.Windows.Forms.Label
    Friend WithEvents hlpMailAddInfo As System.Windows.Forms.HelpProvider
    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改
    '請不要使用程式碼編輯器進行修改
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        lblNecessary = New System.Windows.Forms.Label()
        txtMailInfo = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText()
        pnlButtons = New System.Windows.Forms.Panel()
        btnOK = New System.Windows.Forms.Button()
        lnkHelp = New System.Windows.Forms.LinkLabel()
        btnCancel = New System.Windows.Forms.Button()
        lblTitle_Acs = New System.Windows.Forms.Label()
        lblNumber = New System.Windows.Forms.Label()
        ttlMailAddInfo = New System.Windows.Forms.ToolTip(components)
        lblMailNo = New System.Windows.Forms.Label()
        hlpMailAddInfo = New System.Windows.Forms.HelpProvider()
        pnlButtons.SuspendLayout()
        SuspendLayout()
        '
        'lblNecessary
        '
        lblNecessary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lblNecessary.Location = New System.Drawing.Point(8, 80)
        lblNecessary.Name = "lblNecessary"
        lblNecessary.Size = New System.Drawing.Size(372, 16)
        lblNecessary.TabIndex = 10
        lblNecessary.Tag = "40689"
        lblNecessary.Text = "AboutNecessary"
        lblNecessary.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMailInfo
        '
        txtMailInfo.Location = New System.Drawing.Point(116, 48)
        txtMailInfo.MaxLength = 32767
        txtMailInfo.Name = "txtMailInfo"
        txtMailInfo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        txtMailInfo.Size = New System.Drawing.Size(268, 20)
        txtMailInfo.SupplementText = "Label1"
        txtMailInfo.TabIndex = 9
        '
        'pnlButtons
        '
        pnlButtons.Controls.Add(btnOK)
        pnlButtons.Controls.Add(lnkHelp)
        pnlButtons.Controls.Add(btnCancel)
        pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        pnlButtons.Location = New System.Drawing.Point(0, 102)
        pnlButtons.Name = "pnlButtons"
        pnlButtons.Size = New System.Drawing.Size(392, 44)
        pnlButtons.TabIndex = 11
        '
        'btnOK
        '
        btnOK.Location = New System.Drawing.Point(160, 11)
        btnOK.Name = "btnOK"
        btnOK.Size = New System.Drawing.Size(108, 23)
        btnOK.TabIndex = 0
        btnOK.Tag = "02274"
        btnOK.Text = "OK"
        '
        'lnkHelp
        '
        lnkHelp.Anchor = System.Windows.Forms.AnchorStyles.None
        lnkHelp.BackColor = System.Drawing.Color.Transparent
        lnkHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        lnkHelp.Location = New System.Drawing.Point(11, 16)
        lnkHelp.Name = "lnkHelp"
        lnkHelp.Size = New System.Drawing.Size(117, 16)
        lnkHelp.TabIndex = 2
        lnkHelp.TabStop = True
        lnkHelp.Tag = "02611"
        lnkHelp.Text = "Help"
        lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        btnCancel.Location = New System.Drawing.Point(272, 11)
        btnCancel.Name = "btnCancel"
        btnCancel.Size = New System.Drawing.Size(108, 23)
        btnCancel.TabIndex = 1
        btnCancel.Tag = "02124"
        btnCancel.Text = "Cancel"
        '
        'lblTitle_Acs
        '
        lblTitle_Acs.Location = New System.Drawing.Point(8, 48)
        lblTitle_Acs.Name = "lblTitle_Acs"
        lblTitle_Acs.Size = New System.Drawing.Size(104, 25)
        lblTitle_Acs.TabIndex = 8
        lblTitle_Acs.Text = "本文:"
        '
        'lblNumber
        '
        lblNumber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblNumber.Location = New System.Drawing.Point(116, 16)
        lblNumber.Name = "lblNumber"
        lblNumber.Size = New System.Drawing.Size(100, 20)
        lblNumber.TabIndex = 7
        lblNumber.Text = "1"
        lblNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMailNo
        '
        lblMailNo.Location = New System.Drawing.Point(8, 16)
        lblMailNo.Name = "lblMailNo"
        lblMailNo.Size = New System.Drawing.Size(104, 20)
        lblMailNo.TabIndex = 6
        lblMailNo.Text = "No."
        lblMailNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FSubjectEdit
        '
        AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        ClientSize = New System.Drawing.Size(392, 146)
        Controls.Add(pnlButtons)
        Controls.Add(lblTitle_Acs)
        Controls.Add(lblNumber)
        Controls.Add(lblMailNo)
        Controls.Add(lblNecessary)
        Controls.Add(txtMailInfo)
        hlpMailAddInfo.SetHelpKeyword(Me, "/data/ABU2_addressTitle.html")
        Name = "FSubjectEdit"
        hlpMailAddInfo.SetShowHelp(Me, True)
        Text = "FSubjectEdit"
        pnlButtons.ResumeLayout(False)
        ResumeLayout(False)

    End Sub

End Class
End Namespace
