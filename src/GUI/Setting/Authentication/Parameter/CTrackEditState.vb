' Bundles the per-field edit state for a track entry: two CTextBox holders, three CCheckBox
' holders and a CLimitSetting. Each field starts with its own new instance, so every text holder
' begins Equal and Unchecked, and both Execute flags of the limit setting begin False. The
' properties hand out these instances directly, so callers change them in place.
Namespace GUI.Setting.Authentication.Parameter
	Public Class CTrackEditState
		Private myPasswordText As CTextBox = New CTextBox
		Private myTrackInfoText As CTextBox = New CTextBox
		Private myColorEnabledCheck As CCheckBox = New CCheckBox
		Private myBwEnabledCheck As CCheckBox = New CCheckBox
		Private myColorSendEnabledCheck As CCheckBox = New CCheckBox
		Private myLimitSetting As CLimitSetting = New CLimitSetting

		Public Property PasswordText() As CTextBox
			Get
				Return myPasswordText
			End Get
			Set(ByVal value As CTextBox)
				myPasswordText = value
			End Set
		End Property

		Public Property TrackInfoText() As CTextBox
			Get
				Return myTrackInfoText
			End Get
			Set(ByVal value As CTextBox)
				myTrackInfoText = value
			End Set
		End Property

		Public Property ColorEnabledCheck() As CCheckBox
			Get
				Return myColorEnabledCheck
			End Get
			Set(ByVal value As CCheckBox)
				myColorEnabledCheck = value
			End Set
		End Property

		Public Property BwEnabledCheck() As CCheckBox
			Get
				Return myBwEnabledCheck
			End Get
			Set(ByVal value As CCheckBox)
				myBwEnabledCheck = value
			End Set
		End Property

		Public Property ColorSendEnabledCheck() As CCheckBox
			Get
				Return myColorSendEnabledCheck
			End Get
			Set(ByVal value As CCheckBox)
				myColorSendEnabledCheck = value
			End Set
		End Property

		Public Property LimitSetting() As CLimitSetting
			Get
				Return myLimitSetting
			End Get
			Set(ByVal value As CLimitSetting)
				' Assigning a new CLimitSetting drops whatever Compare results and Execute flags
				' the previous one held.
				myLimitSetting = value
			End Set
		End Property

	End Class
End Namespace
