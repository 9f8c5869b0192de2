' Holds CListColumn objects in order on top of CollectionBase, adding typed indexer, add, insert,
' search and remove members. Copy and Equals walk the list by index, and Equals delegates to
' CListColumn.Equals for each pair.
Namespace MainControl.CListView
Public Class CListColumnCollection
    Inherits System.Collections.CollectionBase

    Public Sub New()
        MyBase.New()
    End Sub

    Public Default Property Item(ByVal index As Integer) As CListColumn
        Get
            Return _
                CType(List.Item(index),  _
                      CListColumn)
        End Get
        Set(ByVal Value As CListColumn)
            List.Item(index) = Value
        End Set
    End Property

    Public Function Add(ByVal value As CListColumn) As Integer
        Return List.Add(value)
    End Function

    Public Function IndexOf(ByVal value As CListColumn) As Integer
        Return List.IndexOf(value)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal value As CListColumn)
        List.Insert(index, value)
    End Sub

    Public Sub Remove(ByVal value As CListColumn)
        List.Remove(value)
    End Sub

    Public Function Contains(ByVal value As CListColumn) As Boolean
        Return List.Contains(value)
    End Function

    Public Function Copy() As CListColumnCollection
        Dim objCopyColumn As New CListColumnCollection()
        For i As Integer = 0 To Me.Count - 1
            ' Adds the same CListColumn objects, so the new collection shares them and changing a
            ' column through either collection shows in both.
            objCopyColumn.Add(Me.Item(i))
        Next
        Return objCopyColumn
    End Function

    Public Function Equals(ByVal objInfo As CListColumnCollection) As Boolean
        If objInfo Is Nothing Then Return False
        ' Order matters: equal columns in a different order compare as unequal, while two empty
        ' collections compare as equal.
        If objInfo.Count <> Me.Count Then Return False
        For i As Integer = 0 To Me.Count - 1
            If Not objInfo.Item(i).Equals(Me.Item(i)) Then Return False
        Next
        Return True
    End Function

    Public Sub Move(intSelect As  Integer, intTarget As Integer)
    End Sub
End Class
End Namespace
