Namespace GUI.Main
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FLoadConfirm
    Inherits System.Windows.Forms.Form

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblTitle As Label
    Friend WithEvents lblGroupLabel As Label
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnLoad_Acs As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents lblMfpAddressLabel As Label
    Friend WithEvents lblRegistnameLabel As Label
    Friend WithEvents lblGroup As TextBox
    Friend WithEvents lblRegistname As TextBox
    Friend WithEvents lblMfpAddress As TextBox
    Public WithEvents HelpProvider1 As HelpProvider
    Friend WithEvents lnkHelp As LinkLabel

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FLoadConfirm))
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblGroupLabel = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnLoad_Acs = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblMfpAddressLabel = New System.Windows.Forms.Label
        Me.lblRegistnameLabel = New System.Windows.Forms.Label
        Me.lblGroup = New System.Windows.Forms.TextBox
        Me.lblRegistname = New System.Windows.Forms.TextBox
        Me.lblMfpAddress = New System.Windows.Forms.TextBox
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(8, 16)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(457, 40)
        Me.lblTitle.TabIndex = 2
        Me.lblTitle.Text = "編集中のデータを破棄して、装置から読み込みますか？"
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
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(380, 72)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(82, 110)
        Me.PictureBox5.TabIndex = 23
        Me.PictureBox5.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(352, 284)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "キャンセル"
        Me.ToolTip1.SetToolTip(Me.btnCancel, "DRADEVIO.bt.psa.v2.Plugin.TigrisPhase1Plugin.GUI.Main.FrmLoadConfirm.btnCancel_ToolTip")
        '
        'btnLoad_Acs
        '
        Me.btnLoad_Acs.Location = New System.Drawing.Point(236, 284)
        Me.btnLoad_Acs.Name = "btnLoad_Acs"
        Me.btnLoad_Acs.Size = New System.Drawing.Size(108, 23)
        Me.btnLoad_Acs.TabIndex = 0
        Me.btnLoad_Acs.Text = "読込み(&L)"
        Me.ToolTip1.SetToolTip(Me.btnLoad_Acs, "DRADEVIO.bt.psa.v2.Plugin.TigrisPhase1Plugin.GUI.Main.FrmLoadConfirm.btnLoad_ToolTip")
        '
        'lblMfpAddressLabel
        '
        Me.lblMfpAddressLabel.Location = New System.Drawing.Point(8, 164)
        Me.lblMfpAddressLabel.Name = "lblMfpAddressLabel"
        Me.lblMfpAddressLabel.Size = New System.Drawing.Size(132, 20)
        Me.lblMfpAddressLabel.TabIndex = 7
        Me.lblMfpAddressLabel.Text = "装置アドレス:"
        Me.lblMfpAddressLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRegistnameLabel
        '
        Me.lblRegistnameLabel.Location = New System.Drawing.Point(8, 118)
        Me.lblRegistnameLabel.Name = "lblRegistnameLabel"
        Me.lblRegistnameLabel.Size = New System.Drawing.Size(132, 20)
        Me.lblRegistnameLabel.TabIndex = 5
        Me.lblRegistnameLabel.Text = "登録名:"
        Me.lblRegistnameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblGroup
        '
        Me.lblGroup.Location = New System.Drawing.Point(144, 72)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.ReadOnly = True
        Me.lblGroup.Size = New System.Drawing.Size(228, 19)
        Me.lblGroup.TabIndex = 4
        Me.lblGroup.Text = ""
        '
        'lblRegistname
        '
        Me.lblRegistname.Location = New System.Drawing.Point(144, 118)
        Me.lblRegistname.Name = "lblRegistname"
        Me.lblRegistname.ReadOnly = True
        Me.lblRegistname.Size = New System.Drawing.Size(228, 19)
        Me.lblRegistname.TabIndex = 6
        Me.lblRegistname.Text = ""
        '
        'lblMfpAddress
        '
        Me.lblMfpAddress.Location = New System.Drawing.Point(144, 164)
        Me.lblMfpAddress.Name = "lblMfpAddress"
        Me.lblMfpAddress.ReadOnly = True
        Me.lblMfpAddress.Size = New System.Drawing.Size(228, 19)
        Me.lblMfpAddress.TabIndex = 8
        Me.lblMfpAddress.Text = ""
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
        Me.lnkHelp.TabIndex = 24
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Tag = "02611"
        Me.lnkHelp.Text = "Help"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FLoadConfirm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(472, 326)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.lblMfpAddress)
        Me.Controls.Add(Me.lblRegistname)
        Me.Controls.Add(Me.lblGroup)
        Me.Controls.Add(Me.lblGroupLabel)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnLoad_Acs)
        Me.Controls.Add(Me.lblMfpAddressLabel)
        Me.Controls.Add(Me.lblRegistnameLabel)
        Me.Controls.Add(Me.lblTitle)
        Me.HelpProvider1.SetHelpKeyword(Me, "/data/PSDA_1deviceReload.html")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Name = "FLoadConfirm"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "FLoadConfirm"
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
