Namespace GUI.Setting.Address.UserControl
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCtlSizeSettingFrame
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents grpTitle_Acs As System.Windows.Forms.GroupBox
    Friend WithEvents ctlSize As UCtlSizeSetting
    Friend WithEvents chkSetting_Acs As System.Windows.Forms.CheckBox

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpTitle_Acs = New System.Windows.Forms.GroupBox
        Me.chkSetting_Acs = New System.Windows.Forms.CheckBox
        Me.ctlSize = New UCtlSizeSetting
        Me.grpTitle_Acs.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpTitle_Acs
        '
        Me.grpTitle_Acs.Controls.Add(Me.chkSetting_Acs)
        Me.grpTitle_Acs.Controls.Add(Me.ctlSize)
        Me.grpTitle_Acs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpTitle_Acs.Location = New System.Drawing.Point(0, 0)
        Me.grpTitle_Acs.Name = "grpTitle_Acs"
        Me.grpTitle_Acs.Size = New System.Drawing.Size(140, 60)
        Me.grpTitle_Acs.TabIndex = 0
        Me.grpTitle_Acs.TabStop = False
        Me.grpTitle_Acs.Text = "枠(&U)"
        '
        'chkSetting_Acs
        '
        Me.chkSetting_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSetting_Acs.Location = New System.Drawing.Point(12, 16)
        Me.chkSetting_Acs.Name = "chkSetting_Acs"
        Me.chkSetting_Acs.Size = New System.Drawing.Size(124, 20)
        Me.chkSetting_Acs.TabIndex = 0
        Me.chkSetting_Acs.Text = "CheckBox1"
        '
        'ctlSize
        '
        Me.ctlSize.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctlSize.Location = New System.Drawing.Point(12, 37)
        Me.ctlSize.Name = "ctlSize"
        Me.ctlSize.Size = New System.Drawing.Size(124, 22)
        Me.ctlSize.TabIndex = 1
        Me.ctlSize.UnitText = "inch"
        '
        'UCtlSizeSettingFrame
        '
        Me.Controls.Add(Me.grpTitle_Acs)
        Me.Name = "UCtlSizeSettingFrame"
        Me.Size = New System.Drawing.Size(140, 60)
        Me.grpTitle_Acs.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
