Namespace GUI.Main
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FWriteConfirm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblMfpAddressLabel As System.Windows.Forms.Label
    Friend WithEvents lblRegistnameLabel As System.Windows.Forms.Label
    Friend WithEvents lblGroupLabel As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents lblMfpAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblRegistname As System.Windows.Forms.TextBox
    Friend WithEvents lblGroup As System.Windows.Forms.TextBox
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FWriteConfirm))
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblMfpAddressLabel = New System.Windows.Forms.Label()
        Me.lblRegistnameLabel = New System.Windows.Forms.Label()
        Me.lblGroupLabel = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.lblMfpAddress = New System.Windows.Forms.TextBox()
        Me.lblRegistname = New System.Windows.Forms.TextBox()
        Me.lblGroup = New System.Windows.Forms.TextBox()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(380, 72)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(82, 110)
        Me.PictureBox5.TabIndex = 31
        Me.PictureBox5.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(8, 16)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(457, 40)
        Me.lblTitle.TabIndex = 2
        Me.lblTitle.Text = "編集中のデータを全て装置に書きこみますか？"
        '
        'lblMfpAddressLabel
        '
        Me.lblMfpAddressLabel.Location = New System.Drawing.Point(8, 162)
        Me.lblMfpAddressLabel.Name = "lblMfpAddressLabel"
        Me.lblMfpAddressLabel.Size = New System.Drawing.Size(132, 20)
        Me.lblMfpAddressLabel.TabIndex = 7
        Me.lblMfpAddressLabel.Text = "装置アドレス:"
        Me.lblMfpAddressLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRegistnameLabel
        '
        Me.lblRegistnameLabel.Location = New System.Drawing.Point(8, 116)
        Me.lblRegistnameLabel.Name = "lblRegistnameLabel"
        Me.lblRegistnameLabel.Size = New System.Drawing.Size(132, 20)
        Me.lblRegistnameLabel.TabIndex = 5
        Me.lblRegistnameLabel.Text = "登録名:"
        Me.lblRegistnameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblGroupLabel
        '
        Me.lblGroupLabel.Location = New System.Drawing.Point(8, 72)
        Me.lblGroupLabel.Name = "lblGroupLabel"
        Me.lblGroupLabel.Size = New System.Drawing.Size(132, 20)
        Me.lblGroupLabel.TabIndex = 3
        Me.lblGroupLabel.Text = "登録グループ:"
        Me.lblGroupLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(352, 284)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "キャンセル"
        Me.ToolTip1.SetToolTip(Me.btnCancel, "DRADEVIO.bt.psa.v2.Plugin.TigrisPhase1Plugin.GUI.Main.FrmWriteConfirm.btnCa" & _
                "ncel_ToolTip")
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(236, 284)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(108, 23)
        Me.btnWrite.TabIndex = 0
        Me.btnWrite.Text = "書きこみ"
        Me.ToolTip1.SetToolTip(Me.btnWrite, "DRADEVIO.bt.psa.v2.Plugin.TigrisPhase1Plugin.GUI.Main.FrmWriteConfirm.btnWr" & _
                "ite_ToolTip")
        '
        'lblMfpAddress
        '
        Me.lblMfpAddress.Location = New System.Drawing.Point(148, 162)
        Me.lblMfpAddress.Name = "lblMfpAddress"
        Me.lblMfpAddress.ReadOnly = True
        Me.lblMfpAddress.Size = New System.Drawing.Size(228, 19)
        Me.lblMfpAddress.TabIndex = 8
        Me.lblMfpAddress.Text = ""
        '
        'lblRegistname
        '
        Me.lblRegistname.Location = New System.Drawing.Point(148, 116)
        Me.lblRegistname.Name = "lblRegistname"
        Me.lblRegistname.ReadOnly = True
        Me.lblRegistname.Size = New System.Drawing.Size(228, 19)
        Me.lblRegistname.TabIndex = 6
        Me.lblRegistname.Text = ""
        '
        'lblGroup
        '
        Me.lblGroup.Location = New System.Drawing.Point(148, 72)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.ReadOnly = True
        Me.lblGroup.Size = New System.Drawing.Size(228, 19)
        Me.lblGroup.TabIndex = 4
        Me.lblGroup.Text = ""
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "AdminToolHelp.chm"
        '
        'lnkHelp
        '
        Me.lnkHelp.BackColor = System.Drawing.Color.Transparent
        Me.lnkHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lnkHelp.Location = New System.Drawing.Point(10, 288)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(100, 16)
        Me.lnkHelp.TabIndex = 32
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Tag = "02611"
        Me.lnkHelp.Text = "Help"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FWriteConfirm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(472, 326)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.lblMfpAddress)
        Me.Controls.Add(Me.lblRegistname)
        Me.Controls.Add(Me.lblGroup)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblMfpAddressLabel)
        Me.Controls.Add(Me.lblRegistnameLabel)
        Me.Controls.Add(Me.lblGroupLabel)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.PictureBox5)
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/PSDA_1deviceDataSetting.html")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Name = "FWriteConfirm"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "FWriteConfirm"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
