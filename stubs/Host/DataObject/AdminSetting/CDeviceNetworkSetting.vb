' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject): the device's network
' settings, one part per protocol (the parts themselves are in AdminSetting/Network/).
Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting
    <Serializable()> Public Class CDeviceNetworkSetting
        Public Property TcpipGeneral As New Network.CTcpipGeneral
        Public Property WindowsNetwork As New Network.CWindowsNetwork
        Public Property NetWare As New Network.CNetWare
        Public Property AppleTalk As New Network.CAppleTalk
        Public Property Bonjour As New Network.CBonjour
        Public Property Ipp As New Network.CIpp
        Public Property FtpClient As New Network.CFtpClient
        Public Property Ftpd As New CFtpd
        Public Property RawPort As New Network.CRawPort
        Public Property TcpSocket As New Network.CTcpSocket
        Public Property Snmp As New Network.CSnmp
        Public Property Ldap As New Network.CLdap
        Public Property MailSend As New Network.CMailSend
        Public Property MailReceive As New Network.CMailReceive
        Public Property Ntp As New Network.CNtp
        Public Property IPFiltering As New Network.CIPFiltering
        Public Property OpenApiSetting As New COpenApiSetting
    End Class

    ''' <summary>The device's FTP server: on/off ("True"/"False").</summary>
    <Serializable()> Public Class CFtpd
        Public Property Enable As String = Boolean.FalseString
        Public Property IsEnable As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Enable)
            End Get
            Set(ByVal value As Boolean)
                Enable = value.ToString()
            End Set
        End Property
    End Class

    ''' <summary>The OpenAPI ports (plain and SSL).</summary>
    <Serializable()> Public Class COpenApiSetting
        Public Property PortNo As String = ""
        Public Property SslPortNo As String = ""
    End Class
End Namespace
