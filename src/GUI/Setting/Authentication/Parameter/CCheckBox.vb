' Merges one boolean setting across several entries. Compare turns the state to Indeterminate on
' the first entry that differs from the edit value. Move later copies the edit value to each entry
' unless the state is Indeterminate.
Namespace GUI.Setting.Authentication.Parameter
    Public Class CCheckBox
        Private myCheckState As Windows.Forms.CheckState = CheckState.Unchecked
        Private myEquals As Boolean = True

        Public Property Equals() As Boolean
            Get
                Return myEquals
            End Get
            Set(ByVal value As Boolean)
                myEquals = value
            End Set
        End Property

        Public Property CheckState() As CheckState
            Get
                Return myCheckState
            End Get
            Set(ByVal value As CheckState)
                myCheckState = value
            End Set
        End Property

        ''' <summary>
        ''' Acts only while the state is Unchecked. For example, edit True against list False sets
        ''' Indeterminate and Equals False, and after that later calls change nothing.
        ''' </summary>
        Public Sub Compare(ByRef blnEdit As Boolean, ByVal blnList As Boolean)
            If myCheckState = CheckState.Unchecked Then
                If blnList <> blnEdit Then
                    myCheckState = CheckState.Indeterminate
                    myEquals = False
                End If
            End If
        End Sub

        ''' <summary>
        ''' Copies in both the Checked and Unchecked states, and skips only the mixed state.
        ''' </summary>
        Public Sub Move(ByRef blnEdit As Boolean, ByRef blnList As Boolean)
            If myCheckState <> CheckState.Indeterminate Then
                blnList = blnEdit
            End If
        End Sub

    End Class
End Namespace
