' Stand-in for the host application's localisation library (DRADEVIO.bt.psa.v2.Library.Localize.Resource):
' finds a text by its full resource code in the .resources files an assembly ships.
Imports System.Reflection
Imports System.Resources

Namespace DRADEVIO.bt.psa.v2.Library.Localize
    Public Class Resource
        ''' <summary>Per assembly: each shipped resource file's base name and its manager.</summary>
        Private Shared ReadOnly s_Managers As New Dictionary(Of Assembly, List(Of KeyValuePair(Of String, ResourceManager)))
        Private Shared s_Current As List(Of KeyValuePair(Of String, ResourceManager))

        ''' <summary>Makes GetResource look in the given assembly's resource files.</summary>
        Public Shared Sub init(ByVal target As Assembly)
            SyncLock s_Managers
                Dim managers As List(Of KeyValuePair(Of String, ResourceManager)) = Nothing
                If Not s_Managers.TryGetValue(target, managers) Then
                    managers = New List(Of KeyValuePair(Of String, ResourceManager))
                    For Each name As String In target.GetManifestResourceNames()
                        If name.EndsWith(".resources") Then
                            Dim baseName As String = name.Substring(0, name.Length - ".resources".Length)
                            managers.Add(New KeyValuePair(Of String, ResourceManager)(baseName, New ResourceManager(baseName, target)))
                        End If
                    Next
                    s_Managers.Add(target, managers)
                End If
                s_Current = managers
            End SyncLock
        End Sub

        ''' <summary>
        ''' The text stored under the rest of the code in the resource file whose base name (plus ".") starts
        ''' the code, in the current UI culture; the code itself when there is none.
        ''' </summary>
        Public Shared Function GetResource(ByVal code As String) As String
            Dim managers As List(Of KeyValuePair(Of String, ResourceManager)) = s_Current
            If managers Is Nothing OrElse code Is Nothing Then Return code
            For Each entry As KeyValuePair(Of String, ResourceManager) In managers
                If code.StartsWith(entry.Key & ".") Then
                    Dim text As String = entry.Value.GetString(code.Substring(entry.Key.Length + 1))
                    If text IsNot Nothing Then Return text
                End If
            Next
            Return code
        End Function
    End Class
End Namespace
