' Holds one printer URI entry as an Index item and a Uri item. Copy returns a new instance with
' the same two items, and Equals requires both to match.
Namespace Define.Objects.DeviceInfoDetail.Parameter.Ipp
    Public Class CPrinterUri
        Public Property Index As Objects.Defines.Parameter.CDefineItem
        Public Property Uri As Objects.Defines.Parameter.CDefineItem

        Public Sub New()
            Index = New Objects.Defines.Parameter.CDefineItem
            Uri = New Objects.Defines.Parameter.CDefineItem
        End Sub

        ''' <summary>
        ''' Both items are assigned as-is, so whatever the constructor created for the new instance
        ''' is replaced.
        ''' </summary>
        Public Function Copy() As CPrinterUri
            Dim objInfo As New CPrinterUri
            With objInfo
                .Index = Index
                .Uri = Uri
            End With

            Return objInfo
        End Function

        Public Function Equals(ByVal objInfo As CPrinterUri) As Boolean
            With objInfo
                If Index.Equals(.Index) = False Then Return False
                If Uri.Equals(.Uri) = False Then Return False

                Return True
            End With
        End Function
    End Class
End Namespace
