' Stand-in for the host application's combo box library (DRADEVIO.bt.psa.v2.Library.Combo):
' list items bound to a ComboBox through DisplayMember = "DisplayMember" and ValueMember = "ValueMember".
Namespace DRADEVIO.bt.psa.v2.Library.Combo
    Public Class CComboBoxListItem
        Public ReadOnly Property ValueMember As String
        Public ReadOnly Property DisplayMember As String

        Public Sub New(ByVal valueMember As String, ByVal displayMember As String)
            Me.ValueMember = valueMember
            Me.DisplayMember = displayMember
        End Sub

        Public Overrides Function ToString() As String
            Return DisplayMember
        End Function
    End Class

    Public Class CComboBoxListItemCollection
        Inherits List(Of CComboBoxListItem)
    End Class
End Namespace
