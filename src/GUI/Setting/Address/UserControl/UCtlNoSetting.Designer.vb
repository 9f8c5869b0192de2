Namespace GUI.Setting.Address.UserControl
Partial Class UCtlNoSetting
  Inherits System.Windows.Forms.UserControl

  'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Windows フォーム デザイナで必要です。
  Private components As System.ComponentModel.IContainer

  Friend WithEvents grpSetting As System.Windows.Forms.GroupBox

  'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
  'Windows フォーム デザイナを使用して変更できます。  
  'コード エディタを使って変更しないでください。
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.grpSetting = New System.Windows.Forms.GroupBox
    Me.SuspendLayout()
    '
    'grpSetting
    '
    Me.grpSetting.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.grpSetting.Location = New System.Drawing.Point(8, 4)
    Me.grpSetting.Name = "grpSetting"
    Me.grpSetting.Size = New System.Drawing.Size(576, 196)
    Me.grpSetting.TabIndex = 0
    Me.grpSetting.TabStop = False
    Me.grpSetting.Text = "設定内容"
    '
    'UCtlNoSetting
    '
    Me.Controls.Add(Me.grpSetting)
    Me.Name = "UCtlNoSetting"
    Me.Size = New System.Drawing.Size(592, 210)
    Me.ResumeLayout(False)

  End Sub

End Class
End Namespace
