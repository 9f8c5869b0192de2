' Stand-in for the host application's list view library (DRADEVIO.bt.psa.v2.Library.GUI.ListViewLibrary):
' sorting of ListView rows column by column, each column compared as text or as a number.
Namespace DRADEVIO.bt.psa.v2.Library.GUI.ListViewLibrary
    ''' <summary>Orders rows by the first column, ties by the next one, and so on, each with its column's mode.</summary>
    Public Class CListViewComparer
        Implements IComparer

        Public Enum EComparerMode
            StringCompare
            Numeric
        End Enum

        Private ReadOnly m_Modes As EComparerMode()

        Public Sub New(ByVal columnModes As EComparerMode())
            m_Modes = columnModes
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim a As ListViewItem = DirectCast(x, ListViewItem)
            Dim b As ListViewItem = DirectCast(y, ListViewItem)
            For column As Integer = 0 To m_Modes.Length - 1
                Dim result As Integer = CompareCells(CellText(a, column), CellText(b, column), m_Modes(column))
                If result <> 0 Then Return result
            Next
            Return 0
        End Function

        Private Shared Function CellText(ByVal item As ListViewItem, ByVal column As Integer) As String
            If column < item.SubItems.Count Then Return item.SubItems(column).Text
            Return ""
        End Function

        Private Shared Function CompareCells(ByVal a As String, ByVal b As String, ByVal mode As EComparerMode) As Integer
            Dim numberA, numberB As Decimal
            If mode = EComparerMode.Numeric AndAlso Decimal.TryParse(a, numberA) AndAlso Decimal.TryParse(b, numberB) Then
                Return numberA.CompareTo(numberB)
            End If
            Return String.Compare(a, b, StringComparison.CurrentCulture)
        End Function
    End Class

    ''' <summary>The host's list view helper; the plug-in only declares fields of this type.</summary>
    Public Class CListViewControl
    End Class
End Namespace
