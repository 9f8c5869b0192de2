Namespace GUI.Setting.Address.UserControl
Partial Class UCtlIfax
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

  Friend WithEvents lblAddress_Acs As System.Windows.Forms.Label
  Friend WithEvents grpSetting As System.Windows.Forms.GroupBox
  Friend WithEvents txtAddress As UserComponent.PsaInputText

  'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
  'Windows フォーム デザイナを使用して変更できます。  
  'コード エディタを使って変更しないでください。
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.grpSetting = New System.Windows.Forms.GroupBox()
    Me.lblAddress_Acs = New System.Windows.Forms.Label()
    Me.txtAddress = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText()
    Me.grpSetting.SuspendLayout()
    Me.SuspendLayout()
    '
    'grpSetting
    '
    Me.grpSetting.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.grpSetting.Controls.Add(Me.txtAddress)
    Me.grpSetting.Controls.Add(Me.lblAddress_Acs)
    Me.grpSetting.Location = New System.Drawing.Point(8, 4)
    Me.grpSetting.Name = "grpSetting"
    Me.grpSetting.Size = New System.Drawing.Size(576, 196)
    Me.grpSetting.TabIndex = 0
    Me.grpSetting.TabStop = False
    Me.grpSetting.Text = "インターネットファクス設定"
    '
    'lblAddress_Acs
    '
    Me.lblAddress_Acs.Location = New System.Drawing.Point(16, 24)
    Me.lblAddress_Acs.Name = "lblAddress_Acs"
    Me.lblAddress_Acs.Size = New System.Drawing.Size(136, 20)
    Me.lblAddress_Acs.TabIndex = 0
    Me.lblAddress_Acs.Text = "E-mailアドレス:"
    Me.lblAddress_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'txtAddress
    '
    Me.txtAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtAddress.Location = New System.Drawing.Point(156, 24)
    Me.txtAddress.MaxLength = 32767
    Me.txtAddress.Name = "txtAddress"
    Me.txtAddress.Size = New System.Drawing.Size(404, 20)
    Me.txtAddress.SupplementText = "Label1"
    Me.txtAddress.TabIndex = 1
    '
    'UCtlIfax
    '
    Me.Controls.Add(Me.grpSetting)
    Me.Name = "UCtlIfax"
    Me.Size = New System.Drawing.Size(592, 210)
    Me.grpSetting.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

End Class
End Namespace
