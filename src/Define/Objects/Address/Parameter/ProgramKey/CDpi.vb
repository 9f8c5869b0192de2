' Holds X and Y CDefineItem settings. Copy moves both to a new CDpi, and Equals checks X before Y.
Namespace Define.Objects.Address.Parameter.ProgramKey
	Public Class CDpi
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
		Public Function Copy() As CDpi
			Dim obj As New CDpi
			With obj
				.X = Me.X
				.Y = Me.Y
			End With
			Return obj
		End Function
		''' <summary>
		''' Stops at X when it differs, so Y's Equals is called only when X already matches.
		''' </summary>
		Public Shadows Function Equals(ByVal objInfo As CDpi) As Boolean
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
