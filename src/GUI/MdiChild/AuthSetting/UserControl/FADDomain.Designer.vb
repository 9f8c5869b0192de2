Namespace GUI.MdiChild.AuthSetting.UserControl
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FADDomain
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
    Friend WithEvents btnDefaultSetting_Acs As System.Windows.Forms.Button
    Friend WithEvents lblList_Acs As System.Windows.Forms.Label
    Friend WithEvents lblDomainName_Acs As System.Windows.Forms.Label
    Friend WithEvents lblTextDefault As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ttpEdit As System.Windows.Forms.ToolTip
    Friend WithEvents lstData As System.Windows.Forms.ListView
    Friend WithEvents txtDomainName As System.Windows.Forms.TextBox
    Friend WithEvents btnDelete_Acs As System.Windows.Forms.Button
    Friend WithEvents lblNumber As System.Windows.Forms.Label
    Friend WithEvents lblNo As System.Windows.Forms.Label

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FADDomain))
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lstData = New System.Windows.Forms.ListView
        Me.lblList_Acs = New System.Windows.Forms.Label
        Me.btnDefaultSetting_Acs = New System.Windows.Forms.Button
        Me.lblDomainName_Acs = New System.Windows.Forms.Label
        Me.txtDomainName = New System.Windows.Forms.TextBox
        Me.lblTextDefault = New System.Windows.Forms.Label
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.ttpEdit = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnDelete_Acs = New System.Windows.Forms.Button
        Me.lblNumber = New System.Windows.Forms.Label
        Me.lblNo = New System.Windows.Forms.Label
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.lnkHelp)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 362)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(592, 44)
        Me.pnlButtons.TabIndex = 8
        '
        'lnkHelp
        '
        Me.lnkHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkHelp.BackColor = System.Drawing.Color.Transparent
        Me.lnkHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lnkHelp.Location = New System.Drawing.Point(11, 16)
        Me.lnkHelp.Name = "lnkHelp"
        Me.HelpProvider1.SetShowHelp(Me.lnkHelp, False)
        Me.lnkHelp.Size = New System.Drawing.Size(117, 16)
        Me.lnkHelp.TabIndex = 2
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Tag = "02611"
        Me.lnkHelp.Text = "Help"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(476, 12)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Tag = "02124"
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(360, 12)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(108, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Tag = "02274"
        Me.btnOK.Text = "OK"
        '
        'lstData
        '
        Me.lstData.Location = New System.Drawing.Point(8, 36)
        Me.lstData.Name = "lstData"
        Me.lstData.Size = New System.Drawing.Size(428, 232)
        Me.lstData.TabIndex = 1
        '
        'lblList_Acs
        '
        Me.lblList_Acs.Location = New System.Drawing.Point(8, 12)
        Me.lblList_Acs.Name = "lblList_Acs"
        Me.lblList_Acs.Size = New System.Drawing.Size(420, 20)
        Me.lblList_Acs.TabIndex = 0
        Me.lblList_Acs.Text = "ドメイン一覧"
        '
        'btnDefaultSetting_Acs
        '
        Me.btnDefaultSetting_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDefaultSetting_Acs.Image = CType(resources.GetObject("btnDefaultSetting_Acs.Image"), System.Drawing.Image)
        Me.btnDefaultSetting_Acs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDefaultSetting_Acs.Location = New System.Drawing.Point(442, 37)
        Me.btnDefaultSetting_Acs.Name = "btnDefaultSetting_Acs"
        Me.btnDefaultSetting_Acs.Size = New System.Drawing.Size(144, 29)
        Me.btnDefaultSetting_Acs.TabIndex = 5
        Me.btnDefaultSetting_Acs.Text = "デフォルト設定"
        '
        'lblDomainName_Acs
        '
        Me.lblDomainName_Acs.Location = New System.Drawing.Point(8, 308)
        Me.lblDomainName_Acs.Name = "lblDomainName_Acs"
        Me.lblDomainName_Acs.Size = New System.Drawing.Size(428, 20)
        Me.lblDomainName_Acs.TabIndex = 2
        Me.lblDomainName_Acs.Text = "ドメイン名"
        Me.lblDomainName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDomainName
        '
        Me.txtDomainName.Location = New System.Drawing.Point(8, 333)
        Me.txtDomainName.Name = "txtDomainName"
        Me.txtDomainName.Size = New System.Drawing.Size(428, 19)
        Me.txtDomainName.TabIndex = 3
        Me.txtDomainName.Text = ""
        '
        'lblTextDefault
        '
        Me.lblTextDefault.Location = New System.Drawing.Point(432, 12)
        Me.lblTextDefault.Name = "lblTextDefault"
        Me.lblTextDefault.Size = New System.Drawing.Size(156, 20)
        Me.lblTextDefault.TabIndex = 4
        Me.lblTextDefault.Text = "*:デフォルト"
        '
        'btnDelete_Acs
        '
        Me.btnDelete_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete_Acs.Image = CType(resources.GetObject("btnDelete_Acs.Image"), System.Drawing.Image)
        Me.btnDelete_Acs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete_Acs.Location = New System.Drawing.Point(442, 72)
        Me.btnDelete_Acs.Name = "btnDelete_Acs"
        Me.btnDelete_Acs.Size = New System.Drawing.Size(144, 29)
        Me.btnDelete_Acs.TabIndex = 6
        Me.btnDelete_Acs.Text = "消去"
        '
        'lblNumber
        '
        Me.lblNumber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNumber.Location = New System.Drawing.Point(118, 280)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(100, 20)
        Me.lblNumber.TabIndex = 10
        Me.lblNumber.Text = "1"
        Me.lblNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNo
        '
        Me.lblNo.Location = New System.Drawing.Point(10, 280)
        Me.lblNo.Name = "lblNo"
        Me.lblNo.Size = New System.Drawing.Size(104, 20)
        Me.lblNo.TabIndex = 9
        Me.lblNo.Text = "No."
        Me.lblNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FADDomain
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(592, 406)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblNumber)
        Me.Controls.Add(Me.lblNo)
        Me.Controls.Add(Me.btnDelete_Acs)
        Me.Controls.Add(Me.lblTextDefault)
        Me.Controls.Add(Me.txtDomainName)
        Me.Controls.Add(Me.lblDomainName_Acs)
        Me.Controls.Add(Me.btnDefaultSetting_Acs)
        Me.Controls.Add(Me.lblList_Acs)
        Me.Controls.Add(Me.lstData)
        Me.Controls.Add(Me.pnlButtons)
        Me.HelpProvider1.SetHelpKeyword(Me, "data/PSDA_1deviceAuthSetting.html#AD")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FADDomain"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FADDomain"
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
