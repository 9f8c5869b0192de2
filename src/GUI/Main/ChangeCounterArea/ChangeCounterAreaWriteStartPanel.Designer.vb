Option Strict Off
Option Explicit On
Namespace GUI.Main.ChangeCounterArea
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChangeCounterAreaWriteStartPanel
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblUserBefore = New System.Windows.Forms.Label()
        Me.lblUserBeforeCount_No = New System.Windows.Forms.Label()
        Me.lblUserAfterCount_No = New System.Windows.Forms.Label()
        Me.lblUserAfter = New System.Windows.Forms.Label()
        Me.lblUserCountRange_No = New System.Windows.Forms.Label()
        Me.grpUser = New System.Windows.Forms.GroupBox()
        Me.grpTrack = New System.Windows.Forms.GroupBox()
        Me.lblTrackBefore = New System.Windows.Forms.Label()
        Me.lblTrackBeforeCount_No = New System.Windows.Forms.Label()
        Me.lblTrackAfterCount_No = New System.Windows.Forms.Label()
        Me.lblTrackAfter = New System.Windows.Forms.Label()
        Me.lblTrackCountRange_No = New System.Windows.Forms.Label()
        Me.lblMaxEntry = New System.Windows.Forms.Label()
        Me.lblMaxEntryCount_No = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpUser.SuspendLayout()
        Me.grpTrack.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblUserBefore
        '
        Me.lblUserBefore.Location = New System.Drawing.Point(9, 26)
        Me.lblUserBefore.Name = "lblUserBefore"
        Me.lblUserBefore.Size = New System.Drawing.Size(169, 34)
        Me.lblUserBefore.TabIndex = 1
        Me.lblUserBefore.Text = "変更前:"
        '
        'lblUserBeforeCount_No
        '
        Me.lblUserBeforeCount_No.Location = New System.Drawing.Point(182, 26)
        Me.lblUserBeforeCount_No.Name = "lblUserBeforeCount_No"
        Me.lblUserBeforeCount_No.Size = New System.Drawing.Size(28, 34)
        Me.lblUserBeforeCount_No.TabIndex = 2
        Me.lblUserBeforeCount_No.Text = "999"
        Me.lblUserBeforeCount_No.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUserAfterCount_No
        '
        Me.lblUserAfterCount_No.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblUserAfterCount_No.Location = New System.Drawing.Point(182, 67)
        Me.lblUserAfterCount_No.Name = "lblUserAfterCount_No"
        Me.lblUserAfterCount_No.Size = New System.Drawing.Size(28, 35)
        Me.lblUserAfterCount_No.TabIndex = 4
        Me.lblUserAfterCount_No.Text = "999"
        Me.lblUserAfterCount_No.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUserAfter
        '
        Me.lblUserAfter.Location = New System.Drawing.Point(9, 67)
        Me.lblUserAfter.Name = "lblUserAfter"
        Me.lblUserAfter.Size = New System.Drawing.Size(169, 35)
        Me.lblUserAfter.TabIndex = 3
        Me.lblUserAfter.Text = "変更後:"
        '
        'lblUserCountRange_No
        '
        Me.lblUserCountRange_No.Location = New System.Drawing.Point(215, 67)
        Me.lblUserCountRange_No.Name = "lblUserCountRange_No"
        Me.lblUserCountRange_No.Size = New System.Drawing.Size(56, 35)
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
        Me.grpUser.Location = New System.Drawing.Point(8, 136)
        Me.grpUser.Name = "grpUser"
        Me.grpUser.Size = New System.Drawing.Size(280, 114)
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
        Me.grpTrack.Location = New System.Drawing.Point(292, 136)
        Me.grpTrack.Name = "grpTrack"
        Me.grpTrack.Size = New System.Drawing.Size(292, 114)
        Me.grpTrack.TabIndex = 7
        Me.grpTrack.TabStop = False
        Me.grpTrack.Text = "部門数割り当て"
        '
        'lblTrackBefore
        '
        Me.lblTrackBefore.Location = New System.Drawing.Point(9, 26)
        Me.lblTrackBefore.Name = "lblTrackBefore"
        Me.lblTrackBefore.Size = New System.Drawing.Size(177, 38)
        Me.lblTrackBefore.TabIndex = 1
        Me.lblTrackBefore.Text = "変更前:"
        '
        'lblTrackBeforeCount_No
        '
        Me.lblTrackBeforeCount_No.Location = New System.Drawing.Point(190, 26)
        Me.lblTrackBeforeCount_No.Name = "lblTrackBeforeCount_No"
        Me.lblTrackBeforeCount_No.Size = New System.Drawing.Size(28, 38)
        Me.lblTrackBeforeCount_No.TabIndex = 2
        Me.lblTrackBeforeCount_No.Text = "999"
        Me.lblTrackBeforeCount_No.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTrackAfterCount_No
        '
        Me.lblTrackAfterCount_No.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTrackAfterCount_No.Location = New System.Drawing.Point(190, 68)
        Me.lblTrackAfterCount_No.Name = "lblTrackAfterCount_No"
        Me.lblTrackAfterCount_No.Size = New System.Drawing.Size(28, 38)
        Me.lblTrackAfterCount_No.TabIndex = 4
        Me.lblTrackAfterCount_No.Text = "999"
        Me.lblTrackAfterCount_No.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTrackAfter
        '
        Me.lblTrackAfter.Location = New System.Drawing.Point(9, 68)
        Me.lblTrackAfter.Name = "lblTrackAfter"
        Me.lblTrackAfter.Size = New System.Drawing.Size(177, 38)
        Me.lblTrackAfter.TabIndex = 3
        Me.lblTrackAfter.Text = "変更後:"
        '
        'lblTrackCountRange_No
        '
        Me.lblTrackCountRange_No.Location = New System.Drawing.Point(223, 68)
        Me.lblTrackCountRange_No.Name = "lblTrackCountRange_No"
        Me.lblTrackCountRange_No.Size = New System.Drawing.Size(56, 38)
        Me.lblTrackCountRange_No.TabIndex = 5
        Me.lblTrackCountRange_No.Text = "(130-890)"
        Me.lblTrackCountRange_No.Visible = False
        '
        'lblMaxEntry
        '
        Me.lblMaxEntry.Location = New System.Drawing.Point(18, 74)
        Me.lblMaxEntry.Name = "lblMaxEntry"
        Me.lblMaxEntry.Size = New System.Drawing.Size(152, 58)
        Me.lblMaxEntry.TabIndex = 8
        Me.lblMaxEntry.Text = "全登録可能数:"
        '
        'lblMaxEntryCount_No
        '
        Me.lblMaxEntryCount_No.Location = New System.Drawing.Point(173, 78)
        Me.lblMaxEntryCount_No.Name = "lblMaxEntryCount_No"
        Me.lblMaxEntryCount_No.Size = New System.Drawing.Size(50, 23)
        Me.lblMaxEntryCount_No.TabIndex = 9
        Me.lblMaxEntryCount_No.Text = "1000"
        Me.lblMaxEntryCount_No.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(560, 50)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "登録可能ユーザ数、部門数の割り当てを装置に書き込みます。"
        '
        'ChangeCounterAreaWriteStartPanel
        '
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblMaxEntry)
        Me.Controls.Add(Me.lblMaxEntryCount_No)
        Me.Controls.Add(Me.grpTrack)
        Me.Controls.Add(Me.grpUser)
        Me.Name = "ChangeCounterAreaWriteStartPanel"
        Me.Size = New System.Drawing.Size(594, 319)
        Me.grpUser.ResumeLayout(False)
        Me.grpTrack.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
