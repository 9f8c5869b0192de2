Namespace GUI.Main.ChangeCounterArea
Partial Class ChangeCounterAreaCompletePanel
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblUserBefore = New System.Windows.Forms.Label
        Me.lblUserBeforeCount_No = New System.Windows.Forms.Label
        Me.lblUserAfterCount_No = New System.Windows.Forms.Label
        Me.lblUserAfter = New System.Windows.Forms.Label
        Me.lblUserCountRange_No = New System.Windows.Forms.Label
        Me.grpUser = New System.Windows.Forms.GroupBox
        Me.grpTrack = New System.Windows.Forms.GroupBox
        Me.lblTrackBefore = New System.Windows.Forms.Label
        Me.lblTrackBeforeCount_No = New System.Windows.Forms.Label
        Me.lblTrackAfterCount_No = New System.Windows.Forms.Label
        Me.lblTrackAfter = New System.Windows.Forms.Label
        Me.lblTrackCountRange_No = New System.Windows.Forms.Label
        Me.lblMaxEntry = New System.Windows.Forms.Label
        Me.lblMaxEntryCount_No = New System.Windows.Forms.Label
        Me.lblResult_No = New System.Windows.Forms.Label
        Me.btnLog_Acs = New System.Windows.Forms.Button
        Me.pnlResult = New System.Windows.Forms.Panel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpUser.SuspendLayout()
        Me.grpTrack.SuspendLayout()
        Me.pnlResult.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblUserBefore
        '
        Me.lblUserBefore.Location = New System.Drawing.Point(9, 26)
        Me.lblUserBefore.Name = "lblUserBefore"
        Me.lblUserBefore.Size = New System.Drawing.Size(145, 38)
        Me.lblUserBefore.TabIndex = 1
        Me.lblUserBefore.Text = "変更前:"
        '
        'lblUserBeforeCount_No
        '
        Me.lblUserBeforeCount_No.Location = New System.Drawing.Point(158, 26)
        Me.lblUserBeforeCount_No.Name = "lblUserBeforeCount_No"
        Me.lblUserBeforeCount_No.Size = New System.Drawing.Size(36, 38)
        Me.lblUserBeforeCount_No.TabIndex = 2
        Me.lblUserBeforeCount_No.Text = "999"
        Me.lblUserBeforeCount_No.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUserAfterCount_No
        '
        Me.lblUserAfterCount_No.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblUserAfterCount_No.Location = New System.Drawing.Point(158, 67)
        Me.lblUserAfterCount_No.Name = "lblUserAfterCount_No"
        Me.lblUserAfterCount_No.Size = New System.Drawing.Size(36, 37)
        Me.lblUserAfterCount_No.TabIndex = 4
        Me.lblUserAfterCount_No.Text = "999"
        Me.lblUserAfterCount_No.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUserAfter
        '
        Me.lblUserAfter.Location = New System.Drawing.Point(9, 67)
        Me.lblUserAfter.Name = "lblUserAfter"
        Me.lblUserAfter.Size = New System.Drawing.Size(145, 37)
        Me.lblUserAfter.TabIndex = 3
        Me.lblUserAfter.Text = "変更後:"
        '
        'lblUserCountRange_No
        '
        Me.lblUserCountRange_No.Location = New System.Drawing.Point(200, 67)
        Me.lblUserCountRange_No.Name = "lblUserCountRange_No"
        Me.lblUserCountRange_No.Size = New System.Drawing.Size(56, 37)
        Me.lblUserCountRange_No.TabIndex = 5
        Me.lblUserCountRange_No.Text = "(130-890)"
        Me.lblUserCountRange_No.Visible = False
        '
        'grpUser
        '
        Me.grpUser.Controls.Add(Me.lblUserBefore)
        Me.grpUser.Controls.Add(Me.lblUserBeforeCount_No)
        Me.grpUser.Controls.Add(Me.lblUserAfterCount_No)
        Me.grpUser.Controls.Add(Me.lblUserAfter)
        Me.grpUser.Controls.Add(Me.lblUserCountRange_No)
        Me.grpUser.Location = New System.Drawing.Point(6, 54)
        Me.grpUser.Name = "grpUser"
        Me.grpUser.Size = New System.Drawing.Size(282, 108)
        Me.grpUser.TabIndex = 6
        Me.grpUser.TabStop = False
        Me.grpUser.Text = "ユーザ数割り当て"
        '
        'grpTrack
        '
        Me.grpTrack.Controls.Add(Me.lblTrackBefore)
        Me.grpTrack.Controls.Add(Me.lblTrackBeforeCount_No)
        Me.grpTrack.Controls.Add(Me.lblTrackAfterCount_No)
        Me.grpTrack.Controls.Add(Me.lblTrackAfter)
        Me.grpTrack.Controls.Add(Me.lblTrackCountRange_No)
        Me.grpTrack.Location = New System.Drawing.Point(294, 54)
        Me.grpTrack.Name = "grpTrack"
        Me.grpTrack.Size = New System.Drawing.Size(282, 108)
        Me.grpTrack.TabIndex = 7
        Me.grpTrack.TabStop = False
        Me.grpTrack.Text = "部門数割り当て"
        '
        'lblTrackBefore
        '
        Me.lblTrackBefore.Location = New System.Drawing.Point(9, 26)
        Me.lblTrackBefore.Name = "lblTrackBefore"
        Me.lblTrackBefore.Size = New System.Drawing.Size(145, 36)
        Me.lblTrackBefore.TabIndex = 1
        Me.lblTrackBefore.Text = "変更前:"
        '
        'lblTrackBeforeCount_No
        '
        Me.lblTrackBeforeCount_No.Location = New System.Drawing.Point(158, 26)
        Me.lblTrackBeforeCount_No.Name = "lblTrackBeforeCount_No"
        Me.lblTrackBeforeCount_No.Size = New System.Drawing.Size(36, 36)
        Me.lblTrackBeforeCount_No.TabIndex = 2
        Me.lblTrackBeforeCount_No.Text = "9999"
        Me.lblTrackBeforeCount_No.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTrackAfterCount_No
        '
        Me.lblTrackAfterCount_No.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTrackAfterCount_No.Location = New System.Drawing.Point(158, 67)
        Me.lblTrackAfterCount_No.Name = "lblTrackAfterCount_No"
        Me.lblTrackAfterCount_No.Size = New System.Drawing.Size(36, 37)
        Me.lblTrackAfterCount_No.TabIndex = 4
        Me.lblTrackAfterCount_No.Text = "9999"
        Me.lblTrackAfterCount_No.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTrackAfter
        '
        Me.lblTrackAfter.Location = New System.Drawing.Point(9, 67)
        Me.lblTrackAfter.Name = "lblTrackAfter"
        Me.lblTrackAfter.Size = New System.Drawing.Size(145, 37)
        Me.lblTrackAfter.TabIndex = 3
        Me.lblTrackAfter.Text = "変更後:"
        '
        'lblTrackCountRange_No
        '
        Me.lblTrackCountRange_No.Location = New System.Drawing.Point(200, 67)
        Me.lblTrackCountRange_No.Name = "lblTrackCountRange_No"
        Me.lblTrackCountRange_No.Size = New System.Drawing.Size(56, 37)
        Me.lblTrackCountRange_No.TabIndex = 5
        Me.lblTrackCountRange_No.Text = "(130-890)"
        Me.lblTrackCountRange_No.Visible = False
        '
        'lblMaxEntry
        '
        Me.lblMaxEntry.Location = New System.Drawing.Point(14, 8)
        Me.lblMaxEntry.Name = "lblMaxEntry"
        Me.lblMaxEntry.Size = New System.Drawing.Size(130, 40)
        Me.lblMaxEntry.TabIndex = 8
        Me.lblMaxEntry.Text = "全登録可能数:"
        '
        'lblMaxEntryCount_No
        '
        Me.lblMaxEntryCount_No.Location = New System.Drawing.Point(148, 12)
        Me.lblMaxEntryCount_No.Name = "lblMaxEntryCount_No"
        Me.lblMaxEntryCount_No.Size = New System.Drawing.Size(50, 23)
        Me.lblMaxEntryCount_No.TabIndex = 9
        Me.lblMaxEntryCount_No.Text = "1000"
        Me.lblMaxEntryCount_No.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResult_No
        '
        Me.lblResult_No.Location = New System.Drawing.Point(10, 14)
        Me.lblResult_No.Name = "lblResult_No"
        Me.lblResult_No.Size = New System.Drawing.Size(570, 62)
        Me.lblResult_No.TabIndex = 10
        Me.lblResult_No.Text = "登録可能ユーザ数、部門数の割り当てを装置に書き込みました。"
        '
        'btnLog_Acs
        '
        Me.btnLog_Acs.Location = New System.Drawing.Point(454, 80)
        Me.btnLog_Acs.Name = "btnLog_Acs"
        Me.btnLog_Acs.Size = New System.Drawing.Size(126, 36)
        Me.btnLog_Acs.TabIndex = 11
        Me.btnLog_Acs.Text = "ログ表示(&L)"
        '
        'pnlResult
        '
        Me.pnlResult.Controls.Add(Me.grpUser)
        Me.pnlResult.Controls.Add(Me.lblMaxEntry)
        Me.pnlResult.Controls.Add(Me.lblMaxEntryCount_No)
        Me.pnlResult.Controls.Add(Me.grpTrack)
        Me.pnlResult.Location = New System.Drawing.Point(0, 126)
        Me.pnlResult.Name = "pnlResult"
        Me.pnlResult.Size = New System.Drawing.Size(590, 182)
        Me.pnlResult.TabIndex = 12
        '
        'ChangeCounterAreaCompletePanel
        '
        Me.Controls.Add(Me.pnlResult)
        Me.Controls.Add(Me.btnLog_Acs)
        Me.Controls.Add(Me.lblResult_No)
        Me.Name = "ChangeCounterAreaCompletePanel"
        Me.Size = New System.Drawing.Size(594, 319)
        Me.grpUser.ResumeLayout(False)
        Me.grpTrack.ResumeLayout(False)
        Me.pnlResult.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblUserBefore As System.Windows.Forms.Label
    Friend WithEvents lblUserBeforeCount_No As System.Windows.Forms.Label
    Friend WithEvents lblUserAfterCount_No As System.Windows.Forms.Label
    Friend WithEvents lblUserAfter As System.Windows.Forms.Label
    Friend WithEvents lblUserCountRange_No As System.Windows.Forms.Label
    Friend WithEvents grpUser As System.Windows.Forms.GroupBox
    Friend WithEvents grpTrack As System.Windows.Forms.GroupBox
    Friend WithEvents lblTrackBefore As System.Windows.Forms.Label
    Friend WithEvents lblTrackBeforeCount_No As System.Windows.Forms.Label
    Friend WithEvents lblTrackAfterCount_No As System.Windows.Forms.Label
    Friend WithEvents lblTrackAfter As System.Windows.Forms.Label
    Friend WithEvents lblTrackCountRange_No As System.Windows.Forms.Label
    Friend WithEvents lblMaxEntry As System.Windows.Forms.Label
    Friend WithEvents lblMaxEntryCount_No As System.Windows.Forms.Label
    Friend WithEvents btnLog_Acs As System.Windows.Forms.Button
    Friend WithEvents pnlResult As System.Windows.Forms.Panel
    Friend WithEvents lblResult_No As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
End Namespace
