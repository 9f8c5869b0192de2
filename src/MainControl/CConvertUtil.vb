' Converts a device-management record from the InterfaceDefine.DeviceManagement types into the
' backup types imported here. ConvertDeviceManagementInfo copies scalar fields one by one and
' hands the two lists to private helpers, which build fresh collections item by item. Enum fields
' cross between the two type families by member name through Enum.Parse, so matching names, not
' numeric values, decide each result. No state is shared between calls; each call builds new
' objects.
Imports DRADEVIO.bt.psa.v2.Backup.MfpData.DeviceManagement

Namespace MainControl
Public Class CConvertUtil

    ''' <summary>
    ''' Builds a new backup record from source; source, source.AdminInfo and source.OpenApiInfo must
    ''' be non-Nothing, since their members are read without checks.
    ''' </summary>
    Public Shared Function ConvertDeviceManagementInfo(ByVal source As InterfaceDefine.DeviceManagement.CDeviceManagementInfo) As CBackupDeviceManagementInfo
        Dim retObj As New CBackupDeviceManagementInfo

        retObj.AccessLimitOn = source.AccessLimitOn
        ' A Nothing source list yields Nothing here, and then AccessPermissionList keeps whatever
        ' the new CBackupDeviceManagementInfo already holds instead of being cleared.
        Dim accessList As CAccessPermissionCollection = convertAccessPermessionList(source.AccessPermissionList)
        If accessList IsNot Nothing Then retObj.AccessPermissionList = accessList.Copy
        ' Nested values are written into the AdminInfo and OpenApiInfo objects retObj already
        ' holds, so source's nested objects are not placed in the result.
        retObj.AdminInfo.Password = source.AdminInfo.Password
        retObj.FWVersion = source.FWVersion
        retObj.GroupName = source.GroupName
        retObj.HostAddress = source.HostAddress
        retObj.IsLocalFileManagement = source.IsLocalFileManagement
        retObj.IsSelected1 = source.IsSelected1
        retObj.IsSelected2 = source.IsSelected2
        retObj.KeyIndex = source.KeyIndex
        ' Unlike the access list, this is assigned even when the helper returns Nothing for a
        ' Nothing source list.
        retObj.LoadConfigList = convertLoadConfigList(source.LoadConfigList)
        retObj.LocalFileName = source.LocalFileName
        retObj.MacAddress = source.MacAddress
        retObj.MarketArea = source.MarketArea
        retObj.ModelName = source.ModelName
        retObj.OpenApiInfo.IsConnected = source.OpenApiInfo.IsConnected
        retObj.OpenApiInfo.KMNetHttpdOpenAPiSslUri = source.OpenApiInfo.KMNetHttpdOpenAPiSslUri
        retObj.OpenApiInfo.KMNetHttpdOpenAPiUri = source.OpenApiInfo.KMNetHttpdOpenAPiUri
        retObj.OpenApiInfo.OpenApiPassword = source.OpenApiInfo.OpenApiPassword
        retObj.OpenApiInfo.OpenApiUserName = source.OpenApiInfo.OpenApiUserName
        retObj.OpenApiInfo.Port = source.OpenApiInfo.Port
        retObj.OpenApiInfo.SaveOpenApiUserPassword = source.OpenApiInfo.SaveOpenApiUserPassword
        retObj.OpenApiInfo.SSLOn = source.OpenApiInfo.SSLOn
        retObj.OpenApiInfo.SslPort = source.OpenApiInfo.SslPort
        retObj.OpenApiInfo.Port = source.OpenApiInfo.Port
        retObj.RegisterName = source.RegisterName
        retObj.ShowOnList = source.ShowOnList
        retObj.Status = source.Status
        retObj.SysName = source.SysName
        retObj.SysObjectId = source.SysObjectId

        Return retObj
    End Function

    Private Shared Function convertAccessPermessionList(ByVal sourceList As InterfaceDefine.DeviceManagement.CAccessPermissionCollection) As CAccessPermissionCollection
        If sourceList Is Nothing Then Return Nothing

        Dim retList As New CAccessPermissionCollection
        Dim retObj As CAccessPermission

        For i As Integer = 0 To sourceList.Count - 1
            retObj = New CAccessPermission
            ' Enum.Parse maps by name: a source member named, say, Print becomes the EFunction
            ' member named Print whatever its number; a name missing from EFunction makes Parse
            ' throw ArgumentException, which aborts the whole conversion.
            retObj.FunctionKind = [Enum].Parse(GetType(CEnumDefine.EFunction), sourceList(i).FunctionKind.ToString)
            retObj.HavePermission = sourceList(i).HavePermission
            retList.Add(retObj)
        Next

        Return retList

    End Function

    Private Shared Function convertLoadConfigList(ByVal sourceList As InterfaceDefine.DeviceManagement.CLoadConfigCollection) As CLoadConfigCollection
        If sourceList Is Nothing Then Return Nothing

        Dim retList As New CLoadConfigCollection
        Dim retObj As CLoadConfig

        ' An empty source list gives an empty, non-Nothing collection, unlike the Nothing returned
        ' for a Nothing list.
        For i As Integer = 0 To sourceList.Count - 1
            retObj = New CLoadConfig
            retObj.FunctionKind = [Enum].Parse(GetType(CEnumDefine.EFunction), sourceList.Item(i).FunctionKind.ToString)
            retObj.CanOperate = sourceList.Item(i).CanOperate
            retObj.DoLoad = sourceList.Item(i).DoLoad
            retObj.DoWrite = sourceList.Item(i).DoWrite
            retObj.LastAccessDate = sourceList.Item(i).LastAccessDate
            ' LoadOption is mapped by name into ELoadOption the same way as FunctionKind, with the
            ' same exception for an unknown name.
            retObj.LoadOption = [Enum].Parse(GetType(CEnumDefine.ELoadOption), sourceList.Item(i).LoadOption.ToString)
            retList.Add(retObj)
        Next

        Return retList

    End Function

End Class

End Namespace
