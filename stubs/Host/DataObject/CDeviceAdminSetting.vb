' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject): a device's admin
' settings (permanent settings, network settings, device detail info), as the plug-in reads and writes them.
Namespace DRADEVIO.bt.psa.v2.DataObject.Device
    <Serializable()> Public Class CDeviceAdminSetting
        Public Property PermanentSetting As New AdminSetting.CDevicePermanentSetting
        Public Property NetworkSetting As New AdminSetting.CDeviceNetworkSetting
        Public Property DeviceDetailInfo As New AdminSetting.CDeviceDetailInfo

        Public Function Copy() As CDeviceAdminSetting
            Return DRADEVIO.Stubs.DeepCopy(Me)
        End Function
    End Class
End Namespace
