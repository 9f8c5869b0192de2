' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network):
' SNMP settings (v1/v2c communities, v3 users).
Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
    <Serializable()> Public Class CSnmp : Inherits CEnableSetting
        Public Property EnableSnmpV1V2 As String = ""
        Public Property EnableSnmpV3 As String = ""
        Public Property EnableSnmpV1 As String = ""
        Public Property UdpPortNo As String = ""
        Public Property WriteCommunityPermission As String = ""
        Public Property CommunityList As New Parameter.CCommunityList
        Public Property EnableDiscoveryUser As String = ""
        Public Property ReadUserSecurityLevel As String = ""
        Public Property WriteUserSecurityLevel As String = ""
        Public Property ContextName As String = ""
        Public Property UserList As New Parameter.CUserList
        Public Property IsEnableSnmpV1V2 As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(EnableSnmpV1V2)
            End Get
            Set(value As Boolean)
                EnableSnmpV1V2 = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
        Public Property IsEnableSnmpV3 As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(EnableSnmpV3)
            End Get
            Set(value As Boolean)
                EnableSnmpV3 = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
        Public Property IsEnableSnmpV1 As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(EnableSnmpV1)
            End Get
            Set(value As Boolean)
                EnableSnmpV1 = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
        Public Property IsWriteCommunityPermission As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(WriteCommunityPermission)
            End Get
            Set(value As Boolean)
                WriteCommunityPermission = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
        Public Property IsEnableDiscoveryUser As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(EnableDiscoveryUser)
            End Get
            Set(value As Boolean)
                EnableDiscoveryUser = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.Parameter
    <Serializable()> Public Class CCommunity
        Public Property Index As String = ""
        Public Property AccessRight As String = ""
        Public Property CommunityName As String = ""
    End Class

    <Serializable()> Public Class CCommunityList : Inherits List(Of CCommunity)
        Public Function GetItemByAccessRight(ByVal accessRight As String) As CCommunity
            Return Find(Function(c) c.AccessRight = accessRight)
        End Function
    End Class

    <Serializable()> Public Class CSnmpUser
        Public Property Index As String = ""
        Public Property AccessType As String = ""
        Public Property UserName As String = ""
        Public Property AuthPassword As String = ""
        Public Property IsEnableAuthPassword As Boolean
        Public Property PrivacyPassword As String = ""
        Public Property IsEnablePrivacyPassword As Boolean
    End Class

    <Serializable()> Public Class CUserList : Inherits List(Of CSnmpUser)
        Public Function GetItemByAccessType(ByVal accessType As String) As CSnmpUser
            Return Find(Function(u) u.AccessType = accessType)
        End Function
    End Class
End Namespace
