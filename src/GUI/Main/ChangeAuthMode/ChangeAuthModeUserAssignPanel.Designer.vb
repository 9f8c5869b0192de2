Namespace GUI.Main.ChangeAuthMode
Partial Class ChangeAuthModeUserAssignPanel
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

    Friend WithEvents trbChangeArea As System.Windows.Forms.TrackBar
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
    Friend WithEvents lblUserCountSetting_Acs As System.Windows.Forms.Label
    Friend WithEvents lblUserMinValue_No As System.Windows.Forms.Label
    Friend WithEvents lblUserMaxValue_No As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' InitializeComponent
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.trbChangeArea = New System.Windows.Forms.TrackBar()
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
        Me.lblUserCountSetting_Acs = New System.Windows.Forms.Label()
        Me.lblUserMinValue_No = New System.Windows.Forms.Label()
        Me.lblUserMaxValue_No = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.trbChangeArea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpUser.SuspendLayout()
        Me.grpTrack.SuspendLayout()
        Me.SuspendLayout()
        '
        'trbChangeArea
        '
        Me.trbChangeArea.Location = New System.Drawing.Point(10, 239)
        Me.trbChangeArea.Maximum = 1000
        Me.trbChangeArea.Name = "trbChangeArea"
        Me.trbChangeArea.Size = New System.Drawing.Size(574, 42)
        Me.trbChangeArea.TabIndex = 6
        Me.trbChangeArea.TickFrequency = 0
        '
        'lblUserBefore
        '
        Me.lblUserBefore.Location = New System.Drawing.Point(9, 20)
        Me.lblUserBefore.Name = "lblUserBefore"
        Me.lblUserBefore.Size = New System.Drawing.Size(151, 32)
        Me.lblUserBefore.TabIndex = 0
        Me.lblUserBefore.Text = "変更前:"
        '
        'lblUserBeforeCount_No
        '
        Me.lblUserBeforeCount_No.Location = New System.Drawing.Point(164, 20)
        Me.lblUserBeforeCount_No.Name = "lblUserBeforeCount_No"
        Me.lblUserBeforeCount_No.Size = New System.Drawing.Size(42, 32)
        Me.lblUserBeforeCount_No.TabIndex = 1
        Me.lblUserBeforeCount_No.Text = "999"
        Me.lblUserBeforeCount_No.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUserAfterCount_No
        '
        Me.lblUserAfterCount_No.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblUserAfterCount_No.Location = New System.Drawing.Point(164, 54)
        Me.lblUserAfterCount_No.Name = "lblUserAfterCount_No"
        Me.lblUserAfterCount_No.Size = New System.Drawing.Size(42, 34)
        Me.lblUserAfterCount_No.TabIndex = 3
        Me.lblUserAfterCount_No.Text = "999"
        Me.lblUserAfterCount_No.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUserAfter
        '
        Me.lblUserAfter.Location = New System.Drawing.Point(9, 54)
        Me.lblUserAfter.Name = "lblUserAfter"
        Me.lblUserAfter.Size = New System.Drawing.Size(151, 34)
        Me.lblUserAfter.TabIndex = 2
        Me.lblUserAfter.Text = "変更後:"
        '
        'lblUserCountRange_No
        '
        Me.lblUserCountRange_No.Location = New System.Drawing.Point(212, 54)
        Me.lblUserCountRange_No.Name = "lblUserCountRange_No"
        Me.lblUserCountRange_No.Size = New System.Drawing.Size(56, 34)
        Me.lblUserCountRange_No.TabIndex = 4
        Me.lblUserCountRange_No.Text = "(130-890)"
        '
        'grpUser
        '
        Me.grpUser.Controls.Add(Me.lblUserBefore)
        Me.grpUser.Controls.Add(Me.lblUserBeforeCount_No)
        Me.grpUser.Controls.Add(Me.lblUserAfterCount_No)
        Me.grpUser.Controls.Add(Me.lblUserAfter)
        Me.grpUser.Controls.Add(Me.lblUserCountRange_No)
        Me.grpUser.Location = New System.Drawing.Point(7, 111)
        Me.grpUser.Name = "grpUser"
        Me.grpUser.Size = New System.Drawing.Size(278, 93)
        Me.grpUser.TabIndex = 3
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
        Me.grpTrack.Location = New System.Drawing.Point(302, 111)
        Me.grpTrack.Name = "grpTrack"
        Me.grpTrack.Size = New System.Drawing.Size(278, 93)
        Me.grpTrack.TabIndex = 4
        Me.grpTrack.TabStop = False
        Me.grpTrack.Text = "部門数割り当て"
        '
        'lblTrackBefore
        '
        Me.lblTrackBefore.Location = New System.Drawing.Point(9, 20)
        Me.lblTrackBefore.Name = "lblTrackBefore"
        Me.lblTrackBefore.Size = New System.Drawing.Size(151, 32)
        Me.lblTrackBefore.TabIndex = 0
        Me.lblTrackBefore.Text = "変更前:"
        '
        'lblTrackBeforeCount_No
        '
        Me.lblTrackBeforeCount_No.Location = New System.Drawing.Point(164, 20)
        Me.lblTrackBeforeCount_No.Name = "lblTrackBeforeCount_No"
        Me.lblTrackBeforeCount_No.Size = New System.Drawing.Size(37, 32)
        Me.lblTrackBeforeCount_No.TabIndex = 1
        Me.lblTrackBeforeCount_No.Text = "999"
        Me.lblTrackBeforeCount_No.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTrackAfterCount_No
        '
        Me.lblTrackAfterCount_No.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTrackAfterCount_No.Location = New System.Drawing.Point(164, 54)
        Me.lblTrackAfterCount_No.Name = "lblTrackAfterCount_No"
        Me.lblTrackAfterCount_No.Size = New System.Drawing.Size(37, 34)
        Me.lblTrackAfterCount_No.TabIndex = 3
        Me.lblTrackAfterCount_No.Text = "999"
        Me.lblTrackAfterCount_No.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTrackAfter
        '
        Me.lblTrackAfter.Location = New System.Drawing.Point(9, 54)
        Me.lblTrackAfter.Name = "lblTrackAfter"
        Me.lblTrackAfter.Size = New System.Drawing.Size(151, 34)
        Me.lblTrackAfter.TabIndex = 2
        Me.lblTrackAfter.Text = "変更後:"
        '
        'lblTrackCountRange_No
        '
        Me.lblTrackCountRange_No.Location = New System.Drawing.Point(212, 54)
        Me.lblTrackCountRange_No.Name = "lblTrackCountRange_No"
        Me.lblTrackCountRange_No.Size = New System.Drawing.Size(56, 34)
        Me.lblTrackCountRange_No.TabIndex = 4
        Me.lblTrackCountRange_No.Text = "(130-890)"
        '
        'lblMaxEntry
        '
        Me.lblMaxEntry.Location = New System.Drawing.Point(18, 64)
        Me.lblMaxEntry.Name = "lblMaxEntry"
        Me.lblMaxEntry.Size = New System.Drawing.Size(148, 44)
        Me.lblMaxEntry.TabIndex = 1
        Me.lblMaxEntry.Text = "全登録可能数:"
        '
        'lblMaxEntryCount_No
        '
        Me.lblMaxEntryCount_No.Location = New System.Drawing.Point(170, 64)
        Me.lblMaxEntryCount_No.Name = "lblMaxEntryCount_No"
        Me.lblMaxEntryCount_No.Size = New System.Drawing.Size(50, 23)
        Me.lblMaxEntryCount_No.TabIndex = 2
        Me.lblMaxEntryCount_No.Text = "1000"
        Me.lblMaxEntryCount_No.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(560, 50)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ユーザ数、部門数の割り当てを設定して下さい。"
        '
        'lblUserCountSetting_Acs
        '
        Me.lblUserCountSetting_Acs.Location = New System.Drawing.Point(12, 213)
        Me.lblUserCountSetting_Acs.Name = "lblUserCountSetting_Acs"
        Me.lblUserCountSetting_Acs.Size = New System.Drawing.Size(406, 23)
        Me.lblUserCountSetting_Acs.TabIndex = 5
        Me.lblUserCountSetting_Acs.Text = "ユーザ数:"
        '
        'lblUserMinValue_No
        '
        Me.lblUserMinValue_No.Location = New System.Drawing.Point(16, 285)
        Me.lblUserMinValue_No.Name = "lblUserMinValue_No"
        Me.lblUserMinValue_No.TabIndex = 8
        Me.lblUserMinValue_No.Text = "1"
        '
        'lblUserMaxValue_No
        '
        Me.lblUserMaxValue_No.Location = New System.Drawing.Point(478, 285)
        Me.lblUserMaxValue_No.Name = "lblUserMaxValue_No"
        Me.lblUserMaxValue_No.TabIndex = 7
        Me.lblUserMaxValue_No.Text = "999"
        Me.lblUserMaxValue_No.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ChangeAuthModeUserAssignPanel
        '
        Me.Controls.Add(Me.lblUserMaxValue_No)
        Me.Controls.Add(Me.lblUserMinValue_No)
        Me.Controls.Add(Me.lblUserCountSetting_Acs)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblMaxEntry)
        Me.Controls.Add(Me.lblMaxEntryCount_No)
        Me.Controls.Add(Me.grpTrack)
        Me.Controls.Add(Me.grpUser)
        Me.Controls.Add(Me.trbChangeArea)
        Me.Name = "ChangeAuthModeUserAssignPanel"
        Me.Size = New System.Drawing.Size(594, 319)
        CType(Me.trbChangeArea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpUser.ResumeLayout(False)
        Me.grpTrack.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
