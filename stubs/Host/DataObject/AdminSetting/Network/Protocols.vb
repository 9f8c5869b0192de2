' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network):
' NetWare, AppleTalk, Bonjour, FTP client, RAW port, TCP socket and NTP settings.
Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
    <Serializable()> Public Class CNetWare : Inherits CEnableSetting
        Public Property FrameType As String = ""
        Public Property PrintMode As String = ""
        Public Property EnableAuthenticationSystem As String = ""
        Public Property EnableIpx As String = ""
        Public Property PServerList As New Parameter.CPServerList
        Public Property NPrinterList As New Parameter.CNPrinterList
        Public Property IsEnableAuthenticationSystem As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(EnableAuthenticationSystem)
            End Get
            Set(value As Boolean)
                EnableAuthenticationSystem = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
        Public Property IsEnableIpx As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(EnableIpx)
            End Get
            Set(value As Boolean)
                EnableIpx = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
    End Class

    <Serializable()> Public Class CAppleTalk : Inherits CEnableSetting
        Public Property PrinterName As String = ""
        Public Property Zone As New Parameter.CAppleTalkZone
    End Class

    <Serializable()> Public Class CBonjour : Inherits CEnableSetting
        Public Property BonjourName As String = ""
    End Class

    <Serializable()> Public Class CFtpClient : Inherits CEnableSetting
        Public Property PortNo As String = ""
        Public Property TimeOut As String = ""
        Public Property Proxy As New Parameter.CFtpProxy
    End Class

    <Serializable()> Public Class CRawPort
        Public Property PortSettingList As New Parameter.CPortSettingList

        Public Function GetItemByIndex(ByVal index As String) As Parameter.CPortSetting
            Return PortSettingList.Find(Function(p) p.Index = index)
        End Function
    End Class

    <Serializable()> Public Class CTcpSocket : Inherits CEnableSetting
        Public Property PortNo As String = ""
        Public Property UserSslTsl As String = ""
        Public Property SslPortNo As String = ""
        Public Property AsciiMode As String = ""
        Public Property AsciiModePortNo As String = ""
        Public Property IsUserSslTsl As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(UserSslTsl)
            End Get
            Set(value As Boolean)
                UserSslTsl = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
        Public Property IsAsciiMode As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(AsciiMode)
            End Get
            Set(value As Boolean)
                AsciiMode = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
    End Class

    <Serializable()> Public Class CNtp : Inherits CEnableSetting
        Public Property ServerAddress As String = ""
        Public Property PortNo As String = ""
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.Parameter
    <Serializable()> Public Class CPServer
        Public Property Index As String = ""
        Public Property Name As String = ""
        Public Property Password As String = ""
        Public Property IsPasswordEnable As Boolean
        Public Property QueueScanRate As String = ""
        Public Property Mode As String = ""
        Public Property FileServer As String = ""
        Public Property Context As String = ""
        Public Property Tree As String = ""
    End Class

    <Serializable()> Public Class CPServerList : Inherits List(Of CPServer)
    End Class

    <Serializable()> Public Class CNPrinter
        Public Property Index As String = ""
        Public Property Name As String = ""
        Public Property Number As String = ""

        ''' <summary>The printer number as a number (0 when it holds none).</summary>
        Public ReadOnly Property NumberValue As Integer
            Get
                Return CInt(Val(Number))
            End Get
        End Property
    End Class

    <Serializable()> Public Class CNPrinterList : Inherits List(Of CNPrinter)
    End Class

    <Serializable()> Public Class CAppleTalkZone
        Public Property Desired As String = ""
    End Class

    <Serializable()> Public Class CFtpProxy
        Public Property ServerAddress As String = ""
        Public Property PortNo As String = ""
    End Class

    <Serializable()> Public Class CPortSetting : Inherits CEnableSetting
        Public Property Index As String = ""
        Public Property PortNo As String = ""
        Public Property PrintSetting As New CRawPrintSetting
    End Class

    <Serializable()> Public Class CPortSettingList : Inherits List(Of CPortSetting)
    End Class

    ''' <summary>Print settings applied to jobs received on a RAW port.</summary>
    <Serializable()> Public Class CRawPrintSetting
        Public Property Enable As String = ""
        Public Property PrintNumber As String = ""
        Public Property Duplex As String = ""
        Public Property Staple As String = ""
        Public Property Punch As String = ""
        Public Property Binding As String = ""
    End Class
End Namespace
