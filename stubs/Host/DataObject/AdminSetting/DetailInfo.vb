' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject): the device's detail
' information (general info with contacts, serial number, product ID, market area and firmware
' versions; supported functions; installed options).
Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting
    <Serializable()> Public Class CDeviceDetailInfo
        Public Property DeviceGeneralInfo As New DetailInfo.CDeviceGeneralInfo
        Public Property SupportFunction As New DetailInfo.CSupportFunction
        Public Property LoadingOption As New DetailInfo.CLoadingOption
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.DetailInfo
    <Serializable()> Public Class CDeviceGeneralInfo
        Public Property MarketArea As String = ""
        Public Property ProductID As String = ""
        Public Property SerialNumber As String = ""
        Public Property UserContanct As New CUserContanct
        Public Property GeneralContact As New CGeneralContact
        Public Property Time As New Common.CCommonTime
        Public Property VersionList As New CVersionCollection
    End Class

    ''' <summary>The device's own contact data (device name, location ...).</summary>
    <Serializable()> Public Class CUserContanct
        Public Property Contact As String = ""
        Public Property Name As String = ""
        Public Property Location As String = ""
        Public Property InternalNumber As String = ""
    End Class

    ''' <summary>The online support data shown on the device.</summary>
    <Serializable()> Public Class CGeneralContact
        Public Property SiteName As String = ""
        Public Property Info As String = ""
        Public Property ProductHelpUrl As String = ""
        Public Property CorpUrl As String = ""
        Public Property SupplyInfo As String = ""
        Public Property PhoneNumber As String = ""
        Public Property EmailAddress As String = ""
        Public Property UtilityLink As String = ""
        Public Property OnlineHelpUrl As String = ""
    End Class

    ''' <summary>One firmware part: its name and version code.</summary>
    <Serializable()> Public Class CVersion
        Public Property Name As String = ""
        Public Property Code As String = ""
    End Class

    <Serializable()> Public Class CVersionCollection
        Inherits List(Of CVersion)
    End Class

    ''' <summary>Functions the device supports, each "True"/"False".</summary>
    <Serializable()> Public Class CSupportFunction
        Public Property CopyInfo As String = Boolean.FalseString
        Public Property Print As String = Boolean.FalseString
        Public Property Scan As String = Boolean.FalseString
        Public Property Fax As String = Boolean.FalseString
        Public Property Fax2 As String = Boolean.FalseString

        Public ReadOnly Property IsSupportFax As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Fax)
            End Get
        End Property
        Public ReadOnly Property IsSupportScan As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Scan)
            End Get
        End Property
        Public ReadOnly Property IsSupportFax2nd As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Fax2)
            End Get
        End Property
    End Class

    <Serializable()> Public Class CLoadingOption
        Public Property Hdd As New CHdd
    End Class

    ''' <summary>The hard disk option: Installed is "True"/"False".</summary>
    <Serializable()> Public Class CHdd
        Public Property Installed As String = Boolean.FalseString
    End Class
End Namespace
