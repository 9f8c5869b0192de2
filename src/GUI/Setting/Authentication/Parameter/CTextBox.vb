' Holds the shared state for one text field across its edit and list values. Compare blanks the
' edit string and drops the Equals flag once the values differ, and Enabled simply mirrors that
' flag. Move copies the edit string to the list only when CheckState is Checked.
Namespace GUI.Setting.Authentication.Parameter
    Public Class CTextBox
        Private myCheckState As System.Windows.Forms.CheckState = System.Windows.Forms.CheckState.Unchecked
        Private myEquals As Boolean = True

        Public Property CheckState() As System.Windows.Forms.CheckState
            Get
                Return myCheckState
            End Get

            Set(value As System.Windows.Forms.CheckState)
                myCheckState = value
            End Set
        End Property

        Public Property Equals() As Boolean
            Get
                Return myEquals
            End Get

            Set(value As Boolean)
                myEquals = value
            End Set
        End Property

        Public ReadOnly Property Enabled() As Boolean
            Get
                Return myEquals
            End Get
        End Property

        Public Sub Compare(ByRef strEdit As String, strList As String)
            ' Once myEquals is False, later calls change nothing. For example, edit "abc" against
            ' list "xyz" blanks the edit string and sets False, and later pairs are ignored.
            If (myEquals AndAlso strList <> strEdit) Then
                strEdit = ""
                myEquals = False
            End If
        End Sub

        Public Sub Move(ByRef strEdit As String, ByRef strList As String)
            ' Unchecked and Indeterminate both leave strList unchanged.
            If (myCheckState = System.Windows.Forms.CheckState.Checked) Then
                strList = strEdit
            End If
        End Sub

    End Class
End Namespace
