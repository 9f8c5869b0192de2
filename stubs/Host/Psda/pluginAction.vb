' Stand-in for the host application's plug-in contract (DRADEVIO.bt.psda.pluginAction.PluginImpl.pluginAction):
' the interface a plug-in window implements so that the host can start, drive and close it.
Imports System.Collections.Specialized
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.PluginAppInterface.pluginEvent

Namespace DRADEVIO.bt.psda.pluginAction.PluginImpl
    Public Interface pluginAction
        Sub SetTargetDevice(ByVal device As Bean)
        Function Init(ByVal AppContext As Bean, ByVal accessInfoBean As Bean) As Boolean
        Function Execute(ByVal parent As Form) As Boolean
        Function IsAlive() As Boolean
        ReadOnly Property PluginId As String
        ReadOnly Property ExtensionId As String
        ReadOnly Property ActionId As String
        ReadOnly Property TargetDeviceList As StringCollection
        WriteOnly Property TargetDevice As DRADEVIO.bt.psa.v2.DataObject.CDevice
        Function GetLastErrorLevel() As String
        Function GetLastErrorMessage() As String
        Function ConfirmQuit() As Boolean
        Sub DoQuit()
        Sub ChangeWindowState(ByVal WindowState As String)
        Sub ChangeAppContext(ByVal AppContext As Bean)
        Event OnAccess As EventHandler(Of DeviceAccessEventArgs)
        Event OnDeviceInfoChanged As EventHandler(Of DeviceInfoChangedEventArgs)
        Event OnDeviceInfoEditLock As EventHandler(Of EditLockEventArgs)
        Event OnExit As EventHandler(Of DeviceAccessEventArgs)
    End Interface
End Namespace
