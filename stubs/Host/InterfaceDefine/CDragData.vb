' Stand-in for the host application's data transfer definition (DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.Transfer):
' what one copy puts on the plug-in's clipboard: the data, its kind and the device it was copied from.
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement

Namespace DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.Transfer
    Public Class CDragData
        Public Enum ETransferDeviceType
            DI_NONE
            DI_MFP
        End Enum

        Public Enum ETransferDataType
            ET_ADDRESS
            ET_TRACK
            ET_AUTH
        End Enum

        Public Property DeviceType As ETransferDeviceType
        Public Property DataType As ETransferDataType
        Public Property DeviceManagementInfo As CDeviceManagementInfo
        ''' <summary>The data in the copying plug-in's own form.</summary>
        Public Property PluginNativeData As Object
        ''' <summary>The data in the common data model, readable by any plug-in.</summary>
        Public Property V2Data As Object
    End Class
End Namespace
