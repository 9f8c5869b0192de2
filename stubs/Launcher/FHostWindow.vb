' Stand-in for the host application's main window: an MDI container with its own main menu strip. The plug-in's
' window is opened as its MDI child, so WinForms merges the child's hidden menu strip (File, Edit) into this one.
Imports DRADEVIO.bt.psda.pluginAction.PluginImpl

Public Class FHostWindow
    Inherits Form

    Public Sub New()
        Text = "Device management"
        IsMdiContainer = True
        Size = New Size(1100, 800)
        ' The plug-in's File items merge into the item of the same text, its Edit menu is inserted after it.
        MainMenuStrip = New MenuStrip With {.Name = "mnuHost"}
        MainMenuStrip.Items.Add(New ToolStripMenuItem("File") With {.Name = "mnuHostFile"})
        Controls.Add(MainMenuStrip)
    End Sub

    ''' <summary>Opens the plug-in's window as the host does: its MDI child, shown and handed this window in
    ''' Execute. The host's window closes with it, as the launcher serves this one device.</summary>
    Public Function Open(ByVal action As pluginAction) As Boolean
        Dim view As Form = DirectCast(action, Form)
        view.MdiParent = Me
        AddHandler view.FormClosed, Sub(sender, e) Close()
        view.Show()
        Return action.Execute(Me)
    End Function
End Class
