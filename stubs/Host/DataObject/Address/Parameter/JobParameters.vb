' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter):
' the job, color and image settings of a program key.
' On/off settings are kept as "True"/"False"; the Is... properties read and write them as Boolean.

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter

    <Serializable()>
    Public Class CJobCommonConfiguration
        Inherits CAddressData(Of CJobCommonConfiguration)
        Public Property JobInfo As CJobInfo = New CJobInfo
        Public Property ColorInfo As CColorInfo = New CColorInfo
        Public Property ImageAdjust As CImageAdjust = New CImageAdjust
    End Class

    <Serializable()>
    Public Class CJobInfo
        Inherits CAddressData(Of CJobInfo)
        Public Property JobType As String = ""
        Public Property JobName As String = ""
        Public Property BoxID As String = ""
        Public Property BoxAttribute As CBoxAttribute = New CBoxAttribute
        Public Property Password As String = ""
        Public Property BoxJobIDList As CBoxJobIDList = New CBoxJobIDList
        Public Property ProofPrint As String = ""
        Public Property TrackInfo As CJobTrackInfo = New CJobTrackInfo
        Public Property LockJobInfo As CLockJobInfo = New CLockJobInfo
    End Class

    <Serializable()>
    Public Class CBoxAttribute
        Inherits CAddressData(Of CBoxAttribute)
        Public Property Category As String = ""
        Public Property Type As String = ""
        Public Property Attribute As String = ""
    End Class

    <Serializable()>
    Public Class CBoxJobIDList
        Inherits List(Of String)
    End Class

    <Serializable()>
    Public Class CJobTrackInfo
        Inherits CAddressData(Of CJobTrackInfo)
        Public Property TrackName As String = ""
        Public Property TrackPassword As String = ""
    End Class

    <Serializable()>
    Public Class CLockJobInfo
        Inherits CAddressData(Of CLockJobInfo)
        Public Property LockJobID As String = ""
        Public Property LockPassword As String = ""
    End Class

    <Serializable()>
    Public Class CColorInfo
        Inherits CAddressData(Of CColorInfo)
        ' An unset key holds the colour the plug-in writes to every key: black, auto colour off.
        Public Property AutoInfo As String = "False"
        Public Property Mode As String = "Black"
        Public Property BiColor As String = ""
        Public Property GlossMode As String = ""
        Public Property TextLevel As String = ""
        Public Property MonoColor As CMonoColor = New CMonoColor
        Public Property BaseColor As CBaseColor = New CBaseColor
        Public Property IsAutoInfo As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(AutoInfo)
            End Get
            Set(ByVal value As Boolean)
                AutoInfo = AddressUtil.OnText(value)
            End Set
        End Property
    End Class

    <Serializable()>
    Public Class CMonoColor
        Inherits CAddressData(Of CMonoColor)
        Public Property Mode As String = ""
        Public Property Color As String = ""
    End Class

    <Serializable()>
    Public Class CBaseColor
        Inherits CAddressData(Of CBaseColor)
        Public Property Enable As String = "False"
        Public Property Color As String = ""
    End Class

    <Serializable()>
    Public Class CImageAdjust
        Inherits CAddressData(Of CImageAdjust)
        Public Property AutoExpo As String = "False"
        Public Property Brightness As String = ""
        Public Property Contrast As String = ""
        Public Property Saturation As String = ""
        Public Property Red As String = ""
        Public Property Green As String = ""
        Public Property Blue As String = ""
        Public Property Hue As String = ""
        Public Property Density As String = "0"
        Public Property MonochromeDensity As String = ""
        Public Property BackGroundDensity As String = "0"
        Public Property Sharpness As String = ""
        Public Property Balance As CBalance = New CBalance
        Public Property CreateMode As String = ""
        Public Property IsAutoExpo As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(AutoExpo)
            End Get
            Set(ByVal value As Boolean)
                AutoExpo = AddressUtil.OnText(value)
            End Set
        End Property
    End Class

    <Serializable()>
    Public Class CBalance
        Inherits CAddressData(Of CBalance)
        Public Property Yellow As String = ""
        Public Property Magenta As String = ""
        Public Property Cyan As String = ""
        Public Property Black As String = ""
    End Class
End Namespace
