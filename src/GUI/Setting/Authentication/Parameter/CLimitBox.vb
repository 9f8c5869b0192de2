' Merges a limit that has an on/off flag and a value across several entries, using a CCheckBox for
' the flag and a CTextBox for the value. Equals is True only while both parts still match.
Namespace GUI.Setting.Authentication.Parameter
    Public Class CLimitBox
        Private myCheckBox As New CCheckBox
        Private myTextBox As New CTextBox

        Public ReadOnly Property Equals() As Boolean
            Get
                Return myCheckBox.Equals And myTextBox.Equals
            End Get
        End Property

        Public Property CheckState() As CheckState
            Get
                Return myCheckBox.CheckState
            End Get
            Set(ByVal value As CheckState)
                myCheckBox.CheckState = value
            End Set
        End Property

        ''' <summary>
        ''' Works only while the check box is Unchecked. If the flags differ, the box becomes
        ''' Indeterminate and the edit value is set to "0". If the flags agree, the value strings
        ''' are compared instead, and the first mismatch also sets the value to "0" and marks the
        ''' text part unequal.
        ''' </summary>
        Public Sub Compare(ByRef blnEdit As Boolean, ByRef strEdit As String, ByRef blnList As Boolean, ByRef strList As String)
            'Check
            If myCheckBox.CheckState = CheckState.Unchecked Then
                If blnList <> blnEdit Then
                    myCheckBox.CheckState = CheckState.Indeterminate
                    strEdit = "0"
                    myCheckBox.Equals = False
                Else
                    'Limit Value
                    If myTextBox.Equals Then
                        If Not strList = strEdit Then
                            strEdit = "0"
                            myTextBox.Equals = False
                        End If
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Copies the flag and the value together, and skips both when the flags were mixed.
        ''' </summary>
        Public Sub Move(ByRef blnEdit As Boolean, ByRef strEdit As String, ByRef blnList As Boolean, ByRef strList As String)
            'Check
            If myCheckBox.CheckState <> CheckState.Indeterminate Then
                blnList = blnEdit
                strList = strEdit
            End If
        End Sub
    End Class
End Namespace
