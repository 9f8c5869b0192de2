' Stand-in for the host application's backup library (DRADEVIO.bt.psa.v2.Backup.MfpData.DeviceManagement):
' the registered device's management info as it is kept inside a backup file.
Namespace DRADEVIO.bt.psa.v2.Backup.MfpData.DeviceManagement

    Public Class CEnumDefine
        ' Same member names as the host's InterfaceDefine.CEnumDefine enums (callers map them by name).
        Public Enum EFunction
            Address = 0
            AddressBook = Address
            AbbreviatedNumber = Address
            f_Abbreviated = Address
            Admin = 1
            f_LoadAdminInfo = Admin
            Authentication = 2
            Auth = Authentication
            AuthDevice = Authentication
            f_LoadAuthInfo = Authentication
            Panel = 3
        End Enum

        Public Enum ELoadOption
            FromDevice = 0
            LoadFromDevice = FromDevice
            FromCashFile = 1
        End Enum
    End Class

    <Serializable()>
    Public Class CBackupDeviceManagementInfo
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
        Public Property ShowOnList As Boolean
        Public Property IsSelected1 As Boolean
        Public Property IsSelected2 As Boolean
        Public Property IsLocalFileManagement As Boolean
        Public Property LocalFileName As String = ""
        Public Property AccessLimitOn As Boolean
        Public Property AccessPermissionList As New CAccessPermissionCollection
        Public Property LoadConfigList As New CLoadConfigCollection
        Public Property AdminInfo As New CAdminInfo
        Public Property OpenApiInfo As New COpenApiInfo
    End Class

    <Serializable()>
    Public Class CAdminInfo
        Public Property Password As String = ""
    End Class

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

    <Serializable()>
    Public Class CAccessPermission
        Public Property FunctionKind As CEnumDefine.EFunction
        Public Property HavePermission As Boolean
    End Class

    <Serializable()>
    Public Class CAccessPermissionCollection
        Inherits List(Of CAccessPermission)

        Public Function Copy() As CAccessPermissionCollection
            Return DRADEVIO.Stubs.DeepCopy(Me)
        End Function
    End Class

    <Serializable()>
    Public Class CLoadConfig
        Public Property FunctionKind As CEnumDefine.EFunction
        Public Property CanOperate As Boolean
        Public Property DoLoad As Boolean
        Public Property DoWrite As Boolean
        Public Property LoadOption As CEnumDefine.ELoadOption
        Public Property LastAccessDate As Date
    End Class

    <Serializable()>
    Public Class CLoadConfigCollection
        Inherits List(Of CLoadConfig)
    End Class
End Namespace
