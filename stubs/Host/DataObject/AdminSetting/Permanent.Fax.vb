' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject): the device's permanent
' fax settings (ID, TTI/RTI, line parameters, send/receive modes, PBX, reports, forwarding, dial-in,
' remote reception, resend, closed reception, second line). Values are text, flags "True"/"False".
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent
    <Serializable()> Public Class CPermanentFax
        Public Property FaxID As New CFaxID
        Public Property Information As New CFaxInformation
        Public Property CircuitParameter As New CFaxCircuitParameter
        Public Property SendReceiveMode As New CFaxSendReceiveMode
        Public Property Pbx As New CFaxPbx
        Public Property Report As New CFaxReport
        Public Property FunctionInfo As New CFaxFunctionInfo
        Public Property Forwarding As New CFaxForwarding
        Public Property DialIn As New CFaxDialIn
        Public Property RemoteOn As New CFaxRemoteOn
        Public Property MemoryReceive As New CFaxMemoryReceive
        Public Property Resend As New CFaxResend
        Public Property CloseReceive As New CFaxCloseReceive
        Public Property MultiLinesSetting As New CMultiLinesSetting
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter
    <Serializable()> Public Class CFaxID
        Public Property ID As String = ""
        Public Property Name As String = ""
    End Class

    <Serializable()> Public Class CFaxInformation
        Public Property Tti As String = ""
        Public Property Rti As String = ""
    End Class

    ''' <summary>Line parameters (the second line uses DialType, NumberOfReceive and the monitor sound).</summary>
    <Serializable()> Public Class CFaxCircuitParameter
        Public Property DialType As String = ""
        Public Property ReceiveType As String = ""
        Public Property NumberOfReceive As String = ""
        Public Property NumberOfReDial As String = ""
        Public Property IntervalOfReDial As String = ""
        Public Property AutoCircuitChange As String = Boolean.FalseString
        Public Property IsAutoCircuitChange As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(AutoCircuitChange)
            End Get
            Set(ByVal value As Boolean)
                AutoCircuitChange = value.ToString()
            End Set
        End Property
        Public Property OuterTelephone As New COuterTelephone
        Public Property AnsweringDevice As String = Boolean.FalseString
        Public Property IsAnsweringDevice As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(AnsweringDevice)
            End Get
            Set(ByVal value As Boolean)
                AnsweringDevice = value.ToString()
            End Set
        End Property
        Public Property CircuitMonitorSound As New CCircuitMonitorSound
    End Class

    ''' <summary>The external telephone: ring sound on/off and call time (seconds, text).</summary>
    <Serializable()> Public Class COuterTelephone
        Public Property Sound As String = Boolean.FalseString
        Public Property IsSound As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Sound)
            End Get
            Set(ByVal value As Boolean)
                Sound = value.ToString()
            End Set
        End Property
        Public Property CallTime As String = ""
    End Class

    <Serializable()> Public Class CCircuitMonitorSound
        Public Property Enable As String = Boolean.FalseString
        Public Property IsEnable As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Enable)
            End Get
            Set(ByVal value As Boolean)
                Enable = value.ToString()
            End Set
        End Property
        Public Property Volume As String = ""
    End Class

    <Serializable()> Public Class CFaxSendReceiveMode
        Public Property SendMode As String = ""
        Public Property ReceiveMode As String = ""
        Public Property OutputTray As String = ""
        Public Property PowerSave As String = ""
        Public Property InchPaper As String = ""
        Public Property PaperSelect As New CFaxPaperSelect
        Public Property MinimumMagnification As String = ""
        Public Property PageSplit As String = ""
        Public Property FeedTray As String = ""
        Public Property DeleteAfterPolling As String = ""
        Public Property Copies As String = ""
        Public Property Refuse As String = ""
        Public Property DuplexPrint As String = ""
        Public Property BoxError As New CFaxBoxError
        Public Property AddressCheckDisplay As String = ""
        Public Property ProhibitMultiSend As String = ""
    End Class

    <Serializable()> Public Class CFaxPaperSelect
        Public Property Type As String = ""
        Public Property SizeCode As String = ""
    End Class

    <Serializable()> Public Class CFaxBoxError
        Public Property Over4Digit As String = ""
        Public Property UnregisteredBox As String = ""
    End Class

    <Serializable()> Public Class CFaxPbx
        Public Property Enable As String = Boolean.FalseString
        Public Property OutlineAccessCode As String = ""
    End Class

    <Serializable()> Public Class CFaxReport
        Public Property CommunicationList As String = ""
        Public Property Result As String = ""
        Public Property Sequential As String = ""
        Public Property TimerReserve As String = ""
        Public Property Confidential As String = ""
        Public Property Board As String = ""
        Public Property RelayResult As String = ""
        Public Property RelayAccept As String = ""
        Public Property PcFaxError As String = ""
        Public Property Broadcast As String = ""
        Public Property ShowSendResult As String = ""
    End Class

    <Serializable()> Public Class CFaxFunctionInfo
        Public Property FCode As String = ""
        Public Property NumberDisplay As String = ""
        Public Property NameDisplay As String = ""
        Public Property Bind As String = ""
    End Class

    <Serializable()> Public Class CFaxForwarding
        Public Property LineType As String = ""
        Public Property ToInfo As String = ""
        Public Property Condition As String = ""
    End Class

    <Serializable()> Public Class CFaxDialIn
        Public Property Enable As String = Boolean.FalseString
        Public Property FaxNo As String = ""
        Public Property TelNo As String = ""
        Public Property PcFaxNo As String = ""
    End Class

    <Serializable()> Public Class CFaxRemoteOn
        Public Property Enable As String = Boolean.FalseString
        Public Property No As String = ""
    End Class

    <Serializable()> Public Class CFaxMemoryReceive
        Public Property ReceiveOn As String = ""
    End Class

    <Serializable()> Public Class CFaxResend
        Public Property Enable As String = Boolean.FalseString
        Public Property KeepTime As String = ""
    End Class

    <Serializable()> Public Class CFaxCloseReceive
        Public Property CloseOn As String = ""
        Public Property Password As String = ""
    End Class

    <Serializable()> Public Class CMultiLinesSetting
        Public Property CircuitParameter As New CFaxCircuitParameter
        Public Property MultiLinesFunction As New CMultiLinesFunction
        Public Property LineSetting As New CMultiLinesLineSetting
    End Class

    <Serializable()> Public Class CMultiLinesFunction
        Public Property PcFaxSetting As String = ""
        Public Property NumberDisplay As String = ""
        Public Property NameDisplay As String = ""
    End Class

    <Serializable()> Public Class CMultiLinesLineSetting
        Public Property Line2Setting As String = ""
    End Class
End Namespace
