' A user control for choosing a page orientation with four radio buttons: Right, Left, Top and
' Bottom. SetData loads a value and keeps it as the fallback. GetData and GetValue read the
' current choice back. GetText turns the choice into a display name through the parameter info set
' by InitControl, so InitControl must run before GetText. Any radio change raises DataChanged.
Namespace GUI.Setting.Address.UserControl

    Public Class UCtlDetailOrientation


#Region "定数・変数定義"

        ''' <summary>
        ''' Returned by OrientationDirection when no radio is checked, so an unrecognized loaded
        ''' value comes back unchanged.
        ''' </summary>
        Private myOriginalOrientation As String
        Private myParameterInfo As CParameterInfo
#End Region

#Region "パブリックメソッド"

        Public Sub SetData(ByVal _OriginalOrientation As String)
            myOriginalOrientation = _OriginalOrientation

            OrientationDirection = _OriginalOrientation
        End Sub

        Public Sub GetData(ByRef _OriginalOrientation As String)
            _OriginalOrientation = OrientationDirection
        End Sub

        Public Function GetText() As String
            GetText = myParameterInfo.GetOrientationName(OrientationDirection)
        End Function

        ''' <summary>
        ''' The value is the orientation string alone; for example, "Top" stays "Top".
        ''' </summary>
        Public Function CreateValueList(ByVal _OriginalOrientation As String) As String
            CreateValueList = _OriginalOrientation
        End Function

        Public Function GetValue() As String
            GetValue = CreateValueList(OrientationDirection)
        End Function

        Public Sub InitControl(ByVal objParameterInfo As CParameterInfo)
            myParameterInfo = objParameterInfo
        End Sub

#End Region

#Region "プライベートメソッド"

        ''' <summary>
        ''' The getter tests the radios in the order Right, Left, Top, Bottom. The setter checks the
        ''' matching radio, and any other value unchecks all four. For example, SetData("Up") leaves
        ''' every radio clear, and GetValue then returns "Up" through the fallback.
        ''' </summary>
        Private Property OrientationDirection() As String
            Get
                If rdoRight_Acs.Checked Then
                    Return "Right"
                ElseIf rdoLeft_Acs.Checked Then
                    Return "Left"
                ElseIf rdoTop_Acs.Checked Then
                    Return "Top"
                ElseIf rdoBottom_Acs.Checked Then
                    Return "Bottom"
                Else
                    Return myOriginalOrientation
                End If
            End Get
            Set(ByVal value As String)
                Select Case value
                    Case "Right"
                        rdoRight_Acs.Checked = True
                    Case "Left"
                        rdoLeft_Acs.Checked = True
                    Case "Top"
                        rdoTop_Acs.Checked = True
                    Case "Bottom"
                        rdoBottom_Acs.Checked = True

                    Case Else
                        rdoRight_Acs.Checked = False
                        rdoLeft_Acs.Checked = False
                        rdoTop_Acs.Checked = False
                        rdoBottom_Acs.Checked = False
                End Select
            End Set
        End Property

#End Region

#Region "イベント処理"

#Region " DataChanged "
        Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region
        ''' <summary>
        ''' Every CheckedChanged is forwarded as DataChanged with this control as the sender,
        ''' including when a radio loses its check.
        ''' </summary>
        Private Sub rdoRight_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoRight_Acs.CheckedChanged
            RaiseEvent DataChanged(Me, e)
        End Sub

        Private Sub rdoLeft_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoLeft_Acs.CheckedChanged
            RaiseEvent DataChanged(Me, e)
        End Sub

        Private Sub rdoTop_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoTop_Acs.CheckedChanged
            RaiseEvent DataChanged(Me, e)
        End Sub

        Private Sub rdoBottom_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoBottom_Acs.CheckedChanged
            RaiseEvent DataChanged(Me, e)
        End Sub

#End Region

    End Class


End Namespace
