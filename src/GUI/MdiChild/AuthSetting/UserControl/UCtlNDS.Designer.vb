Namespace GUI.MdiChild.AuthSetting.UserControl
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCtlNDS
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblDetail As System.Windows.Forms.TextBox
    Friend WithEvents pctInformation As System.Windows.Forms.PictureBox
    Friend WithEvents txtTreeData As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText
    Friend WithEvents lblTreeTitle As System.Windows.Forms.Label
    Friend WithEvents txtContextData As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText
    Friend WithEvents lblContextTitle As System.Windows.Forms.Label

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UCtlNDS))
        Me.txtTreeData = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText()
        Me.lblDetail = New System.Windows.Forms.TextBox()
        Me.pctInformation = New System.Windows.Forms.PictureBox()
        Me.lblTreeTitle = New System.Windows.Forms.Label()
        Me.txtContextData = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText()
        Me.lblContextTitle = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtTreeData
        '
        Me.txtTreeData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTreeData.Location = New System.Drawing.Point(164, 12)
        Me.txtTreeData.MaxLength = 32767
        Me.txtTreeData.Name = "txtTreeData"
        Me.txtTreeData.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtTreeData.Size = New System.Drawing.Size(316, 20)
        Me.txtTreeData.SupplementText = "Label1"
        Me.txtTreeData.TabIndex = 1
        '
        'lblDetail
        '
        Me.lblDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDetail.BackColor = System.Drawing.SystemColors.Control
        Me.lblDetail.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblDetail.Location = New System.Drawing.Point(40, 76)
        Me.lblDetail.Multiline = True
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.ReadOnly = True
        Me.lblDetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblDetail.Size = New System.Drawing.Size(440, 116)
        Me.lblDetail.TabIndex = 4
        Me.lblDetail.Text = ""
        '
        'pctInformation
        '
        Me.pctInformation.Image = CType(resources.GetObject("pctInformation.Image"), System.Drawing.Image)
        Me.pctInformation.Location = New System.Drawing.Point(16, 76)
        Me.pctInformation.Name = "pctInformation"
        Me.pctInformation.Size = New System.Drawing.Size(16, 16)
        Me.pctInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctInformation.TabIndex = 72
        Me.pctInformation.TabStop = False
        '
        'lblTreeTitle
        '
        Me.lblTreeTitle.Location = New System.Drawing.Point(16, 9)
        Me.lblTreeTitle.Name = "lblTreeTitle"
        Me.lblTreeTitle.Size = New System.Drawing.Size(144, 28)
        Me.lblTreeTitle.TabIndex = 0
        Me.lblTreeTitle.Text = "Label1ggggggggggggggggggggggggg"
        '
        'txtContextData
        '
        Me.txtContextData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtContextData.Location = New System.Drawing.Point(164, 41)
        Me.txtContextData.MaxLength = 32767
        Me.txtContextData.Name = "txtContextData"
        Me.txtContextData.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtContextData.Size = New System.Drawing.Size(316, 20)
        Me.txtContextData.SupplementText = "Label1"
        Me.txtContextData.TabIndex = 3
        '
        'lblContextTitle
        '
        Me.lblContextTitle.Location = New System.Drawing.Point(16, 41)
        Me.lblContextTitle.Name = "lblContextTitle"
        Me.lblContextTitle.Size = New System.Drawing.Size(144, 28)
        Me.lblContextTitle.TabIndex = 2
        Me.lblContextTitle.Text = "Label1"
        '
        'UCtlNDS
        '
        Me.Controls.Add(Me.lblContextTitle)
        Me.Controls.Add(Me.txtContextData)
        Me.Controls.Add(Me.txtTreeData)
        Me.Controls.Add(Me.lblDetail)
        Me.Controls.Add(Me.pctInformation)
        Me.Controls.Add(Me.lblTreeTitle)
        Me.Name = "UCtlNDS"
        Me.Size = New System.Drawing.Size(496, 204)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
