' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network):
' LDAP settings and the LDAP servers.
Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
    <Serializable()> Public Class CLdap : Inherits CEnableSetting
        Public Property DefaultServer As String = ""
        Public Property ServerList As New Parameter.CLdapServerList
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.Parameter
    <Serializable()> Public Class CLdapServer
        Public Property Index As String = ""
        Public Property ServerName As String = ""
        Public Property ServerAddress As String = ""
        Public Property SslOn As String = ""
        Public Property PortNo As String = ""
        Public Property SslPortNo As String = ""
        Public Property AuthenticationMethod As String = ""
        Public Property ServerAuthenticationMethod As String = ""
        Public Property Referral As String = ""
        Public Property TimeOut As String = ""
        Public Property DefaultSearchCondition As New CLdapSearchCondition
        Public Property AuthenticationUserList As New CAuthenticationUserList
        Public Property SearchBase As String = ""
        Public Property MaxResult As String = ""
        Public Property IsSslOn As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(SslOn)
            End Get
            Set(value As Boolean)
                SslOn = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
        Public Property IsReferral As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Referral)
            End Get
            Set(value As Boolean)
                Referral = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
    End Class

    <Serializable()> Public Class CLdapServerList : Inherits List(Of CLdapServer)
    End Class

    <Serializable()> Public Class CLdapSearchCondition
        Public Property Name As String = ""
        Public Property MailAddress As String = ""
        Public Property FaxNo As String = ""
        Public Property LastName As String = ""
        Public Property FirstName As String = ""
        Public Property CityName As String = ""
        Public Property Organization As String = ""
        Public Property OrganizationUnit As String = ""
    End Class

    <Serializable()> Public Class CAuthenticationUser
        Public Property Index As String = ""
        Public Property User As String = ""
        Public Property Password As String = ""
        Public Property IsPasswordEnable As Boolean
        Public Property DomainName As String = ""
    End Class

    <Serializable()> Public Class CAuthenticationUserList : Inherits List(Of CAuthenticationUser)
    End Class
End Namespace
