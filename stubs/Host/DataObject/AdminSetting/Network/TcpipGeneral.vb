' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network):
' TCP/IP general settings (address, auto configuration, DNS).
Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
    <Serializable()> Public Class CTcpipGeneral
        Public Property Enable As String = ""
        Public Property Address As New Parameter.CTcpipAddress
        Public Property Dns As New Parameter.CDns
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.Parameter
    <Serializable()> Public Class CTcpipAddress
        Public Property IpDefinitionMethod As String = ""
        Public Property AutoConfigList As New CAutoConfigList
        Public Property IpAddress As String = ""
        Public Property Subnetmask As String = ""
        Public Property Gateway As String = ""
    End Class

    <Serializable()> Public Class CAutoConfig : Inherits CEnableSetting
        Public Property Index As String = ""
        Public Property Name As String = ""
    End Class

    <Serializable()> Public Class CAutoConfigList : Inherits List(Of CAutoConfig)
    End Class

    <Serializable()> Public Class CDns
        Public Property HostName As String = ""
        Public Property DomainName As String = ""
        Public Property DnsDomainAutoObtain As String = ""
        Public Property DnsServerAutoObtain As String = ""
        Public Property DynamicDnsSetting As String = ""
        Public Property DnsSearchDomainList As New CDnsSearchDomainList
        Public Property DNSServerList As New CDnsServerList
        Public Property IsDnsDomainAutoObtain As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(DnsDomainAutoObtain)
            End Get
            Set(value As Boolean)
                DnsDomainAutoObtain = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
        Public Property IsDnsServerAutoObtain As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(DnsServerAutoObtain)
            End Get
            Set(value As Boolean)
                DnsServerAutoObtain = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
        Public Property IsDynamicDnsSetting As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(DynamicDnsSetting)
            End Get
            Set(value As Boolean)
                DynamicDnsSetting = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
    End Class

    <Serializable()> Public Class CDnsSearchDomain
        Public Property DomainName As String = ""
    End Class

    <Serializable()> Public Class CDnsSearchDomainList : Inherits List(Of CDnsSearchDomain)
    End Class

    <Serializable()> Public Class CDnsServer
        Public Property Priority As String = ""
        Public Property IpAddress As String = ""
    End Class

    <Serializable()> Public Class CDnsServerList : Inherits List(Of CDnsServer)
    End Class
End Namespace
