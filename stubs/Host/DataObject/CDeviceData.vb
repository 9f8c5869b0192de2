' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device): one complete set
' of a device's settings (admin settings, address book, authentication, boxes).
Namespace DRADEVIO.bt.psa.v2.DataObject.Device

    <Serializable()>
    Public Class CDeviceData
        Public Property DeviceAdminSetting As CDeviceAdminSetting = New CDeviceAdminSetting
        Public Property Address As Address.CAddress = New Address.CAddress
        Public Property Authentication As CAuthentication = New CAuthentication
        Public Property DeviceBox As Box.CDeviceBox = New Box.CDeviceBox

        Public Function Copy() As CDeviceData
            Return DRADEVIO.Stubs.DeepCopy(Me)
        End Function

        ' Market area from the device's general info ("Japan", "Europe" ...).
        Public Function WhatIsMyMarketArea() As Common.CEnumDefine.MarketAreaType
            Dim area As String = MarketAreaText()
            If area.StartsWith("JAPAN") OrElse area = "JPN" Then Return Common.CEnumDefine.MarketAreaType.Japan
            If area.StartsWith("EU") Then Return Common.CEnumDefine.MarketAreaType.EUR
            Return Common.CEnumDefine.MarketAreaType.Other
        End Function

        ' Inch units for the North American market, metric elsewhere.
        Public Function WhatIsMyUnitType() As Common.CEnumDefine.UnitType
            Dim area As String = MarketAreaText()
            If area.Contains("AMERICA") OrElse area = "US" OrElse area = "USA" Then Return Common.CEnumDefine.UnitType.Inch
            Return Common.CEnumDefine.UnitType.Metric
        End Function

        Private Function MarketAreaText() As String
            Return ("" & DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.MarketArea).ToUpperInvariant()
        End Function

        ' Foolscap size the device offers: none outside the markets that use it.
        Public Function WhatIsMyFoolsCap() As Common.CEnumDefine.FoolsCapType
            Return Common.CEnumDefine.FoolsCapType.None
        End Function
    End Class
End Namespace
