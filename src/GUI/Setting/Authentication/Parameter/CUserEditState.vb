' Bundles the per-field edit state for a user entry: two CTextBox holders for password and mail
' text, one CComboBox, nine CCheckBox holders for the enabled switches, and a CLimitSetting for
' the print limits. Each field is initialized with its own instance, so state starts fresh for
' each CUserEditState. The properties return those instances directly, so Compare and Move calls
' made on them build up state inside this object. Setters replace an instance outright and discard
' the state it had built up.
Namespace GUI.Setting.Authentication.Parameter
    Public Class CUserEditState
        ''' <summary>
        ''' Password and mail address follow the CTextBox rules: a mismatch on Compare blanks the
        ''' edit string for good, and Move copies only when Checked.
        ''' </summary>
        Private myPasswordText As CTextBox = New CTextBox
        Private myMailAddressText As CTextBox = New CTextBox
        ''' <summary>
        ''' This is the only CComboBox holder across these edit-state classes; the track state has
        ''' no counterpart.
        ''' </summary>
        Private myTrackCombo As CComboBox = New CComboBox
        ''' <summary>
        ''' The color, black-and-white and color-send checks mirror the three found in
        ''' CTrackEditState. The copy, scan, fax, box, print and print-send checks exist only here.
        ''' </summary>
        Private myColorEnabledCheck As CCheckBox = New CCheckBox
        Private myBwEnabledCheck As CCheckBox = New CCheckBox
        Private myCopyEnabledCheck As CCheckBox = New CCheckBox
        Private myScanEnabledCheck As CCheckBox = New CCheckBox
        Private myFaxEnabledCheck As CCheckBox = New CCheckBox
        Private myBoxEnabledCheck As CCheckBox = New CCheckBox
        Private myPrintEnabledCheck As CCheckBox = New CCheckBox
        Private myPrintSendEnabledCheck As CCheckBox = New CCheckBox
        Private myColorSendEnabledCheck As CCheckBox = New CCheckBox
        ''' <summary>
        ''' This is the same CLimitSetting type the track state uses, so its Compare and Move
        ''' overloads accept either CTrackSetting or CAuthUserSetting. Nothing here ties this
        ''' instance to one of them.
        ''' </summary>
        Private myLimitSetting As CLimitSetting = New CLimitSetting

        Public Property PasswordText() As CTextBox
            Get
                Return myPasswordText
            End Get
            Set(ByVal value As CTextBox)
                myPasswordText = value
            End Set
        End Property

        Public Property MailAddressText() As CTextBox
            Get
                Return myMailAddressText
            End Get
            Set(ByVal value As CTextBox)
                myMailAddressText = value
            End Set
        End Property

        Public Property TrackCombo() As CComboBox
            Get
                Return myTrackCombo
            End Get
            Set(ByVal value As CComboBox)
                myTrackCombo = value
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

        Public Property CopyEnabledCheck() As CCheckBox
            Get
                Return myCopyEnabledCheck
            End Get
            Set(ByVal value As CCheckBox)
                myCopyEnabledCheck = value
            End Set
        End Property

        Public Property ScanEnabledCheck() As CCheckBox
            Get
                Return myScanEnabledCheck
            End Get
            Set(ByVal value As CCheckBox)
                myScanEnabledCheck = value
            End Set
        End Property

        Public Property FaxEnabledCheck() As CCheckBox
            Get
                Return myFaxEnabledCheck
            End Get
            Set(ByVal value As CCheckBox)
                myFaxEnabledCheck = value
            End Set
        End Property

        Public Property BoxEnabledCheck() As CCheckBox
            Get
                Return myBoxEnabledCheck
            End Get
            Set(ByVal value As CCheckBox)
                myBoxEnabledCheck = value
            End Set
        End Property

        Public Property PrintEnabledCheck() As CCheckBox
            Get
                Return myPrintEnabledCheck
            End Get
            Set(ByVal value As CCheckBox)
                myPrintEnabledCheck = value
            End Set
        End Property

        Public Property PrintSendEnabledCheck() As CCheckBox
            Get
                Return myPrintSendEnabledCheck
            End Get
            Set(ByVal value As CCheckBox)
                myPrintSendEnabledCheck = value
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

        ''' <summary>
        ''' Replacing the limit setting also swaps in the new instance's Execute flags, so set those
        ''' flags after any swap.
        ''' </summary>
        Public Property LimitSetting() As CLimitSetting
            Get
                Return myLimitSetting
            End Get
            Set(ByVal value As CLimitSetting)
                myLimitSetting = value
            End Set
        End Property
    End Class
End Namespace
