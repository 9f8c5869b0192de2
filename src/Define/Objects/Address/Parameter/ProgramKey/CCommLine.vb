' Holds a pair of CDefineItem settings, AutoInfo and Line. It gives a Copy and a typed Equals so
' that CFaxCommonMode can duplicate and compare it as one unit.
Namespace Define.Objects.Address.Parameter.ProgramKey
	Public Class CCommLine
		Private myAutoInfo As New Defines.Parameter.CDefineItem
		Public Property AutoInfo() As Defines.Parameter.CDefineItem
			Get
				Return myAutoInfo
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myAutoInfo = value
			End Set
		End Property
		Private myLine As New Defines.Parameter.CDefineItem
		Public Property Line() As Defines.Parameter.CDefineItem
			Get
				Return myLine
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myLine = value
			End Set
		End Property
		''' <summary>
		''' Builds a new instance and assigns both items to it directly, without calling a Copy on
		''' either of them.
		''' </summary>
		Public Function Copy() As CCommLine
			Dim obj As New CCommLine
			With obj
				.AutoInfo = Me.AutoInfo
				.Line = Me.Line
			End With
			Return obj
		End Function
		''' <summary>
		''' objInfo must not be Nothing, because its members are read straight away. The method
		''' returns False at the first item whose Equals fails.
		''' </summary>
		Public Shadows Function Equals(ByVal objInfo As CCommLine) As Boolean
			With objInfo
				If (Me.AutoInfo.Equals(.AutoInfo) = False) Then
					Return False
				End If
				If (Me.Line.Equals(.Line) = False) Then
					Return False
				End If
			End With
			Return True
		End Function
	End Class
End Namespace
