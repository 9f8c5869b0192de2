Namespace GUI.MdiChild.AddressSetting
Partial Class MfpAddressInfo

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblAddressInfo As System.Windows.Forms.Label
    Friend WithEvents lstAddressInfo As System.Windows.Forms.ListView

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblAddressInfo = New System.Windows.Forms.Label
        Me.lstAddressInfo = New System.Windows.Forms.ListView
        Me.SuspendLayout()
        '
        'lblAddressInfo
        '
        Me.lblAddressInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAddressInfo.Location = New System.Drawing.Point(0, 0)
        Me.lblAddressInfo.Name = "lblAddressInfo"
        Me.lblAddressInfo.Size = New System.Drawing.Size(529, 24)
        Me.lblAddressInfo.TabIndex = 0
        Me.lblAddressInfo.Text = "アドレス帳情報:"
        '
        'lstAddressInfo
        '
        Me.lstAddressInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstAddressInfo.Location = New System.Drawing.Point(0, 24)
        Me.lstAddressInfo.Name = "lstAddressInfo"
        Me.lstAddressInfo.Size = New System.Drawing.Size(529, 405)
        Me.lstAddressInfo.TabIndex = 1
        '
        'MfpAddressInfo
        '
        Me.Controls.Add(Me.lstAddressInfo)
        Me.Controls.Add(Me.lblAddressInfo)
        Me.Name = "MfpAddressInfo"
        Me.Size = New System.Drawing.Size(529, 429)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
