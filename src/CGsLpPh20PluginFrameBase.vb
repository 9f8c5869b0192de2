''' <summary>
''' Shared members of the plug-in's windows. The device window imports it; it uses none of its
''' members, so it has none.
''' </summary>
Public NotInheritable Class CGsLpPh20PluginFrameBase
    Private Sub New()
    End Sub
End Class
