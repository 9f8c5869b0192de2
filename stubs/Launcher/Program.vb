' Stand-in for the host application's start: plays the host's part of loading the plug-in.
Namespace Launcher
    Public Module Program
        Public Sub Main(args As String())
        End Sub
    End Module
End Namespace
