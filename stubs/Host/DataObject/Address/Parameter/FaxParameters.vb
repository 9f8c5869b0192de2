' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter):
' the fax and internet-fax settings of an address entry (line, modem, send options, capabilities).
' On/off settings are kept as "True"/"False"; the Is... properties read and write them as Boolean.

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter

    <Serializable()>
    Public Class CFaxConfiguration
        Inherits CAddressData(Of CFaxConfiguration)
        Public Property FaxCommonMode As CFaxCommonMode = New CFaxCommonMode
        Public Property FaxSendMode As CFaxSendMode = New CFaxSendMode
        Public Property IfaxMode As CIfaxCapability = New CIfaxCapability
    End Class

    <Serializable()>
    Public Class CFaxCommonMode
        Inherits CAddressData(Of CFaxCommonMode)
        Public Property FaxCapability As String = "False"
        Public Property CommLine As CCommLine = New CCommLine
        Public Property Overseas As String = "False"
        Public Property Ecm As String = "True"
        Public Property V34Modem As String = "True"
        Public Property InOutSide As CInOutSide = New CInOutSide
        Public Property NumberOfOriginal As String = ""
        Public Property Check As String = "False"
        Public Property IsFaxCapability As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(FaxCapability)
            End Get
            Set(ByVal value As Boolean)
                FaxCapability = AddressUtil.OnText(value)
            End Set
        End Property
        Public Property IsOverseas As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Overseas)
            End Get
            Set(ByVal value As Boolean)
                Overseas = AddressUtil.OnText(value)
            End Set
        End Property
        Public Property IsEcmOFF As Boolean
            Get
                Return Not DRADEVIO.Stubs.IsTrue(Ecm)
            End Get
            Set(ByVal value As Boolean)
                Ecm = AddressUtil.OnText(Not value)
            End Set
        End Property
        Public Property IsV34ModemOFF As Boolean
            Get
                Return Not DRADEVIO.Stubs.IsTrue(V34Modem)
            End Get
            Set(ByVal value As Boolean)
                V34Modem = AddressUtil.OnText(Not value)
            End Set
        End Property
        Public Property IsCheck As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Check)
            End Get
            Set(ByVal value As Boolean)
                Check = AddressUtil.OnText(value)
            End Set
        End Property
        Public Sub SetDefault()
            AddressUtil.CopyValues(New CFaxCommonMode, Me)
        End Sub
    End Class

    <Serializable()>
    Public Class CCommLine
        Inherits CAddressData(Of CCommLine)
        Public Property AutoInfo As String = "True"
        Public Property Line As String = ""
        Public Property IsAutoInfo As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(AutoInfo)
            End Get
            Set(ByVal value As Boolean)
                AutoInfo = AddressUtil.OnText(value)
            End Set
        End Property
        ' The line as one value: "None" (chosen automatically), "Line1" or "Line2".
        Public Property CommLine As String
            Get
                Return If(IsAutoInfo, "None", Line)
            End Get
            Set(ByVal value As String)
                IsAutoInfo = (value = "None" OrElse value = "")
                Line = If(IsAutoInfo, "", value)
            End Set
        End Property
    End Class

    <Serializable()>
    Public Class CInOutSide
        Inherits CAddressData(Of CInOutSide)
        Public Property Enable As String = "False"
        Public Property Side As String = ""
    End Class

    <Serializable()>
    Public Class CFaxSendMode
        Inherits CAddressData(Of CFaxSendMode)
        Public Property QuickSend As String = "False"
        Public Property PasswordSend As String = "False"
        Public Property PollingSend As String = "False"
        Public Property FCode As String = "False"
        Public Property Timer As CTimer = New CTimer
        Public Property TxSUB As String = ""
        Public Property TxPWD As String = ""
        Public Property IsQuickSend As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(QuickSend)
            End Get
            Set(ByVal value As Boolean)
                QuickSend = AddressUtil.OnText(value)
            End Set
        End Property
        Public Property IsPasswordSend As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(PasswordSend)
            End Get
            Set(ByVal value As Boolean)
                PasswordSend = AddressUtil.OnText(value)
            End Set
        End Property
        Public Property IsPollingSend As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(PollingSend)
            End Get
            Set(ByVal value As Boolean)
                PollingSend = AddressUtil.OnText(value)
            End Set
        End Property
        Public Property IsFCode As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(FCode)
            End Get
            Set(ByVal value As Boolean)
                FCode = AddressUtil.OnText(value)
            End Set
        End Property
    End Class

    <Serializable()>
    Public Class CTimer
        Inherits CAddressData(Of CTimer)
        Public Property Enable As String = "False"
        Public Property TimeAccessValue As CTimeAccessValue = New CTimeAccessValue
        Public Property IsEnable As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Enable)
            End Get
            Set(ByVal value As Boolean)
                Enable = AddressUtil.OnText(value)
            End Set
        End Property
    End Class

    <Serializable()>
    Public Class CTimeAccessValue
        Inherits CAddressData(Of CTimeAccessValue)
        Public Property Hour As String = "0"
        Public Property Minute As String = "0"
    End Class

    <Serializable()>
    Public Class CIfaxCapability
        Inherits CAddressData(Of CIfaxCapability)
        Public Property Capability As CCapability = New CCapability
    End Class

    <Serializable()>
    Public Class CCapability
        Inherits CAddressData(Of CCapability)
        Public Property IfaxCapability As String = ""
        Public Property ResolutionCapability As CResolutionCapability = New CResolutionCapability
        Public Property PaperCapability As CPaperCapability = New CPaperCapability
        Public Property Compression As CCompression = New CCompression
    End Class

    <Serializable()>
    Public Class CResolutionCapability
        Inherits CAddressData(Of CResolutionCapability)
        Public Property Resol200_100 As String = ""
        Public Property Resol200_200 As String = ""
        Public Property Resol300_300 As String = ""
        Public Property Resol400_400 As String = ""
        Public Property Resol600_600 As String = ""
    End Class

    <Serializable()>
    Public Class CPaperCapability
        Inherits CAddressData(Of CPaperCapability)
        Public Property FaxOriginalWidthA4 As String = ""
        Public Property FaxOriginalWidthB4 As String = ""
        Public Property FaxOriginalWidthA3 As String = ""
    End Class

    <Serializable()>
    Public Class CCompression
        Inherits CAddressData(Of CCompression)
        Public Property Mh As String = ""
        Public Property Mr As String = ""
        Public Property Mmr As String = ""
        Public Property Jbig As String = ""
    End Class
End Namespace
