' Wraps a single CDefineItem, ToInfo. Copy assigns it to a new instance, and Equals defers
' entirely to ToInfo.Equals.
Namespace Define.Objects.Address.Parameter.ProgramKey
	Public Class CEmailMode
		Private myToInfo As New Defines.Parameter.CDefineItem
		Public Property ToInfo() As Defines.Parameter.CDefineItem
			Get
				Return myToInfo
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myToInfo = value
			End Set
		End Property
		Public Function Copy() As CEmailMode
			Dim obj As New CEmailMode
			With obj
				.ToInfo = Me.ToInfo
			End With
			Return obj
		End Function
		''' <summary>
		''' Since there is only one member, the result is exactly ToInfo's own Equals result.
		''' </summary>
		Public Shadows Function Equals(ByVal objInfo As CEmailMode) As Boolean
			With objInfo
				If (Me.ToInfo.Equals(.ToInfo) = False) Then
					Return False
				End If
			End With
			Return True
		End Function
	End Class
End Namespace
