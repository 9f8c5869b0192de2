' Stand-in for the host application's device management data (DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement):
' per function of a registered device, whether it can be used, is loaded/written, from where, and when it was last accessed;
' and per function whether the user may access it.
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.CEnumDefine

Namespace DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
    <Serializable()>
    Public Class CLoadConfig
        Public Property FunctionKind As EFunction
        Public Property CanOperate As Boolean
        Public Property DoLoad As Boolean
        Public Property DoWrite As Boolean
        Public Property LoadOption As ELoadOption
        Public Property LastAccessDate As Date

        ''' <summary>True while the function has never been accessed, so there is no earlier data to load.</summary>
        Public Function IsNoAccess() As Boolean
            Return LastAccessDate = Date.MinValue
        End Function
    End Class

    ''' <summary>One entry per function, at the position given by the function's EFunction value.</summary>
    <Serializable()>
    Public Class CLoadConfigCollection
        Inherits List(Of CLoadConfig)

        ''' <summary>The entry for the function; Nothing when there is none.</summary>
        Public Function ItemByFunction(ByVal functionKind As EFunction) As CLoadConfig
            Return Find(Function(c) c.FunctionKind = functionKind)
        End Function
    End Class

    <Serializable()>
    Public Class CAccessPermission
        Public Property FunctionKind As EFunction
        Public Property HavePermission As Boolean
    End Class

    <Serializable()>
    Public Class CAccessPermissionCollection
        Inherits List(Of CAccessPermission)
    End Class
End Namespace
