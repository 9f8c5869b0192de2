' Stand-in helper shared by the host stand-ins in this assembly (not part of the real host):
' a deep copy of a <Serializable()> object graph, as the host data model's Copy methods give.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Namespace DRADEVIO.Stubs
    Friend Module StubCopy
        Friend Function DeepCopy(Of T)(ByVal source As T) As T
            If source Is Nothing Then Return Nothing
            Using ms As New MemoryStream()
                Dim bf As New BinaryFormatter()
                bf.Serialize(ms, source)
                ms.Position = 0
                Return DirectCast(bf.Deserialize(ms), T)
            End Using
        End Function
    End Module
End Namespace
