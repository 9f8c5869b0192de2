' Holds an EncipherLevel and an OpenPassword CDefineItem plus a nested CAuthorizeSetting. Copy
' passes the nested setting through its own Copy but assigns the two items directly. Equals walks
' all three members in order.
Namespace Define.Objects.Address.Parameter.ProgramKey
	Public Class CEncipherPdfSetting
		Private myEncipherLevel As New Defines.Parameter.CDefineItem
		Public Property EncipherLevel() As Defines.Parameter.CDefineItem
			Get
				Return myEncipherLevel
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myEncipherLevel = value
			End Set
		End Property
		Private myOpenPassword As New Defines.Parameter.CDefineItem
		Public Property OpenPassword() As Defines.Parameter.CDefineItem
			Get
				Return myOpenPassword
			End Get
			Set(ByVal value As Defines.Parameter.CDefineItem)
				myOpenPassword = value
			End Set
		End Property
		Private myAuthorizeSetting As New CAuthorizeSetting
		Public Property AuthorizeSetting() As CAuthorizeSetting
			Get
				Return myAuthorizeSetting
			End Get
			Set(ByVal value As CAuthorizeSetting)
				myAuthorizeSetting = value
			End Set
		End Property
		''' <summary>
		''' AuthorizeSetting goes through its Copy rather than being assigned, unlike the two
		''' CDefineItem members.
		''' </summary>
		Public Function Copy() As CEncipherPdfSetting
			Dim obj As New CEncipherPdfSetting
			With obj
				.EncipherLevel = Me.EncipherLevel
				.OpenPassword = Me.OpenPassword
				.AuthorizeSetting = Me.AuthorizeSetting.Copy
			End With
			Return obj
		End Function
		''' <summary>
		''' Level and password are checked before AuthorizeSetting, so the nested comparison runs
		''' only when both of them already match. The lower-case equals calls resolve to the same
		''' methods because VB names are case-insensitive.
		''' </summary>
		Public Shadows Function Equals(ByVal objInfo As CEncipherPdfSetting) As Boolean
			With objInfo
				If (Me.EncipherLevel.equals(.EncipherLevel) = False) Then
					return False
				End If
				If (Me.OpenPassword.equals(.OpenPassword) = False) Then
					return False
				End If
				If (Me.AuthorizeSetting.equals(.AuthorizeSetting) = False) Then
					Return False
				End If
			End With
			Return True
		End Function
	End Class
End Namespace
