' Carries the send-side fax options: eight CDefineItem settings and a nested CTimer. Copy assigns
' the eight items to the new instance and gives it Timer.Copy, so the timer is the only member
' copied through its own method. Equals compares all nine members in declaration order and stops
' at the first mismatch. CFaxConfiguration reaches these methods through its FaxSendMode member.
Namespace Define.Objects.Address.Parameter.ProgramKey
	Public Class CFaxSendMode
		Private myQuickSend As New Defines.Parameter.CDefineItem
		Public Property QuickSend() As Defines.Parameter.CDefineItem
			Get
				Return myQuickSend
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myQuickSend = value
			End Set
		End Property
		Private myPasswordSend As New Defines.Parameter.CDefineItem
		Public Property PasswordSend() As Defines.Parameter.CDefineItem
			Get
				Return myPasswordSend
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myPasswordSend = value
			End Set
		End Property
		Private myPollingSend As New Defines.Parameter.CDefineItem
		Public Property PollingSend() As Defines.Parameter.CDefineItem
			Get
				Return myPollingSend
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myPollingSend = value
			End Set
		End Property
		Private myFCode As New Defines.Parameter.CDefineItem
		Public Property FCode() As Defines.Parameter.CDefineItem
			Get
				Return myFCode
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myFCode = value
			End Set
		End Property
		Private myIdSend As New Defines.Parameter.CDefineItem
		Public Property IdSend() As Defines.Parameter.CDefineItem
			Get
				Return myIdSend
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myIdSend = value
			End Set
		End Property
		''' <summary>
		''' Created together with the instance so that Timer.Copy and Timer.Equals have an object to
		''' call on. Replacing it with Nothing makes both of those calls throw.
		''' </summary>
		Private myTimer As New CTimer
		Public Property Timer() As CTimer
			Get
				Return myTimer
			End Get
			Set(ByVal value As CTimer)
				myTimer = value
			End Set
		End Property
		Private myTxSUB As New Defines.Parameter.CDefineItem
		Public Property TxSUB() As Defines.Parameter.CDefineItem
			Get
				Return myTxSUB
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myTxSUB = value
			End Set
		End Property
		Private myTxPWD As New Defines.Parameter.CDefineItem
		Public Property TxPWD() As Defines.Parameter.CDefineItem
			Get
				Return myTxPWD
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myTxPWD = value
			End Set
		End Property
		Private myTxSEP As New Defines.Parameter.CDefineItem
		Public Property TxSEP() As Defines.Parameter.CDefineItem
			Get
				Return myTxSEP
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myTxSEP = value
			End Set
		End Property
		''' <summary>
		''' The member order here matches the order in Equals. Keep the two lists in step when
		''' adding a setting; otherwise a copy could compare unequal to its source, or a difference
		''' could go unnoticed.
		''' </summary>
		Public Function Copy() As CFaxSendMode
			Dim obj As New CFaxSendMode
			With obj
				.QuickSend = Me.QuickSend
				.PasswordSend = Me.PasswordSend
				.PollingSend = Me.PollingSend
				.FCode = Me.FCode
				.IdSend = Me.IdSend
				.Timer = Me.Timer.Copy
				.TxSUB = Me.TxSUB
				.TxPWD = Me.TxPWD
				.TxSEP = Me.TxSEP
			End With
			Return obj
		End Function
		''' <summary>
		''' For example, two instances that differ only in TxSEP pass the first eight checks,
		''' including the nested Timer comparison, and return False at the last one. Because of
		''' Shadows, a caller holding the value as Object gets the inherited Equals instead.
		''' </summary>
		Public Shadows Function Equals(ByVal objInfo As CFaxSendMode) As Boolean
			With objInfo
				If (Me.QuickSend.Equals(.QuickSend) = False) Then
					Return False
				End If
				If (Me.PasswordSend.Equals(.PasswordSend) = False) Then
					Return False
				End If
				If (Me.PollingSend.Equals(.PollingSend) = False) Then
					Return False
				End If
				If (Me.FCode.Equals(.FCode) = False) Then
					Return False
				End If
				If (Me.IdSend.Equals(.IdSend) = False) Then
					Return False
				End If
				If (Me.Timer.Equals(.Timer) = False) Then
					Return False
				End If
				If (Me.TxSUB.Equals(.TxSUB) = False) Then
					Return False
				End If
				If (Me.TxPWD.Equals(.TxPWD) = False) Then
					Return False
				End If
				If (Me.TxSEP.Equals(.TxSEP) = False) Then
					Return False
				End If
			End With
			Return True
		End Function
	End Class
End Namespace
