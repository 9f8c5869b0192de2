' Holds one operation entry as Index, Type and Enable items, all created empty by the constructor.
' Copy hands back a new COperation with the same items, and Equals reports whether all three
' match.
Namespace Define.Objects.DeviceInfoDetail.Parameter.Ipp
    Public Class COperation
        Public Property Index As Objects.Defines.Parameter.CDefineItem
        Public Property Type As Objects.Defines.Parameter.CDefineItem
        Public Property Enable As Objects.Defines.Parameter.CDefineItem

        Public Sub New()
            Index = New Objects.Defines.Parameter.CDefineItem
            Type = New Objects.Defines.Parameter.CDefineItem
            Enable = New Objects.Defines.Parameter.CDefineItem
        End Sub

        ''' <summary>
        ''' The items are assigned directly, not copied one by one, which matches how the other
        ''' entry classes copy their CDefineItem properties.
        ''' </summary>
        Public Function Copy() As COperation
            Dim objInfo As New COperation
            With objInfo
                .Index = Index
                .Type = Type
                .Enable = Enable
            End With

            Return objInfo
        End Function

        ''' <summary>
        ''' Returns False at the first mismatch, checking Index, Type and Enable in that order; a
        ''' Nothing argument throws.
        ''' </summary>
        Public Function Equals(ByVal objInfo As COperation) As Boolean
            With objInfo
                If Index.Equals(.Index) = False Then Return False
                If Type.Equals(.Type) = False Then Return False
                If Enable.Equals(.Enable) = False Then Return False

                Return True
            End With
        End Function
    End Class
End Namespace
