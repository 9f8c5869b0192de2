' Groups four CDefineItem settings named Mh, Mr, Mmr and Jbig. Like the other ProgramKey classes,
' it has a Copy and an Equals that compares member by member.
Namespace Define.Objects.Address.Parameter.ProgramKey
	Public Class CCompression
		Private myMh As New Defines.Parameter.CDefineItem
		Public Property Mh() As Defines.Parameter.CDefineItem
			Get
				Return myMh
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myMh = value
			End Set
		End Property
		Private myMr As New Defines.Parameter.CDefineItem
		Public Property Mr() As Defines.Parameter.CDefineItem
			Get
				Return myMr
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myMr = value
			End Set
		End Property
		Private myMmr As New Defines.Parameter.CDefineItem
		Public Property Mmr() As Defines.Parameter.CDefineItem
			Get
				Return myMmr
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myMmr = value
			End Set
		End Property
		Private myJbig As New Defines.Parameter.CDefineItem
		Public Property Jbig() As Defines.Parameter.CDefineItem
			Get
				Return myJbig
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myJbig = value
			End Set
		End Property
		''' <summary>
		''' Assigns all four items to a fresh instance as they stand. No nested Copy is called here,
		''' unlike in the classes that hold other ProgramKey objects.
		''' </summary>
		Public Function Copy() As CCompression
			Dim obj As New CCompression
			With obj
				.Mh = Me.Mh
				.Mr = Me.Mr
				.Mmr = Me.Mmr
				.Jbig = Me.Jbig
			End With
			Return obj
		End Function
		''' <summary>
		''' Shadows hides the inherited Equals by name only when the call is made through a
		''' CCompression reference; calls made through Object still use the base method. The checks
		''' run in the order Mh, Mr, Mmr, Jbig and stop at the first mismatch.
		''' </summary>
		Public Shadows Function Equals(ByVal objInfo As CCompression) As Boolean
			With objInfo
				If (Me.Mh.Equals(.Mh) = False) Then
					Return False
				End If
				If (Me.Mr.Equals(.Mr) = False) Then
					Return False
				End If
				If (Me.Mmr.Equals(.Mmr) = False) Then
					Return False
				End If
				If (Me.Jbig.Equals(.Jbig) = False) Then
					Return False
				End If
			End With
			Return True
		End Function
	End Class
End Namespace
