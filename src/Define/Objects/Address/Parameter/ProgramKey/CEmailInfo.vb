' Keeps two CDefineItem settings, SubjectNo and ContentsNo, and offers the same Copy and typed
' Equals used across the ProgramKey classes.
Namespace Define.Objects.Address.Parameter.ProgramKey
	Public Class CEmailInfo
		Private mySubjectNo As New Defines.Parameter.CDefineItem
		Public Property SubjectNo() As Defines.Parameter.CDefineItem
			Get
				Return mySubjectNo
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				mySubjectNo = value
			End Set
		End Property
		Private myContentsNo As New Defines.Parameter.CDefineItem
		Public Property ContentsNo() As Defines.Parameter.CDefineItem
			Get
				Return myContentsNo
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myContentsNo = value
			End Set
		End Property
		''' <summary>
		''' Both items are assigned straight across to the new instance; no Copy is called on them.
		''' </summary>
		Public Function Copy() As CEmailInfo
			Dim obj As New CEmailInfo
			With obj
				.SubjectNo = Me.SubjectNo
				.ContentsNo = Me.ContentsNo
			End With
			Return obj
		End Function
		''' <summary>
		''' objInfo must be an instance. SubjectNo is compared first, and a mismatch there returns
		''' False without checking ContentsNo.
		''' </summary>
		Public Shadows Function Equals(ByVal objInfo As CEmailInfo) As Boolean
			With objInfo
				If (Me.SubjectNo.Equals(.SubjectNo) = False) Then
					Return False
				End If
				If (Me.ContentsNo.Equals(.ContentsNo) = False) Then
					Return False
				End If
			End With
			Return True
		End Function
	End Class
End Namespace
