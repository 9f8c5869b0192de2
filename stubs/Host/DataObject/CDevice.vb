' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject): one device with its
' identity, its working settings (DeviceData), the settings as last loaded (DeviceDataB01) and as read
' from or written to the device (DeviceDataB02), and its status/counter information.
Namespace DRADEVIO.bt.psa.v2.DataObject

    ' A device kept in a device list, found by its key.
    Public Interface IDevice
        ReadOnly Property Key As String
    End Interface

    <Serializable()>
    Public Class CDevice
        Implements IDevice

        Public Property HostAddress As String = ""
        Public Property MacAddress As String = ""
        Public Property SysName As String = ""
        Public Property SysObjectId As String = ""
        Public Property ModelName As String = ""
        Public Property FWVersion As String = ""

        Public Property DeviceData As Device.CDeviceData = New Device.CDeviceData
        Public Property DeviceDataB01 As Device.CDeviceData = New Device.CDeviceData
        Public Property DeviceDataB02 As Device.CDeviceData = New Device.CDeviceData
        Public Property AdminDeviceInfo As Device.AdminInfo.CAdminDeviceInfo = New Device.AdminInfo.CAdminDeviceInfo

        ' The device is identified by its host address.
        Public ReadOnly Property Key As String Implements IDevice.Key
            Get
                Return HostAddress
            End Get
        End Property

        Public Function Copy() As CDevice
            Return DRADEVIO.Stubs.DeepCopy(Me)
        End Function

        Public Function WhatIsMyMarketArea() As Device.Common.CEnumDefine.MarketAreaType
            Return CurrentData().WhatIsMyMarketArea()
        End Function

        Public Function WhatIsMyFoolsCap() As Device.Common.CEnumDefine.FoolsCapType
            Return CurrentData().WhatIsMyFoolsCap()
        End Function

        ' The working data, or the device's image when the working data is not there (local file export).
        Private Function CurrentData() As Device.CDeviceData
            If DeviceData IsNot Nothing Then Return DeviceData
            Return DeviceDataB02
        End Function
    End Class
End Namespace
