' Stand-in for the host application's device management utilities (DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement.Common):
' turns the host's record of a device into the record the backup file keeps.
Imports System.Reflection
Imports DRADEVIO.bt.psa.v2.Backup.MfpData.DeviceManagement

Namespace DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
    Partial Public Class CDeviceManagementInfo
        Public Function ToBackupDeviceManagementInfo() As CBackupDeviceManagementInfo
            Return Common.CConvertUtil.ConvertDeviceManagementInfo(Me)
        End Function
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement.Common
    Public Class CConvertUtil
        ''' <summary>
        ''' A new backup record holding every value of the same-named properties; nested records and lists are
        ''' converted the same way, enum values by name.
        ''' </summary>
        Public Shared Function ConvertDeviceManagementInfo(ByVal source As CDeviceManagementInfo) As CBackupDeviceManagementInfo
            Return DirectCast(ConvertTo(source, GetType(CBackupDeviceManagementInfo), Nothing), CBackupDeviceManagementInfo)
        End Function

        ''' <summary>The value as the target type; with into, nested values are filled into that existing object.</summary>
        Private Shared Function ConvertTo(ByVal value As Object, ByVal target As Type, ByVal into As Object) As Object
            If value Is Nothing Then Return Nothing
            If target.IsEnum Then
                ' By name; a value with several names goes by the first one the target knows.
                Dim source As Type = value.GetType()
                Dim name As String = [Enum].GetNames(source).FirstOrDefault(Function(n) [Enum].IsDefined(target, n) AndAlso [Enum].Parse(source, n).Equals(value))
                Return [Enum].Parse(target, If(name, value.ToString()))
            End If
            If target.IsInstanceOfType(value) Then Return value
            If GetType(IConvertible).IsAssignableFrom(target) Then Return Convert.ChangeType(value, target)

            Dim result As Object = If(into, Activator.CreateInstance(target))
            Dim list As IList = TryCast(result, IList)
            If list IsNot Nothing Then
                Dim itemType As Type = target.GetProperty("Item", New Type() {GetType(Integer)}).PropertyType
                For Each item As Object In DirectCast(value, IEnumerable)
                    list.Add(ConvertTo(item, itemType, Nothing))
                Next
                Return result
            End If
            For Each p As PropertyInfo In target.GetProperties()
                Dim sourceProperty As PropertyInfo = value.GetType().GetProperty(p.Name)
                If sourceProperty Is Nothing OrElse p.GetIndexParameters().Length > 0 Then Continue For
                If p.CanWrite Then
                    p.SetValue(result, ConvertTo(sourceProperty.GetValue(value), p.PropertyType, Nothing))
                ElseIf p.GetValue(result) IsNot Nothing Then
                    ConvertTo(sourceProperty.GetValue(value), p.PropertyType, p.GetValue(result))
                End If
            Next
            Return result
        End Function
    End Class
End Namespace
