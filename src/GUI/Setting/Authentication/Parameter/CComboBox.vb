' Merges one text setting across several entries. Compare blanks the edit text at the first
' mismatch, and Move copies the edit text into entries when the state is Checked.
Namespace GUI.Setting.Authentication.Parameter
    Public Class CComboBox
        Private myCheckState As Windows.Forms.CheckState = CheckState.Unchecked
        Private myEquals As Boolean = True

        Public Property CheckState() As CheckState
            Get
                Return myCheckState
            End Get
            Set(ByVal value As CheckState)
                myCheckState = value
            End Set
        End Property

        Public Property Equals() As Boolean
            Get
                Return myEquals
            End Get
            Set(ByVal value As Boolean)
                myEquals = value
            End Set
        End Property

        ''' <summary>
        ''' After the first mismatch, Equals stays False and later comparisons are skipped, so the
        ''' blanked edit text is kept.
        ''' </summary>
        Public Sub Compare(ByRef strEdit As String, ByRef strList As String)
            If myEquals Then
                If Not strList = strEdit Then
                    strEdit = ""
                    myEquals = False
                End If
            End If
        End Sub

        ''' <summary>
        ''' Copies only in the Checked state, unlike CCheckBox, which copies unless the state is
        ''' Indeterminate.
        ''' </summary>
        Public Sub Move(ByRef strEdit As String, ByRef strList As String)
            If myCheckState = CheckState.Checked Then
                strList = strEdit
            End If
        End Sub

    End Class
End Namespace
