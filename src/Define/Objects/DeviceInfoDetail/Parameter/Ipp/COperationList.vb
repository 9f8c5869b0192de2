' Pairs an ArraySize item with a single COperation, and no code here checks one against the other.
' Copy duplicates the nested operation, and Equals compares both parts.
Namespace Define.Objects.DeviceInfoDetail.Parameter.Ipp
    Public Class COperationList
        Public Property ArraySize As Objects.Defines.Parameter.CDefineItem
        Public Property Operation As COperation

        Public Sub New()
            ArraySize = New Objects.Defines.Parameter.CDefineItem
            Operation = New COperation
        End Sub

        Public Function Copy() As COperationList
            Dim objInfo As New COperationList
            With objInfo
                .ArraySize = ArraySize
                ' Goes through COperation.Copy so the result gets its own COperation object
                ' instead of holding a reference to this one.
                .Operation = Operation.Copy()
            End With

            Return objInfo
        End Function

        Public Function Equals(ByVal objInfo As COperationList) As Boolean
            With objInfo
                If ArraySize.Equals(.ArraySize) = False Then Return False
                ' Delegates to COperation.Equals, which compares that entry's three items.
                If Operation.Equals(.Operation) = False Then Return False

                Return True
            End With
        End Function
    End Class
End Namespace
