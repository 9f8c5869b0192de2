Namespace DisableCombination
''' <summary>
''' Typed list of rule items over CollectionBase. Each member only casts or forwards to the inner
''' List, so items keep their insertion order.
''' </summary>
Public Class CDisableDefineItemCollection
    Inherits CollectionBase

    Public Default Property Item(ByVal index As Integer) As CDisableDefineItem
        Get
            ' The cast assumes every stored entry is a CDisableDefineItem.
            Return CType(List(index), CDisableDefineItem)
        End Get
        Set(ByVal Value As CDisableDefineItem)
            List(index) = Value
        End Set
    End Property

    Public Function Add(ByVal value As CDisableDefineItem) As Integer
        ' Returns the index at which the item was placed, which is the end of the list.
        Return (List.Add(value))
    End Function

    Public Function IndexOf(ByVal value As CDisableDefineItem) As Integer
        Return (List.IndexOf(value))
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal value As CDisableDefineItem)
        List.Insert(index, value)
    End Sub

    Public Sub Remove(ByVal value As CDisableDefineItem)
        List.Remove(value)
    End Sub

    Public Function Contains(ByVal value As CDisableDefineItem) As Boolean
        Return (List.Contains(value))
    End Function

    Public Sub New()

    End Sub

End Class
End Namespace
