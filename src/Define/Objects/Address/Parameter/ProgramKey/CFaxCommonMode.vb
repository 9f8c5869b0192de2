' Gathers the fax settings shared across send types: six CDefineItem values and two nested
' objects, a CCommLine and a CInOutSide. Copy assigns the six items directly but routes both
' nested objects through their own Copy. Equals compares all eight members in declaration order
' and returns at the first difference. CFaxConfiguration holds one instance and relies on these
' two methods when it copies or compares itself.
Namespace Define.Objects.Address.Parameter.ProgramKey
	Public Class CFaxCommonMode
		Private myFaxCapability As New Defines.Parameter.CDefineItem
		Public Property FaxCapability() As Defines.Parameter.CDefineItem
			Get
				Return myFaxCapability
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myFaxCapability = value
			End Set
		End Property
		''' <summary>
		''' Starts as a fresh CCommLine, so CommLine.Copy and CommLine.Equals can be called on a new
		''' instance without a Nothing check. If Nothing is assigned through the setter, Copy and
		''' Equals here throw when they reach this member.
		''' </summary>
		Private myCommLine As New CCommLine
		Public Property CommLine() As CCommLine
			Get
				Return myCommLine
			End Get
			Set(ByVal value As CCommLine)
				myCommLine = value
			End Set
		End Property
		Private myOverseas As New Defines.Parameter.CDefineItem
		Public Property Overseas() As Defines.Parameter.CDefineItem
			Get
				Return myOverseas
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myOverseas = value
			End Set
		End Property
		Private myEcm As New Defines.Parameter.CDefineItem
		Public Property Ecm() As Defines.Parameter.CDefineItem
			Get
				Return myEcm
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myEcm = value
			End Set
		End Property
		Private myV34Modem As New Defines.Parameter.CDefineItem
		Public Property V34Modem() As Defines.Parameter.CDefineItem
			Get
				Return myV34Modem
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myV34Modem = value
			End Set
		End Property
		Private myInOutSide As New CInOutSide
		Public Property InOutSide() As CInOutSide
			Get
				Return myInOutSide
			End Get
			Set(ByVal value As CInOutSide)
				myInOutSide = value
			End Set
		End Property
		Private myNumberOfOriginal As New Defines.Parameter.CDefineItem
		Public Property NumberOfOriginal() As Defines.Parameter.CDefineItem
			Get
				Return myNumberOfOriginal
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myNumberOfOriginal = value
			End Set
		End Property
		Private myCheck As New Defines.Parameter.CDefineItem
		Public Property Check() As Defines.Parameter.CDefineItem
			Get
				Return myCheck
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myCheck = value
			End Set
		End Property
		''' <summary>
		''' When adding a member, add it both here and in Equals. A CDefineItem member goes across
		''' by assignment, while a nested ProgramKey object goes across by its Copy, following the
		''' pattern of CommLine and InOutSide.
		''' </summary>
		Public Function Copy() As CFaxCommonMode
			Dim Obj As New CFaxCommonMode
			With Obj
				.FaxCapability = Me.FaxCapability
				.CommLine = Me.CommLine.Copy
				.Overseas = Me.Overseas
				.Ecm = Me.Ecm
				.V34Modem = Me.V34Modem
				.InOutSide = Me.InOutSide.Copy
				.NumberOfOriginal = Me.NumberOfOriginal
				.Check = Me.Check
			End With
			Return Obj
		End Function
		''' <summary>
		''' Returns False at the first differing member. For example, a mismatch in Ecm returns
		''' before V34Modem, InOutSide, NumberOfOriginal and Check are compared. CommLine and
		''' InOutSide are compared through their own typed Equals.
		''' </summary>
		Public Shadows Function Equals(ByVal objInfo As CFaxCommonMode) As Boolean
			With objInfo
				If (Me.FaxCapability.Equals(.FaxCapability) = False) Then
					Return False
				End If
				If (Me.CommLine.Equals(.CommLine) = False) Then
					Return False
				End If
				If (Me.Overseas.Equals(.Overseas) = False) Then
					Return False
				End If
				If (Me.Ecm.Equals(.Ecm) = False) Then
					Return False
				End If
				If (Me.V34Modem.Equals(.V34Modem) = False) Then
					Return False
				End If
				If (Me.InOutSide.Equals(.InOutSide) = False) Then
					Return False
				End If
				If (Me.NumberOfOriginal.Equals(.NumberOfOriginal) = False) Then
					Return False
				End If
				If (Me.Check.Equals(.Check) = False) Then
					Return False
				End If
			End With
			Return True
		End Function
	End Class
End Namespace
