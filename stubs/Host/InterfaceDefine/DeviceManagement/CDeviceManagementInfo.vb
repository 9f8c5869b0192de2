' Stand-in for the host application's device management data (DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement):
' what the host keeps about one registered device (address, identity, credentials, load settings, super-restore file);
' saved in the backup file, so <Serializable()>.
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.CEnumDefine

Namespace DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
    <Serializable()>
    Partial Public Class CDeviceManagementInfo
        ''' <summary>Why the last access to the device failed.</summary>
        Public Enum EFaultStatus
            None
            AuthError
            PrivilegeError
            CommunicationError
            LoginError
            OtherError
            NoHddError
        End Enum

        Public Property KeyIndex As Integer
        Public Property GroupName As String = ""
        Public Property RegisterName As String = ""
        Public Property HostAddress As String = ""
        Public Property MacAddress As String = ""
        Public Property SysName As String = ""
        Public Property SysObjectId As String = ""
        Public Property ModelName As String = ""
        Public Property FWVersion As String = ""
        Public Property MarketArea As String = ""
        Public Property Status As Integer
        Public Property FaultStatus As EFaultStatus
        Public Property ShowOnList As Boolean = True
        Public Property IsSelected1 As Boolean
        Public Property IsSelected2 As Boolean
        Public Property IsLocalFileManagement As Boolean
        Public Property LocalFileName As String = ""
        Public Property AccessLimitOn As Boolean
        Public Property AccessPermissionList As New CAccessPermissionCollection
        Public Property LoadConfigList As New CLoadConfigCollection
        Public Property AdminInfo As New CAdminInfo
        Public Property OpenApiInfo As New COpenApiInfo
        Public Property SuperRestoreInfo As New CSuperRestoreInfo

        ''' <summary>True when the function is set to be loaded.</summary>
        Public Function IsLoadFunction(ByVal functionKind As EFunction) As Boolean
            Dim config As CLoadConfig = LoadConfigList.ItemByFunction(functionKind)
            Return config IsNot Nothing AndAlso config.DoLoad
        End Function

        ''' <summary>True when the device supports the function.</summary>
        Public Function CanOperate(ByVal functionKind As EFunction) As Boolean
            Dim config As CLoadConfig = LoadConfigList.ItemByFunction(functionKind)
            Return config IsNot Nothing AndAlso config.CanOperate
        End Function

        ''' <summary>True when access is limited and no function is permitted.</summary>
        Public Function IsNoAccess() As Boolean
            Return AccessLimitOn AndAlso Not AccessPermissionList.Exists(Function(p) p.HavePermission)
        End Function

        Public Function Copy() As CDeviceManagementInfo
            Return DRADEVIO.Stubs.DeepCopy(Me)
        End Function

        ''' <summary>Two infos are equal when they hold the same data.</summary>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            Return DRADEVIO.Stubs.SameData(Me, obj)
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return (HostAddress & "|" & MacAddress).GetHashCode()
        End Function
    End Class

    ''' <summary>The device's administrator login as the host keeps it.</summary>
    <Serializable()>
    Public Class CAdminInfo
        Public Property Password As String = ""
        Public Property SavePassword As Boolean
    End Class

    ''' <summary>The device's OpenAPI connection and login as the host keeps it.</summary>
    <Serializable()>
    Public Class COpenApiInfo
        Public Property OpenApiUserName As String = ""
        Public Property OpenApiPassword As String = ""
        Public Property SaveOpenApiUserPassword As Boolean
        Public Property IsConnected As Boolean
        Public Property SSLOn As Boolean
        Public Property Port As Integer
        Public Property SslPort As Integer
        Public Property KMNetHttpdOpenAPiUri As String = ""
        Public Property KMNetHttpdOpenAPiSslUri As String = ""
    End Class

    ''' <summary>A backup file (in the data folder) to be restored on the next start, when Enable.</summary>
    <Serializable()>
    Public Class CSuperRestoreInfo
        Public Property Enable As Boolean
        Public Property FileName As String = ""
    End Class
End Namespace
