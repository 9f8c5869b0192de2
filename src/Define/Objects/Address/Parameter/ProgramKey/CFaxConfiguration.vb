' Holds a CFaxCommonMode, a CFaxSendMode and a CIfaxCapability, the last exposed as IfaxMode. Copy
' and Equals delegate to each child's own Copy and Equals, so copying or comparing a configuration
' walks the whole nested structure.
Namespace Define.Objects.Address.Parameter.ProgramKey
	Public Class CFaxConfiguration
		Private myFaxCommonMode As New CFaxCommonMode
		Public Property FaxCommonMode() As CFaxCommonMode
			Get
				Return myFaxCommonMode
			End Get
			Set(ByVal value As CFaxCommonMode)
				myFaxCommonMode = value
			End Set
		End Property
		Private myFaxSendMode As New CFaxSendMode
		Public Property FaxSendMode() As CFaxSendMode
			Get
				Return myFaxSendMode
			End Get
			Set(ByVal value As CFaxSendMode)
				myFaxSendMode = value
			End Set
		End Property
		Private myIfaxMode As New CIfaxCapability
		Public Property IfaxMode() As CIfaxCapability
			Get
				Return myIfaxMode
			End Get
			Set(ByVal value As CIfaxCapability)
				myIfaxMode = value
			End Set
		End Property
		''' <summary>
		''' Unlike the leaf classes, this class duplicates every member through Copy; none is copied
		''' by plain assignment.
		''' </summary>
		Public Function Copy() As CFaxConfiguration
			Dim obj As New CFaxConfiguration
			With obj
				.FaxCommonMode = Me.FaxCommonMode.Copy
				.FaxSendMode = Me.FaxSendMode.Copy
				.IfaxMode = Me.IfaxMode.Copy
			End With
			Return obj
		End Function
		''' <summary>
		''' Compares in the order common mode, send mode, then IfaxMode. A child set to Nothing on
		''' either side throws once its comparison is reached.
		''' </summary>
		Public Shadows Function Equals(ByVal objInfo As CFaxConfiguration) As Boolean
			With objInfo
				If (Me.FaxCommonMode.Equals(.FaxCommonMode) = False) Then
					Return False
				End If
				If (Me.FaxSendMode.Equals(.FaxSendMode) = False) Then
					Return False
				End If
				If (Me.IfaxMode.Equals(.IfaxMode) = False) Then
					Return False
				End If
			End With
			Return True
		End Function
	End Class
End Namespace
