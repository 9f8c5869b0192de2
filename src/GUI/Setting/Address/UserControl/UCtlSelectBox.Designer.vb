Namespace GUI.Setting.Address.UserControl
Partial Class UCtlSelectBox
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents grpSetting As System.Windows.Forms.GroupBox
    Friend WithEvents txtBox As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText
    Friend WithEvents rdoSelectList_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents lblTitleBoxID As System.Windows.Forms.Label
    Friend WithEvents btnBrowse_AcsD As System.Windows.Forms.Button
    Friend WithEvents rdoInputBox_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents btnUnSelect_Acs As System.Windows.Forms.Button
    Friend WithEvents lblTitleBoxName As System.Windows.Forms.Label
    Friend WithEvents lblTitleBoxName_Acs As System.Windows.Forms.Label
    Friend WithEvents lblBoxName As System.Windows.Forms.TextBox
    Friend WithEvents lblBoxID As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpSetting = New System.Windows.Forms.GroupBox()
        Me.lblBoxID = New System.Windows.Forms.TextBox()
        Me.lblBoxName = New System.Windows.Forms.TextBox()
        Me.lblTitleBoxName_Acs = New System.Windows.Forms.Label()
        Me.lblTitleBoxName = New System.Windows.Forms.Label()
        Me.btnUnSelect_Acs = New System.Windows.Forms.Button()
        Me.btnBrowse_AcsD = New System.Windows.Forms.Button()
        Me.lblTitleBoxID = New System.Windows.Forms.Label()
        Me.txtBox = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText()
        Me.rdoInputBox_Acs = New System.Windows.Forms.RadioButton()
        Me.rdoSelectList_Acs = New System.Windows.Forms.RadioButton()
        Me.grpSetting.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpSetting
        '
        Me.grpSetting.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSetting.Controls.Add(Me.lblBoxID)
        Me.grpSetting.Controls.Add(Me.lblBoxName)
        Me.grpSetting.Controls.Add(Me.lblTitleBoxName_Acs)
        Me.grpSetting.Controls.Add(Me.lblTitleBoxName)
        Me.grpSetting.Controls.Add(Me.btnUnSelect_Acs)
        Me.grpSetting.Controls.Add(Me.btnBrowse_AcsD)
        Me.grpSetting.Controls.Add(Me.lblTitleBoxID)
        Me.grpSetting.Controls.Add(Me.txtBox)
        Me.grpSetting.Controls.Add(Me.rdoInputBox_Acs)
        Me.grpSetting.Controls.Add(Me.rdoSelectList_Acs)
        Me.grpSetting.Location = New System.Drawing.Point(8, 4)
        Me.grpSetting.Name = "grpSetting"
        Me.grpSetting.Size = New System.Drawing.Size(576, 196)
        Me.grpSetting.TabIndex = 0
        Me.grpSetting.TabStop = False
        Me.grpSetting.Text = "ボックス宛先指定"
        '
        'lblBoxID
        '
        Me.lblBoxID.Location = New System.Drawing.Point(168, 44)
        Me.lblBoxID.Name = "lblBoxID"
        Me.lblBoxID.ReadOnly = True
        Me.lblBoxID.Size = New System.Drawing.Size(108, 19)
        Me.lblBoxID.TabIndex = 2
        Me.lblBoxID.Text = ""
        '
        'lblBoxName
        '
        Me.lblBoxName.Location = New System.Drawing.Point(168, 68)
        Me.lblBoxName.Name = "lblBoxName"
        Me.lblBoxName.ReadOnly = True
        Me.lblBoxName.Size = New System.Drawing.Size(372, 19)
        Me.lblBoxName.TabIndex = 4
        Me.lblBoxName.Text = ""
        '
        'lblTitleBoxName_Acs
        '
        Me.lblTitleBoxName_Acs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTitleBoxName_Acs.Location = New System.Drawing.Point(28, 152)
        Me.lblTitleBoxName_Acs.Name = "lblTitleBoxName_Acs"
        Me.lblTitleBoxName_Acs.Size = New System.Drawing.Size(136, 20)
        Me.lblTitleBoxName_Acs.TabIndex = 8
        Me.lblTitleBoxName_Acs.Text = "ボックス名"
        Me.lblTitleBoxName_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitleBoxName
        '
        Me.lblTitleBoxName.Location = New System.Drawing.Point(28, 68)
        Me.lblTitleBoxName.Name = "lblTitleBoxName"
        Me.lblTitleBoxName.Size = New System.Drawing.Size(136, 40)
        Me.lblTitleBoxName.TabIndex = 3
        Me.lblTitleBoxName.Text = "ボックス名"
        '
        'btnUnSelect_Acs
        '
        Me.btnUnSelect_Acs.Location = New System.Drawing.Point(289, 96)
        Me.btnUnSelect_Acs.Name = "btnUnSelect_Acs"
        Me.btnUnSelect_Acs.Size = New System.Drawing.Size(119, 23)
        Me.btnUnSelect_Acs.TabIndex = 6
        Me.btnUnSelect_Acs.Text = "解除"
        '
        'btnBrowse_AcsD
        '
        Me.btnBrowse_AcsD.Location = New System.Drawing.Point(168, 96)
        Me.btnBrowse_AcsD.Name = "btnBrowse_AcsD"
        Me.btnBrowse_AcsD.Size = New System.Drawing.Size(116, 23)
        Me.btnBrowse_AcsD.TabIndex = 5
        Me.btnBrowse_AcsD.Text = "参照"
        '
        'lblTitleBoxID
        '
        Me.lblTitleBoxID.Location = New System.Drawing.Point(28, 44)
        Me.lblTitleBoxID.Name = "lblTitleBoxID"
        Me.lblTitleBoxID.Size = New System.Drawing.Size(136, 20)
        Me.lblTitleBoxID.TabIndex = 1
        Me.lblTitleBoxID.Text = "ボックスNo."
        Me.lblTitleBoxID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBox
        '
        Me.txtBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBox.Location = New System.Drawing.Point(168, 152)
        Me.txtBox.MaxLength = 32767
        Me.txtBox.Name = "txtBox"
        Me.txtBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtBox.Size = New System.Drawing.Size(396, 20)
        Me.txtBox.SupplementText = "Label1"
        Me.txtBox.TabIndex = 9
        '
        'rdoInputBox_Acs
        '
        Me.rdoInputBox_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoInputBox_Acs.Location = New System.Drawing.Point(12, 128)
        Me.rdoInputBox_Acs.Name = "rdoInputBox_Acs"
        Me.rdoInputBox_Acs.Size = New System.Drawing.Size(552, 20)
        Me.rdoInputBox_Acs.TabIndex = 7
        Me.rdoInputBox_Acs.Text = "共有ボックスを自動作成"
        '
        'rdoSelectList_Acs
        '
        Me.rdoSelectList_Acs.Location = New System.Drawing.Point(12, 20)
        Me.rdoSelectList_Acs.Name = "rdoSelectList_Acs"
        Me.rdoSelectList_Acs.Size = New System.Drawing.Size(552, 20)
        Me.rdoSelectList_Acs.TabIndex = 0
        Me.rdoSelectList_Acs.Text = "ボックス一覧から選択"
        '
        'UCtlSelectBox
        '
        Me.Controls.Add(Me.grpSetting)
        Me.Name = "UCtlSelectBox"
        Me.Size = New System.Drawing.Size(592, 210)
        Me.grpSetting.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
