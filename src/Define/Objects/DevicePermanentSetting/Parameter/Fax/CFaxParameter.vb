' Holds fax-related device settings as a tree of small classes: CDefineItem values are the leaves,
' and CFaxCircuitParameter and CMultiLinesSetting hold other classes from this file. Every class
' follows one pattern. The constructor fills each field with a new instance. Copy builds a fresh
' object and assigns each member, calling Copy on nested classes so the result gets its own nested
' objects. Equals compares member by member and stops at the first mismatch, so a difference at
' any depth makes an outer comparison False. Copy and Equals read members without null checks, so
' every field must be non-Nothing on both sides.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.DevicePermanentSetting.Parameter.Fax

    ''' <summary>
    ''' ダイアルイン情報
    ''' </summary>
    Public Class CDialIn
        ''' <summary>
        ''' Enable
        ''' </summary>
        Private myEnable As CDefineItem
        ''' <summary>
        ''' Like every property in this file, the setter stores the given value as it is; assigning
        ''' Nothing makes a later Copy pass Nothing along and a later Equals fail on this member,
        ''' because Equals calls a method on it without a check.
        ''' </summary>
        Public Property Enable() As CDefineItem
            Get
                Return myEnable
            End Get
            Set(ByVal value As CDefineItem)
                myEnable = value
            End Set
        End Property
        ''' <summary>
        ''' FaxNo
        ''' </summary>
        Private myFaxNo As CDefineItem
        Public Property FaxNo() As CDefineItem
            Get
                Return myFaxNo
            End Get
            Set(ByVal value As CDefineItem)
                myFaxNo = value
            End Set
        End Property
        ''' <summary>
        ''' TelNo
        ''' </summary>
        Private myTelNo As CDefineItem
        Public Property TelNo() As CDefineItem
            Get
                Return myTelNo
            End Get
            Set(ByVal value As CDefineItem)
                myTelNo = value
            End Set
        End Property
        ''' <summary>
        ''' PcFaxNo
        ''' </summary>
        Private myPcFaxNo As CDefineItem
        Public Property PcFaxNo() As CDefineItem
            Get
                Return myPcFaxNo
            End Get
            Set(ByVal value As CDefineItem)
                myPcFaxNo = value
            End Set
        End Property

        ''' <summary>
        ''' Gives all four members a new CDefineItem so that Copy and Equals, which read every
        ''' member without checking for Nothing, work on an instance straight after construction.
        ''' </summary>
        Public Sub New()
            Me.myEnable = New CDefineItem
            Me.myFaxNo = New CDefineItem
            Me.myTelNo = New CDefineItem
            Me.myPcFaxNo = New CDefineItem
        End Sub

        ''' <summary>
        ''' The four items made by the new object's constructor are replaced at once by this
        ''' object's values; CDefineItem members are assigned directly rather than through a Copy
        ''' call, and the returned CDialIn is a separate object, so assigning its properties later
        ''' leaves the source's properties unchanged.
        ''' </summary>
        Public Function Copy() As CDialIn
            'インスタンス作成
            Dim cReturnValue As New CDialIn

            With cReturnValue
                'オブジェクトコピー
                .Enable = Me.Enable
                .FaxNo = Me.FaxNo
                .TelNo = Me.TelNo
                .PcFaxNo = Me.PcFaxNo
            End With

            Return cReturnValue
        End Function

        ''' <summary>
        ''' オブジェクト一致比較処理
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True：一致　False：不一致</returns>
        Public Function Equals(ByVal objInfo As CDialIn) As Boolean
            ' Comparison follows declaration order and returns False at the first
            ' CDefineItem.Equals that fails, so later members are not checked; for example, if
            ' only TelNo differs, Enable and FaxNo pass and the third test returns False. objInfo
            ' must not be Nothing, since its Enable is read without a check and would raise a
            ' NullReferenceException.
            Dim cComparisonInfo As CDialIn

            cComparisonInfo = objInfo

            'Enable
            If Me.Enable.Equals(cComparisonInfo.Enable) = False Then
                Return False
            End If
            'FaxNo
            If Me.FaxNo.Equals(cComparisonInfo.FaxNo) = False Then
                Return False
            End If
            'TelNo
            If Me.TelNo.Equals(cComparisonInfo.TelNo) = False Then
                Return False
            End If
            'PcFaxNo
            If Me.PcFaxNo.Equals(cComparisonInfo.PcFaxNo) = False Then
                Return False
            End If

            cComparisonInfo = Nothing

            Return True
        End Function

    End Class

    ''' <summary>
    ''' FAX回線監視音情報
    ''' </summary>
    Public Class CFaxCircuitMonitorSound
        ''' <summary>
        ''' Enable
        ''' </summary>
        Private myEnable As CDefineItem
        Public Property Enable() As CDefineItem
            Get
                Return myEnable
            End Get
            Set(ByVal value As CDefineItem)
                myEnable = value
            End Set
        End Property
        ''' <summary>
        ''' Volume
        ''' </summary>
        Private myVolume As CDefineItem
        Public Property Volume() As CDefineItem
            Get
                Return myVolume
            End Get
            Set(ByVal value As CDefineItem)
                myVolume = value
            End Set
        End Property

        ''' <summary>
        ''' Initializes both members so the object can be copied and compared right after
        ''' construction, including when CFaxCircuitParameter creates it as one of its members.
        ''' </summary>
        Public Sub New()
            Me.myEnable = New CDefineItem
            Me.myVolume = New CDefineItem
        End Sub

        ''' <summary>
        ''' Returns a new object holding this object's Enable and Volume values;
        ''' CFaxCircuitParameter.Copy calls this so its result gets its own CFaxCircuitMonitorSound
        ''' instead of the source's instance.
        ''' </summary>
        Public Function Copy() As CFaxCircuitMonitorSound
            'インスタンス作成
            Dim cReturnValue As New CFaxCircuitMonitorSound

            With cReturnValue
                'オブジェクトコピー
                .Enable = Me.Enable
                .Volume = Me.Volume
            End With

            Return cReturnValue
        End Function

        ''' <summary>
        ''' オブジェクト一致比較処理
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True：一致　False：不一致</returns>
        Public Function Equals(ByVal objInfo As CFaxCircuitMonitorSound) As Boolean
            ' Enable is tested before Volume and the first mismatch returns False;
            ' CFaxCircuitParameter.Equals uses this result as its last check, so a difference in
            ' Volume alone makes a whole circuit parameter unequal.
            Dim cComparisonInfo As CFaxCircuitMonitorSound

            cComparisonInfo = objInfo

            'Enable
            If Me.Enable.Equals(cComparisonInfo.Enable) = False Then
                Return False
            End If
            'Volume
            If Me.Volume.Equals(cComparisonInfo.Volume) = False Then
                Return False
            End If

            cComparisonInfo = Nothing

            Return True
        End Function

    End Class

    ''' <summary>
    ''' FAX回線情報
    ''' </summary>
    Public Class CFaxCircuitParameter

        ''' <summary>
        ''' Dial Type
        ''' </summary>
        Private myDialType As CDefineItem
        Public Property DialType() As CDefineItem
            Get
                Return myDialType
            End Get
            Set(ByVal value As CDefineItem)
                myDialType = value
            End Set
        End Property
        ''' <summary>
        ''' Receive Type
        ''' </summary>
        Private myReceiveType As CDefineItem
        Public Property ReceiveType() As CDefineItem
            Get
                Return myReceiveType
            End Get
            Set(ByVal value As CDefineItem)
                myReceiveType = value
            End Set
        End Property
        ''' <summary>
        ''' Number of Receive
        ''' </summary>
        Private myNumberOfReceive As CDefineItem
        Public Property NumberOfReceive() As CDefineItem
            Get
                Return myNumberOfReceive
            End Get
            Set(ByVal value As CDefineItem)
                myNumberOfReceive = value
            End Set
        End Property
        ''' <summary>
        ''' Number of Re-Dial
        ''' </summary>
        Private myNumberOfReDial As CDefineItem
        Public Property NumberOfReDial() As CDefineItem
            Get
                Return myNumberOfReDial
            End Get
            Set(ByVal value As CDefineItem)
                myNumberOfReDial = value
            End Set
        End Property
        ''' <summary>
        ''' Interval of Re-Dial
        ''' </summary>
        Private myIntervalOfReDial As CDefineItem
        Public Property IntervalOfReDial() As CDefineItem
            Get
                Return myIntervalOfReDial
            End Get
            Set(ByVal value As CDefineItem)
                myIntervalOfReDial = value
            End Set
        End Property
        ''' <summary>
        ''' AutoCircuitChange
        ''' </summary>
        Private myAutoCircuitChange As CDefineItem
        Public Property AutoCircuitChange() As CDefineItem
            Get
                Return myAutoCircuitChange
            End Get
            Set(ByVal value As CDefineItem)
                myAutoCircuitChange = value
            End Set
        End Property
        ''' <summary>
        ''' OuterTelephone
        ''' </summary>
        Private myOuterTelephone As COuterTelephone
        ''' <summary>
        ''' Unlike the CDefineItem members, this nested object is copied and compared through its
        ''' own Copy and Equals, so it must hold a COuterTelephone instance, not Nothing, whenever
        ''' either method runs.
        ''' </summary>
        Public Property OuterTelephone() As COuterTelephone
            Get
                Return myOuterTelephone
            End Get
            Set(ByVal value As COuterTelephone)
                myOuterTelephone = value
            End Set
        End Property
        ''' <summary>
        ''' AnsweringDevice
        ''' </summary>
        Private myAnsweringDevice As CDefineItem
        Public Property AnsweringDevice() As CDefineItem
            Get
                Return myAnsweringDevice
            End Get
            Set(ByVal value As CDefineItem)
                myAnsweringDevice = value
            End Set
        End Property
        ''' <summary>
        ''' Circuit monitor sound
        ''' </summary>
        Private myCircuitMonitorSound As CFaxCircuitMonitorSound
        ''' <summary>
        ''' Same rule as OuterTelephone: Copy calls CircuitMonitorSound.Copy and Equals calls
        ''' CircuitMonitorSound.Equals, so a Nothing value here raises a NullReferenceException in
        ''' both.
        ''' </summary>
        Public Property CircuitMonitorSound() As CFaxCircuitMonitorSound
            Get
                Return myCircuitMonitorSound
            End Get
            Set(ByVal value As CFaxCircuitMonitorSound)
                myCircuitMonitorSound = value
            End Set
        End Property

        ''' <summary>
        ''' Creates seven CDefineItem members plus a COuterTelephone and a CFaxCircuitMonitorSound,
        ''' whose own constructors fill their inner items, so the whole tree under this object is
        ''' non-Nothing after construction.
        ''' </summary>
        Public Sub New()
            Me.myDialType = New CDefineItem
            Me.myReceiveType = New CDefineItem
            Me.myNumberOfReceive = New CDefineItem
            Me.myNumberOfReDial = New CDefineItem
            Me.myIntervalOfReDial = New CDefineItem
            Me.myAutoCircuitChange = New CDefineItem
            Me.myOuterTelephone = New COuterTelephone
            Me.myAnsweringDevice = New CDefineItem
            Me.myCircuitMonitorSound = New CFaxCircuitMonitorSound
        End Sub

        ''' <summary>
        ''' Assigns the seven CDefineItem members directly but takes OuterTelephone and
        ''' CircuitMonitorSound through their own Copy, so the result owns new nested objects; for
        ''' example, setting Sound on the copy's OuterTelephone leaves the source's
        ''' OuterTelephone.Sound unchanged, because the two OuterTelephone objects are different
        ''' instances.
        ''' </summary>
        Public Function Copy() As CFaxCircuitParameter
            'インスタンス作成
            Dim cReturnValue As New CFaxCircuitParameter

            With cReturnValue
                'オブジェクトコピー
                .DialType = Me.DialType
                .ReceiveType = Me.ReceiveType
                .NumberOfReceive = Me.NumberOfReceive
                .NumberOfReDial = Me.NumberOfReDial
                .IntervalOfReDial = Me.IntervalOfReDial
                .AutoCircuitChange = Me.AutoCircuitChange
                ' Calling Copy here instead of assigning the reference keeps the two nested
                ' objects apart; with a plain assignment, both parameters would point at one
                ' COuterTelephone, and a property set through either would show in both.
                .OuterTelephone = Me.OuterTelephone.Copy
                .AnsweringDevice = Me.AnsweringDevice
                .CircuitMonitorSound = Me.CircuitMonitorSound.Copy
            End With

            Return cReturnValue
        End Function

        ''' <summary>
        ''' オブジェクト一致比較処理
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True：一致　False：不一致</returns>
        Public Function Equals(ByVal objInfo As CFaxCircuitParameter) As Boolean
            ' Runs nine checks in declaration order and returns False at the first failure; the
            ' OuterTelephone and CircuitMonitorSound checks delegate to those classes' Equals.
            ' Worked case: if only CircuitMonitorSound.Volume differs, the first eight checks
            ' pass, the ninth calls CFaxCircuitMonitorSound.Equals, which passes Enable, fails
            ' Volume and returns False, so this method returns False.
            Dim cComparisonInfo As CFaxCircuitParameter

            cComparisonInfo = objInfo

            'Dial Type
            If Me.DialType.Equals(cComparisonInfo.DialType) = False Then
                Return False
            End If
            'Receive Type
            If Me.ReceiveType.Equals(cComparisonInfo.ReceiveType) = False Then
                Return False
            End If
            'Number of Receive
            If Me.NumberOfReceive.Equals(cComparisonInfo.NumberOfReceive) = False Then
                Return False
            End If
            'Number of Re-Dial
            If Me.NumberOfReDial.Equals(cComparisonInfo.NumberOfReDial) = False Then
                Return False
            End If
            'Interval of Re-Dial
            If Me.IntervalOfReDial.Equals(cComparisonInfo.IntervalOfReDial) = False Then
                Return False
            End If
            'AutoCircuitChange
            If Me.AutoCircuitChange.Equals(cComparisonInfo.AutoCircuitChange) = False Then
                Return False
            End If
            'OuterTelephone
            If Me.OuterTelephone.Equals(cComparisonInfo.OuterTelephone) = False Then
                Return False
            End If
            'AnsweringDevice
            If Me.AnsweringDevice.Equals(cComparisonInfo.AnsweringDevice) = False Then
                Return False
            End If
            'Circuit monitor sound
            If Me.CircuitMonitorSound.Equals(cComparisonInfo.CircuitMonitorSound) = False Then
                Return False
            End If

            cComparisonInfo = Nothing

            Return True
        End Function

    End Class

    ''' <summary>
    ''' Groups the four CDefineItem settings FCode, NumberDisplay, NameDisplay and Bind with the
    ''' same construct, copy and compare pattern as the other classes here; it shares NumberDisplay
    ''' and NameDisplay with CFunctionInfo but has FCode and Bind where that class has PcFaxSetting.
    ''' </summary>
    Public Class CFaxFunctionInfo

        ''' <summary>
        ''' FCode
        ''' </summary>
        Private myFCode As CDefineItem
        Public Property FCode() As CDefineItem
            Get
                Return myFCode
            End Get
            Set(ByVal value As CDefineItem)
                myFCode = value
            End Set
        End Property
        ''' <summary>
        ''' Number Display
        ''' </summary>
        Private myNumberDisplay As CDefineItem
        Public Property NumberDisplay() As CDefineItem
            Get
                Return myNumberDisplay
            End Get
            Set(ByVal value As CDefineItem)
                myNumberDisplay = value
            End Set
        End Property
        ''' <summary>
        ''' Name Display
        ''' </summary>
        Private myNameDisplay As CDefineItem
        Public Property NameDisplay() As CDefineItem
            Get
                Return myNameDisplay
            End Get
            Set(ByVal value As CDefineItem)
                myNameDisplay = value
            End Set
        End Property
        ''' <summary>
        ''' Bind
        ''' </summary>
        Private myBind As CDefineItem
        Public Property Bind() As CDefineItem
            Get
                Return myBind
            End Get
            Set(ByVal value As CDefineItem)
                myBind = value
            End Set
        End Property

        ''' <summary>
        ''' Fills all four members so that Copy and Equals never meet a Nothing member on a newly
        ''' built instance.
        ''' </summary>
        Public Sub New()
            Me.myFCode = New CDefineItem
            Me.myNumberDisplay = New CDefineItem
            Me.myNameDisplay = New CDefineItem
            Me.myBind = New CDefineItem
        End Sub

        ''' <summary>
        ''' Returns a new object whose four members are assigned from this one; no nested class is
        ''' involved, so no further Copy call is made.
        ''' </summary>
        Public Function Copy() As CFaxFunctionInfo
            'インスタンス作成
            Dim cReturnValue As New CFaxFunctionInfo

            With cReturnValue
                'オブジェクトコピー
                .FCode = Me.FCode
                .NumberDisplay = Me.NumberDisplay
                .NameDisplay = Me.NameDisplay
                .Bind = Me.Bind
            End With

            Return cReturnValue
        End Function

        ''' <summary>
        ''' オブジェクト一致比較処理
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True：一致　False：不一致</returns>
        Public Function Equals(ByVal objInfo As CFaxFunctionInfo) As Boolean
            ' Checks FCode, NumberDisplay, NameDisplay and Bind in that order and stops at the
            ' first mismatch; True is returned only after all four CDefineItem.Equals calls
            ' succeed. objInfo must not be Nothing.
            Dim cComparisonInfo As CFaxFunctionInfo

            cComparisonInfo = objInfo

            'FCode
            If Me.FCode.Equals(cComparisonInfo.FCode) = False Then
                Return False
            End If
            'Number Display
            If Me.NumberDisplay.Equals(cComparisonInfo.NumberDisplay) = False Then
                Return False
            End If
            'Name Display
            If Me.NameDisplay.Equals(cComparisonInfo.NameDisplay) = False Then
                Return False
            End If
            'Bind
            If Me.Bind.Equals(cComparisonInfo.Bind) = False Then
                Return False
            End If

            cComparisonInfo = Nothing

            Return True
        End Function

    End Class

    ''' <summary>
    ''' FAXID情報
    ''' </summary>
    Public Class CFaxID

        ''' <summary>
        ''' FAXID
        ''' </summary>
        Private myID As CDefineItem
        Public Property ID() As CDefineItem
            Get
                Return myID
            End Get
            Set(ByVal value As CDefineItem)
                myID = value
            End Set
        End Property
        ''' <summary>
        ''' FAX名称
        ''' </summary>
        Private myName As CDefineItem
        Public Property Name() As CDefineItem
            Get
                Return myName
            End Get
            Set(ByVal value As CDefineItem)
                myName = value
            End Set
        End Property

        ''' <summary>
        ''' Both the ID and the Name item are created here, so a new CFaxID can be compared or
        ''' copied without further setup.
        ''' </summary>
        Public Sub New()
            Me.myID = New CDefineItem
            Me.myName = New CDefineItem
        End Sub

        ''' <summary>
        ''' Builds a separate CFaxID and assigns ID and Name from this object; replacing ID on the
        ''' result afterwards does not change this object's ID property.
        ''' </summary>
        Public Function Copy() As CFaxID
            'インスタンス作成
            Dim cReturnValue As New CFaxID

            With cReturnValue
                'オブジェクトコピー
                .ID = Me.ID
                .Name = Me.Name
            End With

            Return cReturnValue
        End Function

        ''' <summary>
        ''' オブジェクト一致比較処理
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True：一致　False：不一致</returns>
        Public Function Equals(ByVal objInfo As CFaxID) As Boolean
            ' ID is compared first and Name second; a mismatch in ID returns False without
            ' comparing Name, and True means both CDefineItem.Equals calls returned True.
            Dim cComparisonInfo As CFaxID

            cComparisonInfo = objInfo

            'FAXID
            If Me.ID.Equals(cComparisonInfo.ID) = False Then
                Return False
            End If
            'FAX名称
            If Me.Name.Equals(cComparisonInfo.Name) = False Then
                Return False
            End If

            cComparisonInfo = Nothing

            Return True
        End Function

    End Class

    ''' <summary>
    ''' Forward or Transfer情報
    ''' </summary>
    Public Class CForwarding

        ''' <summary>
        ''' Line Type
        ''' </summary>
        Private myLineType As CDefineItem
        Public Property LineType() As CDefineItem
            Get
                Return myLineType
            End Get
            Set(ByVal value As CDefineItem)
                myLineType = value
            End Set
        End Property
        ''' <summary>
        ''' To Info
        ''' </summary>
        Private myToInfo As CDefineItem
        Public Property ToInfo() As CDefineItem
            Get
                Return myToInfo
            End Get
            Set(ByVal value As CDefineItem)
                myToInfo = value
            End Set
        End Property
        ''' <summary>
        ''' Condition
        ''' </summary>
        Private myCondition As CDefineItem
        Public Property Condition() As CDefineItem
            Get
                Return myCondition
            End Get
            Set(ByVal value As CDefineItem)
                myCondition = value
            End Set
        End Property

        ''' <summary>
        ''' Creates LineType, ToInfo and Condition so that the three-step comparison in Equals has
        ''' an object to call on for each member.
        ''' </summary>
        Public Sub New()
            Me.myLineType = New CDefineItem
            Me.myToInfo = New CDefineItem
            Me.myCondition = New CDefineItem
        End Sub

        ''' <summary>
        ''' Assigns the three members of a fresh CForwarding from this one; the items the new
        ''' object's constructor made are discarded by these assignments.
        ''' </summary>
        Public Function Copy() As CForwarding
            'インスタンス作成
            Dim cReturnValue As New CForwarding

            With cReturnValue
                'オブジェクトコピー
                .LineType = Me.LineType
                .ToInfo = Me.ToInfo
                .Condition = Me.Condition
            End With

            Return cReturnValue
        End Function

        ''' <summary>
        ''' オブジェクト一致比較処理
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True：一致　False：不一致</returns>
        Public Function Equals(ByVal objInfo As CForwarding) As Boolean
            ' Compares LineType, then ToInfo, then Condition, and returns False at the first one
            ' that differs; for example, equal LineType and ToInfo with different Condition reach
            ' the third test and return False there.
            Dim cComparisonInfo As CForwarding

            cComparisonInfo = objInfo

            'Line Type
            If Me.LineType.Equals(cComparisonInfo.LineType) = False Then
                Return False
            End If
            'To Info
            If Me.ToInfo.Equals(cComparisonInfo.ToInfo) = False Then
                Return False
            End If
            'Condition
            If Me.Condition.Equals(cComparisonInfo.Condition) = False Then
                Return False
            End If

            cComparisonInfo = Nothing

            Return True
        End Function

    End Class

    ''' <summary>
    ''' Holds PcFaxSetting, NumberDisplay and NameDisplay and is the FunctionInfo member of
    ''' CMultiLinesSetting, so its Copy and Equals run inside that class's Copy and Equals.
    ''' </summary>
    Public Class CFunctionInfo

        ''' <summary>
        ''' PcFaxSetting
        ''' </summary>
        Private myPcFaxSetting As CDefineItem
        Public Property PcFaxSetting() As CDefineItem
            Get
                Return myPcFaxSetting
            End Get
            Set(ByVal value As CDefineItem)
                myPcFaxSetting = value
            End Set
        End Property
        ''' <summary>
        ''' Number Display
        ''' </summary>
        Private myNumberDisplay As CDefineItem
        Public Property NumberDisplay() As CDefineItem
            Get
                Return myNumberDisplay
            End Get
            Set(ByVal value As CDefineItem)
                myNumberDisplay = value
            End Set
        End Property
        ''' <summary>
        ''' Name Display
        ''' </summary>
        Private myNameDisplay As CDefineItem
        Public Property NameDisplay() As CDefineItem
            Get
                Return myNameDisplay
            End Get
            Set(ByVal value As CDefineItem)
                myNameDisplay = value
            End Set
        End Property

        ''' <summary>
        ''' Fills all three members; CMultiLinesSetting creates this object in its own constructor,
        ''' so these items exist for every new CMultiLinesSetting as well.
        ''' </summary>
        Public Sub New()
            Me.myPcFaxSetting = New CDefineItem
            Me.myNumberDisplay = New CDefineItem
            Me.myNameDisplay = New CDefineItem
        End Sub

        ''' <summary>
        ''' Called by CMultiLinesSetting.Copy, it returns a new CFunctionInfo with the three
        ''' CDefineItem members assigned directly, so each multi-line copy gets its own
        ''' CFunctionInfo object.
        ''' </summary>
        Public Function Copy() As CFunctionInfo
            'インスタンス作成
            Dim cReturnValue As New CFunctionInfo

            With cReturnValue
                'オブジェクトコピー
                .PcFaxSetting = Me.PcFaxSetting
                .NumberDisplay = Me.NumberDisplay
                .NameDisplay = Me.NameDisplay
            End With

            Return cReturnValue
        End Function

        ''' <summary>
        ''' オブジェクト一致比較処理
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True：一致　False：不一致</returns>
        Public Function Equals(ByVal objInfo As CFunctionInfo) As Boolean
            ' Checks PcFaxSetting, NumberDisplay and NameDisplay in order and returns False at the
            ' first mismatch; CMultiLinesSetting.Equals takes this result as its second check.
            Dim cComparisonInfo As CFunctionInfo

            cComparisonInfo = objInfo

            'PcFaxSetting
            If Me.PcFaxSetting.Equals(cComparisonInfo.PcFaxSetting) = False Then
                Return False
            End If

            'Number Display
            If Me.NumberDisplay.Equals(cComparisonInfo.NumberDisplay) = False Then
                Return False
            End If
            'Name Display
            If Me.NameDisplay.Equals(cComparisonInfo.NameDisplay) = False Then
                Return False
            End If

            cComparisonInfo = Nothing

            Return True
        End Function

    End Class

    ''' <summary>
    ''' Information情報
    ''' </summary>
    Public Class CInformation

        ''' <summary>
        ''' TTI
        ''' </summary>
        Private myTti As CDefineItem
        Public Property Tti() As CDefineItem
            Get
                Return myTti
            End Get
            Set(ByVal value As CDefineItem)
                myTti = value
            End Set
        End Property
        ''' <summary>
        ''' RTI
        ''' </summary>
        Private myRti As CDefineItem
        Public Property Rti() As CDefineItem
            Get
                Return myRti
            End Get
            Set(ByVal value As CDefineItem)
                myRti = value
            End Set
        End Property

        ''' <summary>
        ''' Creates the Tti and Rti items so both comparisons in Equals have a target on a new
        ''' instance.
        ''' </summary>
        Public Sub New()
            Me.myTti = New CDefineItem
            Me.myRti = New CDefineItem
        End Sub

        ''' <summary>
        ''' Returns a separate CInformation whose Tti and Rti are assigned from this one.
        ''' </summary>
        Public Function Copy() As CInformation
            'インスタンス作成
            Dim cReturnValue As New CInformation

            With cReturnValue
                'オブジェクトコピー
                .Tti = Me.Tti
                .Rti = Me.Rti
            End With

            Return cReturnValue
        End Function

        ''' <summary>
        ''' オブジェクト一致比較処理
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True：一致　False：不一致</returns>
        Public Function Equals(ByVal objInfo As CInformation) As Boolean
            ' Tti is checked before Rti; when Tti differs the method returns False at once, and
            ' True is reached only when both items compare equal.
            Dim cComparisonInfo As CInformation

            cComparisonInfo = objInfo

            'TTI
            If Me.Tti.Equals(cComparisonInfo.Tti) = False Then
                Return False
            End If
            'RTI
            If Me.Rti.Equals(cComparisonInfo.Rti) = False Then
                Return False
            End If

            cComparisonInfo = Nothing

            Return True
        End Function

    End Class

    ''' <summary>
    ''' Line Setting情報
    ''' </summary>
    Public Class CLineSetting
        ''' <summary>
        ''' Line 2 Setting
        ''' </summary>
        Private myLine2Setting As CDefineItem
        Public Property Line2Setting() As CDefineItem
            Get
                Return myLine2Setting
            End Get
            Set(ByVal value As CDefineItem)
                myLine2Setting = value
            End Set
        End Property

        ''' <summary>
        ''' The single member is created here, so Copy and Equals work on a new instance without any
        ''' setup.
        ''' </summary>
        Public Sub New()
            Me.myLine2Setting = New CDefineItem
        End Sub

        ''' <summary>
        ''' Used by CMultiLinesSetting.Copy, it gives each multi-line copy its own CLineSetting
        ''' holding this object's Line2Setting value.
        ''' </summary>
        Public Function Copy() As CLineSetting
            'インスタンス作成
            Dim cReturnValue As New CLineSetting

            With cReturnValue
                'オブジェクトコピー
                .Line2Setting = Me.Line2Setting
            End With

            Return cReturnValue
        End Function

        ''' <summary>
        ''' オブジェクト一致比較処理
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True：一致　False：不一致</returns>
        Public Function Equals(ByVal objInfo As CLineSetting) As Boolean
            ' With one member, the result equals the result of Line2Setting.Equals;
            ' CMultiLinesSetting.Equals reaches this only after its CircuitParameter and
            ' FunctionInfo checks have passed.
            Dim cComparisonInfo As CLineSetting

            cComparisonInfo = objInfo

            'Line 2 Setting
            If Me.Line2Setting.Equals(cComparisonInfo.Line2Setting) = False Then
                Return False
            End If

            cComparisonInfo = Nothing

            Return True
        End Function

    End Class

    ''' <summary>
    ''' Wraps the single ReceiveOn item in the same construct, copy and compare pattern as the other
    ''' classes in this namespace.
    ''' </summary>
    Public Class CMemoryReceive

        ''' <summary>
        ''' Receive On
        ''' </summary>
        Private myReceiveOn As CDefineItem
        Public Property ReceiveOn() As CDefineItem
            Get
                Return myReceiveOn
            End Get
            Set(ByVal value As CDefineItem)
                myReceiveOn = value
            End Set
        End Property

        ''' <summary>
        ''' ReceiveOn is created here so that Equals can call it on any new instance.
        ''' </summary>
        Public Sub New()
            Me.myReceiveOn = New CDefineItem
        End Sub

        ''' <summary>
        ''' Returns a new CMemoryReceive carrying this object's ReceiveOn value.
        ''' </summary>
        Public Function Copy() As CMemoryReceive
            'インスタンス作成
            Dim cReturnValue As New CMemoryReceive

            With cReturnValue
                'オブジェクトコピー
                .ReceiveOn = Me.ReceiveOn
            End With

            Return cReturnValue
        End Function

        ''' <summary>
        ''' オブジェクト一致比較処理
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True：一致　False：不一致</returns>
        Public Function Equals(ByVal objInfo As CMemoryReceive) As Boolean
            ' The result is that of ReceiveOn.Equals; objInfo must not be Nothing, since its
            ' ReceiveOn is read without a check.
            Dim cComparisonInfo As CMemoryReceive

            cComparisonInfo = objInfo

            'Receive On
            If Me.ReceiveOn.Equals(cComparisonInfo.ReceiveOn) = False Then
                Return False
            End If

            cComparisonInfo = Nothing

            Return True
        End Function

    End Class

    ''' <summary>
    ''' マルチライン情報
    ''' </summary>
    Public Class CMultiLinesSetting

        ''' <summary>
        ''' Circuit Parameter
        ''' </summary>
        Private myCircuitParameter As CCircuitParameter
        ''' <summary>
        ''' This setter, like FunctionInfo and LineSetting, stores the given instance as it is; Copy
        ''' and Equals then call methods on it, so Nothing here raises a NullReferenceException in
        ''' both.
        ''' </summary>
        Public Property CircuitParameter() As CCircuitParameter
            Get
                Return myCircuitParameter
            End Get
            Set(ByVal value As CCircuitParameter)
                myCircuitParameter = value
            End Set
        End Property
        ''' <summary>
        ''' Function Info
        ''' </summary>
        Private myFunctionInfo As CFunctionInfo
        Public Property FunctionInfo() As CFunctionInfo
            Get
                Return myFunctionInfo
            End Get
            Set(ByVal value As CFunctionInfo)
                myFunctionInfo = value
            End Set
        End Property
        ''' <summary>
        ''' Line Setting
        ''' </summary>
        Private myLineSetting As CLineSetting
        Public Property LineSetting() As CLineSetting
            Get
                Return myLineSetting
            End Get
            Set(ByVal value As CLineSetting)
                myLineSetting = value
            End Set
        End Property

        ''' <summary>
        ''' Creates a CCircuitParameter, a CFunctionInfo and a CLineSetting; the last two fill their
        ''' own CDefineItem members, so Copy and Equals can reach every leaf under them.
        ''' </summary>
        Public Sub New()
            Me.myCircuitParameter = New CCircuitParameter
            Me.myFunctionInfo = New CFunctionInfo
            Me.myLineSetting = New CLineSetting
        End Sub

        ''' <summary>
        ''' Every member here is a nested object, so all three are taken through their own Copy
        ''' rather than assigned; for FunctionInfo and LineSetting this yields new instances built
        ''' by CFunctionInfo.Copy and CLineSetting.Copy.
        ''' </summary>
        Public Function Copy() As CMultiLinesSetting
            'インスタンス作成
            Dim cReturnValue As New CMultiLinesSetting

            With cReturnValue
                'オブジェクトコピー
                .CircuitParameter = Me.CircuitParameter.Copy
                .FunctionInfo = Me.FunctionInfo.Copy
                .LineSetting = Me.LineSetting.Copy
            End With

            Return cReturnValue
        End Function

        ''' <summary>
        ''' オブジェクト一致比較処理
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True：一致　False：不一致</returns>
        Public Function Equals(ByVal objInfo As CMultiLinesSetting) As Boolean
            ' Delegates each comparison to the member's own Equals, in the order CircuitParameter,
            ' FunctionInfo, LineSetting. For example, with two settings that differ only in
            ' FunctionInfo.NameDisplay, the first check passes, CFunctionInfo.Equals passes
            ' PcFaxSetting and NumberDisplay, then fails NameDisplay, and this method returns
            ' False without comparing LineSetting.
            Dim cComparisonInfo As CMultiLinesSetting

            cComparisonInfo = objInfo

            'Circuit Parameter
            If Me.CircuitParameter.Equals(cComparisonInfo.CircuitParameter) = False Then
                Return False
            End If
            'Function Info
            If Me.FunctionInfo.Equals(cComparisonInfo.FunctionInfo) = False Then
                Return False
            End If
            'Line Setting
            If Me.LineSetting.Equals(cComparisonInfo.LineSetting) = False Then
                Return False
            End If

            cComparisonInfo = Nothing

            Return True
        End Function

    End Class

    ''' <summary>
    ''' 外線電話情報
    ''' </summary>
    Public Class COuterTelephone

        ''' <summary>
        ''' Sound
        ''' </summary>
        Private mySound As CDefineItem
        Public Property Sound() As CDefineItem
            Get
                Return mySound
            End Get
            Set(ByVal value As CDefineItem)
                mySound = value
            End Set
        End Property
        ''' <summary>
        ''' Call Time
        ''' </summary>
        Private myCallTime As CDefineItem
        Public Property CallTime() As CDefineItem
            Get
                Return myCallTime
            End Get
            Set(ByVal value As CDefineItem)
                myCallTime = value
            End Set
        End Property

        ''' <summary>
        ''' Creates Sound and CallTime; because CFaxCircuitParameter builds this object in its
        ''' constructor, both items also exist under every new circuit parameter.
        ''' </summary>
        Public Sub New()
            Me.mySound = New CDefineItem
            Me.myCallTime = New CDefineItem
        End Sub

        ''' <summary>
        ''' CFaxCircuitParameter.Copy calls this, so each copied circuit parameter holds its own
        ''' COuterTelephone with this object's Sound and CallTime values.
        ''' </summary>
        Public Function Copy() As COuterTelephone
            'インスタンス作成
            Dim cReturnValue As New COuterTelephone

            With cReturnValue
                'オブジェクトコピー
                .Sound = Me.Sound
                .CallTime = Me.CallTime
            End With

            Return cReturnValue
        End Function

        ''' <summary>
        ''' オブジェクト一致比較処理
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True：一致　False：不一致</returns>
        Public Function Equals(ByVal objInfo As COuterTelephone) As Boolean
            ' Sound is compared before CallTime and the first mismatch returns False; this result
            ' becomes the OuterTelephone check in CFaxCircuitParameter.Equals.
            Dim cComparisonInfo As COuterTelephone

            cComparisonInfo = objInfo

            'Sound
            If Me.Sound.Equals(cComparisonInfo.Sound) = False Then
                Return False
            End If
            'Call Time
            If Me.CallTime.Equals(cComparisonInfo.CallTime) = False Then
                Return False
            End If

            cComparisonInfo = Nothing

            Return True
        End Function

    End Class

    ''' <summary>
    ''' Paper Select情報
    ''' </summary>
    Public Class CPaperSelect

        ''' <summary>
        ''' Type
        ''' </summary>
        Private myTypeInfo As CDefineItem
        Public Property TypeInfo() As CDefineItem
            Get
                Return myTypeInfo
            End Get
            Set(ByVal value As CDefineItem)
                myTypeInfo = value
            End Set
        End Property
        ''' <summary>
        ''' Size
        ''' </summary>
        Private mySizeCode As CDefineItem
        Public Property SizeCode() As CDefineItem
            Get
                Return mySizeCode
            End Get
            Set(ByVal value As CDefineItem)
                mySizeCode = value
            End Set
        End Property

        ''' <summary>
        ''' The fields behind TypeInfo and SizeCode are both created here, so a new CPaperSelect can
        ''' be compared at once.
        ''' </summary>
        Public Sub New()
            Me.myTypeInfo = New CDefineItem
            Me.mySizeCode = New CDefineItem
        End Sub

        ''' <summary>
        ''' Returns a separate CPaperSelect with TypeInfo and SizeCode assigned from this object.
        ''' </summary>
        Public Function Copy() As CPaperSelect
            'インスタンス作成
            Dim cReturnValue As New CPaperSelect

            With cReturnValue
                'オブジェクトコピー
                .TypeInfo = Me.TypeInfo
                .SizeCode = Me.SizeCode
            End With

            Return cReturnValue
        End Function

        ''' <summary>
        ''' オブジェクト一致比較処理
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True：一致　False：不一致</returns>
        Public Function Equals(ByVal objInfo As CPaperSelect) As Boolean
            ' TypeInfo is checked first, then SizeCode; a differing TypeInfo returns False without
            ' comparing SizeCode, and True needs both CDefineItem.Equals calls to return True.
            Dim cComparisonInfo As CPaperSelect

            cComparisonInfo = objInfo

            'Type
            If Me.TypeInfo.Equals(cComparisonInfo.TypeInfo) = False Then
                Return False
            End If
            'Size
            If Me.SizeCode.Equals(cComparisonInfo.SizeCode) = False Then
                Return False
            End If

            cComparisonInfo = Nothing

            Return True
        End Function

    End Class

    ''' <summary>
    ''' PBX情報
    ''' </summary>
    Public Class CPbx

        ''' <summary>
        ''' Enable
        ''' </summary>
        Private myEnable As CDefineItem
        Public Property Enable() As CDefineItem
            Get
                Return myEnable
            End Get
            Set(ByVal value As CDefineItem)
                myEnable = value
            End Set
        End Property
        ''' <summary>
        ''' Outline Access Code
        ''' </summary>
        Private myOutlineAccessCode As CDefineItem
        Public Property OutlineAccessCode() As CDefineItem
            Get
                Return myOutlineAccessCode
            End Get
            Set(ByVal value As CDefineItem)
                myOutlineAccessCode = value
            End Set
        End Property

        ''' <summary>
        ''' Creates Enable and OutlineAccessCode so both checks in Equals have an object to call on.
        ''' </summary>
        Public Sub New()
            Me.myEnable = New CDefineItem
            Me.myOutlineAccessCode = New CDefineItem
        End Sub

        ''' <summary>
        ''' Returns a new CPbx holding this object's Enable and OutlineAccessCode values; later
        ''' property assignments on the result do not change this object's properties.
        ''' </summary>
        Public Function Copy() As CPbx
            'インスタンス作成
            Dim cReturnValue As New CPbx

            With cReturnValue
                'オブジェクトコピー
                .Enable = Me.Enable
                .OutlineAccessCode = Me.OutlineAccessCode
            End With

            Return cReturnValue
        End Function

        ''' <summary>
        ''' オブジェクト一致比較処理
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True：一致　False：不一致</returns>
        Public Function Equals(ByVal objInfo As CPbx) As Boolean
            ' Enable is compared first and OutlineAccessCode second; for example, two CPbx objects
            ' with equal Enable but different OutlineAccessCode pass the first test and return
            ' False at the second.
            Dim cComparisonInfo As CPbx

            cComparisonInfo = objInfo

            'Enable
            If Me.Enable.Equals(cComparisonInfo.Enable) = False Then
                Return False
            End If
            'Outline Access Code
            If Me.OutlineAccessCode.Equals(cComparisonInfo.OutlineAccessCode) = False Then
                Return False
            End If

            cComparisonInfo = Nothing

            Return True
        End Function

    End Class

End Namespace
