' Stand-in for the host application's plug-in event arguments (DRADEVIO.bt.psda.Core.PluginAppInterface.pluginEvent):
' what the plug-in window reports to the host on access, device-info change and edit lock.
Imports System.Collections.Specialized
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine

Namespace DRADEVIO.bt.psda.Core.PluginAppInterface.pluginEvent
    ''' <summary>An access to the device starts (IsEnd False) or ends (IsEnd True); the bean holds the access record.</summary>
    Public Class DeviceAccessEventArgs
        Inherits EventArgs
        Public ReadOnly Property AccessInfo As Bean
        Public Property IsEnd As Boolean

        Public Sub New(ByVal accessInfo As Bean)
            Me.AccessInfo = accessInfo
        End Sub
    End Class

    ''' <summary>The device bean was changed; ChangedItemNames lists the changed keys.</summary>
    Public Class DeviceInfoChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Device As Bean
        Public ReadOnly Property ChangedItemNames As StringCollection

        Public Sub New(ByVal device As Bean, ByVal changedItemNames As StringCollection)
            Me.Device = device
            Me.ChangedItemNames = changedItemNames
        End Sub
    End Class

    ''' <summary>The plug-in takes (IsRelease False) or releases (IsRelease True) the edit lock of a device.</summary>
    Public Class EditLockEventArgs
        Inherits EventArgs
        Public ReadOnly Property DeviceKey As String
        Public ReadOnly Property PluginId As String
        Public ReadOnly Property ExtensionId As String
        Public ReadOnly Property ActionId As String
        Public ReadOnly Property IsRelease As Boolean

        Public Sub New(ByVal deviceKey As String, ByVal pluginId As String, ByVal extensionId As String, ByVal actionId As String, ByVal isRelease As Boolean)
            Me.DeviceKey = deviceKey
            Me.PluginId = pluginId
            Me.ExtensionId = extensionId
            Me.ActionId = actionId
            Me.IsRelease = isRelease
        End Sub
    End Class
End Namespace
