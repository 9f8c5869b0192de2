Namespace GUI.Common
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FFindKeyWord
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

    Friend WithEvents lblKeyWord_Acs As System.Windows.Forms.Label
    Friend WithEvents txtKeyWord As System.Windows.Forms.TextBox
    Friend WithEvents btnFind_AcsD As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblKeyWord_Acs = New System.Windows.Forms.Label
        Me.txtKeyWord = New System.Windows.Forms.TextBox
        Me.btnFind_AcsD = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'lblKeyWord_Acs
        '
        Me.lblKeyWord_Acs.Location = New System.Drawing.Point(12, 16)
        Me.lblKeyWord_Acs.Name = "lblKeyWord_Acs"
        Me.lblKeyWord_Acs.Size = New System.Drawing.Size(100, 20)
        Me.lblKeyWord_Acs.TabIndex = 0
        Me.lblKeyWord_Acs.Text = "キーワード:"
        Me.lblKeyWord_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtKeyWord
        '
        Me.txtKeyWord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKeyWord.Location = New System.Drawing.Point(116, 16)
        Me.txtKeyWord.Name = "txtKeyWord"
        Me.txtKeyWord.Size = New System.Drawing.Size(264, 20)
        Me.txtKeyWord.TabIndex = 1
        '
        'btnFind_AcsD
        '
        Me.btnFind_AcsD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFind_AcsD.Location = New System.Drawing.Point(196, 104)
        Me.btnFind_AcsD.Name = "btnFind_AcsD"
        Me.btnFind_AcsD.Size = New System.Drawing.Size(88, 23)
        Me.btnFind_AcsD.TabIndex = 2
        Me.btnFind_AcsD.Text = "次を検索"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(292, 104)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "閉じる"
        '
        'FFindKeyWord
        '
        Me.ClientSize = New System.Drawing.Size(392, 139)
        Me.Controls.Add(Me.lblKeyWord_Acs)
        Me.Controls.Add(Me.txtKeyWord)
        Me.Controls.Add(Me.btnFind_AcsD)
        Me.Controls.Add(Me.btnCancel)
        Me.Name = "FFindKeyWord"
        Me.Text = "検索"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
