' Pairs an X and a Y CDefineItem. Copy assigns both to a new instance, and Equals requires both to
' match.
Namespace Define.Objects.Address.Parameter.ProgramKey
	Public Class CDimension2
		Private myX As New Defines.Parameter.CDefineItem
		Public Property X() As Defines.Parameter.CDefineItem
			Get
				Return myX
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myX = value
			End Set
		End Property
		Private myY As New Defines.Parameter.CDefineItem
		Public Property Y() As Defines.Parameter.CDefineItem
			Get
				Return myY
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myY = value
			End Set
		End Property
		Public Function Copy() As CDimension2
			Dim obj As New CDimension2
			With obj
				.X = Me.X
				.Y = Me.Y
			End With
			Return obj
		End Function
		''' <summary>
		''' Returns True only when X and Y both report equal. A Nothing argument throws on the first
		''' member access.
		''' </summary>
		Public Shadows Function Equals(ByVal objInfo As CDimension2) As Boolean
			With objInfo
				If (Me.X.Equals(.X) = False) Then
					Return False
				End If
				If (Me.Y.Equals(.Y) = False) Then
					Return False
				End If
			End With
			Return True
		End Function
	End Class
End Namespace
