Namespace GUI.Main
Partial Public Class FDeviceView
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "

    Friend WithEvents treFunc As System.Windows.Forms.TreeView
    Friend WithEvents lblSelectFunction_Acs As System.Windows.Forms.Label
    Friend WithEvents mnuClearCounter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSettingLimit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAuthSetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAuthModeChange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAuthCounterDivisionChange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditModify As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLineEdit1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLineEdit3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLineEdit4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLineEdit2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAbbrSetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditSetDefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSettingLimitTrack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSettingLimitUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClearCounterTrack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClearCounterUser As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents prgSequence As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents mnuFileImportFromFileAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileExportAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLineCloseS As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnCancel_AcsD As Button
    Friend WithEvents Timer1 As Timer
    Friend WithEvents lnkHelp As LinkLabel
#End Region
End Class
End Namespace
