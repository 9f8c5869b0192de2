' Holds a single PhoneNumber CDefineItem. Copy assigns it to a new CFaxMode, and Equals returns
' PhoneNumber's own Equals result.
Namespace Define.Objects.Address.Parameter.ProgramKey
	Public Class CFaxMode
		Private myPhoneNumber As New Defines.Parameter.CDefineItem
		Public Property PhoneNumber() As Defines.Parameter.CDefineItem
			Get
				Return myPhoneNumber
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myPhoneNumber = value
			End Set
		End Property
		Public Function Copy() As CFaxMode
			Dim obj As New CFaxMode
			With obj
				.PhoneNumber = Me.PhoneNumber
			End With
			Return obj
		End Function
		''' <summary>
		''' objInfo must not be Nothing, since its PhoneNumber is read straight away.
		''' </summary>
		Public Shadows Function Equals(ByVal objInfo As CFaxMode) As Boolean
			With objInfo
				If (Me.PhoneNumber.Equals(.PhoneNumber) = False) Then
					Return False
				End If
			End With
			Return True
		End Function
	End Class
End Namespace
