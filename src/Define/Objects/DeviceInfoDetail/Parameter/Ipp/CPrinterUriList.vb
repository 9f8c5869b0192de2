' Pairs an ArraySize item with one CPrinterUri entry, with no check that ties the two together.
' Copy duplicates the nested entry, and Equals compares the size item first and then the entry.
Namespace Define.Objects.DeviceInfoDetail.Parameter.Ipp
    Public Class CPrinterUriList
        Public Property ArraySize As Objects.Defines.Parameter.CDefineItem
        Public Property PrinterUri As CPrinterUri

        Public Sub New()
            ArraySize = New Objects.Defines.Parameter.CDefineItem
            PrinterUri = New CPrinterUri
        End Sub

        Public Function Copy() As CPrinterUriList
            Dim objInfo As New CPrinterUriList
            With objInfo
                .ArraySize = ArraySize
                ' Calls CPrinterUri.Copy so the returned list holds a separate CPrinterUri object
                ' rather than this list's own.
                .PrinterUri = PrinterUri.Copy()
            End With

            Return objInfo
        End Function

        Public Function Equals(ByVal objInfo As CPrinterUriList) As Boolean
            With objInfo
                If ArraySize.Equals(.ArraySize) = False Then Return False
                If PrinterUri.Equals(.PrinterUri) = False Then Return False

                Return True
            End With
        End Function
    End Class
End Namespace
