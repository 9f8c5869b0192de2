Namespace GUI.Setting.Address.SpeedDial
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMultiEdit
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

    Friend WithEvents chkWellUse_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents lblSpeedDialMultiEditExplain As System.Windows.Forms.Label
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pnlButtons_No As System.Windows.Forms.Panel
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Protected WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents cmbSearchKey As System.Windows.Forms.ComboBox
    Friend WithEvents lblSearchKey_Acs As System.Windows.Forms.Label

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cmbSearchKey = New System.Windows.Forms.ComboBox
        Me.lblSearchKey_Acs = New System.Windows.Forms.Label
        Me.chkWellUse_Acs = New System.Windows.Forms.CheckBox
        Me.lblSpeedDialMultiEditExplain = New System.Windows.Forms.Label
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlButtons_No = New System.Windows.Forms.Panel
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.pnlButtons_No.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbSearchKey
        '
        Me.cmbSearchKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSearchKey.Location = New System.Drawing.Point(120, 84)
        Me.cmbSearchKey.Name = "cmbSearchKey"
        Me.cmbSearchKey.Size = New System.Drawing.Size(148, 20)
        Me.cmbSearchKey.TabIndex = 2
        '
        'lblSearchKey_Acs
        '
        Me.lblSearchKey_Acs.Location = New System.Drawing.Point(12, 84)
        Me.lblSearchKey_Acs.Name = "lblSearchKey_Acs"
        Me.lblSearchKey_Acs.Size = New System.Drawing.Size(104, 20)
        Me.lblSearchKey_Acs.TabIndex = 1
        Me.lblSearchKey_Acs.Tag = "20688"
        Me.lblSearchKey_Acs.Text = "Search Key"
        Me.lblSearchKey_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkWellUse_Acs
        '
        Me.chkWellUse_Acs.Location = New System.Drawing.Point(272, 84)
        Me.chkWellUse_Acs.Name = "chkWellUse_Acs"
        Me.chkWellUse_Acs.Size = New System.Drawing.Size(112, 19)
        Me.chkWellUse_Acs.TabIndex = 3
        Me.chkWellUse_Acs.Tag = "20689"
        Me.chkWellUse_Acs.Text = "well use"
        '
        'lblSpeedDialMultiEditExplain
        '
        Me.lblSpeedDialMultiEditExplain.Location = New System.Drawing.Point(12, 16)
        Me.lblSpeedDialMultiEditExplain.Name = "lblSpeedDialMultiEditExplain"
        Me.lblSpeedDialMultiEditExplain.Size = New System.Drawing.Size(368, 44)
        Me.lblSpeedDialMultiEditExplain.TabIndex = 0
        Me.lblSpeedDialMultiEditExplain.Tag = "20687"
        Me.lblSpeedDialMultiEditExplain.Text = "Please choose from a list the abbriviated address registered into a group destina" & _
            "tion. When you attach a name to a group destination , please input a group name."
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ""
        '
        'pnlButtons_No
        '
        Me.pnlButtons_No.Controls.Add(Me.lnkHelp)
        Me.pnlButtons_No.Controls.Add(Me.btnCancel)
        Me.pnlButtons_No.Controls.Add(Me.btnOK)
        Me.pnlButtons_No.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons_No.Location = New System.Drawing.Point(0, 162)
        Me.pnlButtons_No.Name = "pnlButtons_No"
        Me.pnlButtons_No.Size = New System.Drawing.Size(392, 44)
        Me.pnlButtons_No.TabIndex = 4
        '
        'lnkHelp
        '
        Me.lnkHelp.BackColor = System.Drawing.Color.Transparent
        Me.lnkHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lnkHelp.Location = New System.Drawing.Point(12, 16)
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
        Me.btnCancel.Location = New System.Drawing.Point(272, 12)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Tag = ""
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOK.Location = New System.Drawing.Point(156, 12)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(108, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Tag = ""
        Me.btnOK.Text = "OK"
        '
        'FMultiEdit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(392, 206)
        Me.Controls.Add(Me.pnlButtons_No)
        Me.Controls.Add(Me.lblSearchKey_Acs)
        Me.Controls.Add(Me.chkWellUse_Acs)
        Me.Controls.Add(Me.lblSpeedDialMultiEditExplain)
        Me.Controls.Add(Me.cmbSearchKey)
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/ABU2_addressEdit.html")
        Me.Name = "FMultiEdit"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "FMultiEdit"
        Me.pnlButtons_No.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
