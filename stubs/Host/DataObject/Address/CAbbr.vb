' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.Address): speed
' dials, groups and program keys, and their lists.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.Address

    ' A speed dial (abbreviated dial): one destination.
    <Serializable()>
    Public Class CAbbr
        Inherits CAddressItem(Of CAbbr)

        Public Property AbbrNo As String = ""
        Public Property SearchKey As String = ""
        Public Property WellUse As String = "False"
        Public Property SendConfiguration As CSendConfiguration = New CSendConfiguration
        Public Property FaxConfiguration As CFaxConfiguration = New CFaxConfiguration

        Public ReadOnly Property DispAbbrNo As String
            Get
                Return AddressUtil.DispNo(AbbrNo, 4)
            End Get
        End Property

        Public Function WhatIsMySendMode() As CEnumDefine.SendModeType
            Return SendConfiguration.AddressInfo.WhatIsMySendMode()
        End Function

        Public ReadOnly Property IsSendModeTypeBox As Boolean
            Get
                Return WhatIsMySendMode() = CEnumDefine.SendModeType.Box
            End Get
        End Property
    End Class

    ' A group of speed dials of one send group ("Scan" or "Fax"); an empty slot holds "Scan", as a free program key.
    <Serializable()>
    Public Class CGroupAbbr
        Inherits CAddressItem(Of CGroupAbbr)

        Public Property GroupAbbrNo As String = ""
        Public Property SendGroup As String = "Scan"
        Public Property AbbrNoList As CAbbrNoList = New CAbbrNoList

        Public ReadOnly Property DispGroupAbbrNo As String
            Get
                Return AddressUtil.DispNo(GroupAbbrNo, 3)
            End Get
        End Property

        Public Function WhatIsMySendGroup() As CEnumDefine.SendGroupType
            Return AddressUtil.ByName(SendGroup, CEnumDefine.SendGroupType.Universal)
        End Function
    End Class

    ' A program key: a destination with its scan and communication settings.
    <Serializable()>
    Public Class CProgramKey
        Inherits CAddressItem(Of CProgramKey)

        Public Property KeyNo As String = ""
        Public Property EnableScanSetting As String = ""
        Public Property EnableCommunicationSetting As String = ""
        Public Property JobCommonConfiguration As CJobCommonConfiguration = New CJobCommonConfiguration
        Public Property ScanConfiguration As CScanConfiguration = New CScanConfiguration
        Public Property SendConfiguration As CSendConfiguration = New CSendConfiguration With {.SendGroup = "Scan"}
        Public Property FaxConfiguration As CFaxConfiguration = New CFaxConfiguration

        Public ReadOnly Property DispKeyNo As String
            Get
                Return AddressUtil.DispNo(KeyNo, 3)
            End Get
        End Property

        Public Property IsEnableScanSetting As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(EnableScanSetting)
            End Get
            Set(ByVal value As Boolean)
                EnableScanSetting = AddressUtil.OnText(value)
            End Set
        End Property

        Public Property IsEnableCommunicationSetting As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(EnableCommunicationSetting)
            End Get
            Set(ByVal value As Boolean)
                EnableCommunicationSetting = AddressUtil.OnText(value)
            End Set
        End Property

        Public Function WhatIsMySendMode() As CEnumDefine.SendModeType
            Return SendConfiguration.AddressInfo.WhatIsMySendMode()
        End Function

        Public Function WhatIsMySendGroup() As CEnumDefine.SendGroupType
            Return AddressUtil.ByName(SendConfiguration.SendGroup, CEnumDefine.SendGroupType.Universal)
        End Function
    End Class

    <Serializable()>
    Public Class CAbbrCollection
        Inherits CAddressItemCollection(Of CAbbr, CAbbrCollection)
    End Class

    <Serializable()>
    Public Class CGroupAbbrCollection
        Inherits CAddressItemCollection(Of CGroupAbbr, CGroupAbbrCollection)
    End Class

    <Serializable()>
    Public Class CProgramKeyCollection
        Inherits CAddressItemCollection(Of CProgramKey, CProgramKeyCollection)
    End Class
End Namespace
