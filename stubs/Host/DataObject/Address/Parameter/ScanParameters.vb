' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter):
' the scan settings of a program key (original, size, resolution, zoom, erase, binding).
' On/off settings are kept as "True"/"False"; the Is... properties read and write them as Boolean.

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter

    <Serializable()>
    Public Class CScanConfiguration
        Inherits CAddressData(Of CScanConfiguration)
        Public Property DuplexMode As String = "False"
        Public Property CoverAndDuplex As String = "False"
        Public Property DividedReading As String = "False"
        Public Property Thick As String = "False"
        Public Property Mirror As String = ""
        Public Property NegPosReverse As String = "False"
        Public Property NoImageAreaErase As String = "False"
        Public Property FullRangeImage As String = "False"
        Public Property DoneStamp As String = "False"
        Public Property OriginalOrientation As COriginalOrientation = New COriginalOrientation
        Public Property OriginalImage As COriginalImage = New COriginalImage
        Public Property OriginalSize As COriginalSize = New COriginalSize
        Public Property SpecialOriginModeType As String = "None"
        Public Property Resolution As CResolution = New CResolution
        Public Property FileFormat As String = ""
        Public Property OutputPageMode As String = "PerPage"
        Public Property Zoom As CZoom = New CZoom
        Public Property OriginalErase As COriginalErase = New COriginalErase
        Public Property Bind As CBind = New CBind
        Public Property BookCopy As CBookCopy = New CBookCopy
        Public Property CatalogShot As String = ""
        Public Property IsDuplexMode As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(DuplexMode)
            End Get
            Set(ByVal value As Boolean)
                DuplexMode = AddressUtil.OnText(value)
            End Set
        End Property
        Public Property IsCoverAndDuplex As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(CoverAndDuplex)
            End Get
            Set(ByVal value As Boolean)
                CoverAndDuplex = AddressUtil.OnText(value)
            End Set
        End Property
        Public Property IsDividedReading As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(DividedReading)
            End Get
            Set(ByVal value As Boolean)
                DividedReading = AddressUtil.OnText(value)
            End Set
        End Property
        Public Property IsThick As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Thick)
            End Get
            Set(ByVal value As Boolean)
                Thick = AddressUtil.OnText(value)
            End Set
        End Property
        Public Property IsNegPosReverse As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(NegPosReverse)
            End Get
            Set(ByVal value As Boolean)
                NegPosReverse = AddressUtil.OnText(value)
            End Set
        End Property
        Public Property IsNoImageAreaErase As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(NoImageAreaErase)
            End Get
            Set(ByVal value As Boolean)
                NoImageAreaErase = AddressUtil.OnText(value)
            End Set
        End Property
        Public Property IsFullRangeImage As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(FullRangeImage)
            End Get
            Set(ByVal value As Boolean)
                FullRangeImage = AddressUtil.OnText(value)
            End Set
        End Property
        Public Property IsDoneStamp As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(DoneStamp)
            End Get
            Set(ByVal value As Boolean)
                DoneStamp = AddressUtil.OnText(value)
            End Set
        End Property
    End Class

    <Serializable()>
    Public Class COriginalOrientation
        Inherits CAddressData(Of COriginalOrientation)
        Public Property Direction As String = "Top"
    End Class

    <Serializable()>
    Public Class COriginalImage
        Inherits CAddressData(Of COriginalImage)
        Public Property Type As String = ""
    End Class

    <Serializable()>
    Public Class COriginalSize
        Inherits CAddressData(Of COriginalSize)
        Public Property AutoInfo As String = "True"
        Public Property SizeCode As String = ""
        Public Property Dimension As CDimension2 = New CDimension2
        Public Property FeedDirection As String = ""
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
    Public Class CDimension2
        Inherits CAddressData(Of CDimension2)
        Public Property X As String = ""
        Public Property Y As String = ""
    End Class

    <Serializable()>
    Public Class CResolution
        Inherits CAddressData(Of CResolution)
        Public Property Dpi As CDpi = New CDpi
        Public Property Type As String = "Dpi200x200"
    End Class

    <Serializable()>
    Public Class CDpi
        Inherits CAddressData(Of CDpi)
        Public Property X As String = ""
        Public Property Y As String = ""
    End Class

    <Serializable()>
    Public Class CZoom
        Inherits CAddressData(Of CZoom)
        Public Property AutoInfo As String = "True"
        Public Property XYZoom As CXYZoom = New CXYZoom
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
    Public Class CXYZoom
        Inherits CAddressData(Of CXYZoom)
        Public Property X As String = "100"
        Public Property Y As String = "100"
    End Class

    <Serializable()>
    Public Class COriginalErase
        Inherits CAddressData(Of COriginalErase)
        Public Property FrameErase As String = "False"
        Public Property Center As String = "0"
        Public Property Top As String = "0"
        Public Property Bottom As String = "0"
        Public Property Left As String = "0"
        Public Property Right As String = "0"
        Public Property IsFrameErase As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(FrameErase)
            End Get
            Set(ByVal value As Boolean)
                FrameErase = AddressUtil.OnText(value)
            End Set
        End Property
        ' The distances as numbers (0 when empty).
        Public ReadOnly Property TopValue As Double
            Get
                Return Val(Top)
            End Get
        End Property
        Public ReadOnly Property BottomValue As Double
            Get
                Return Val(Bottom)
            End Get
        End Property
        Public ReadOnly Property LeftValue As Double
            Get
                Return Val(Left)
            End Get
        End Property
        Public ReadOnly Property RightValue As Double
            Get
                Return Val(Right)
            End Get
        End Property
        Public ReadOnly Property CenterValue As Double
            Get
                Return Val(Center)
            End Get
        End Property
    End Class

    <Serializable()>
    Public Class CBind
        Inherits CAddressData(Of CBind)
        Public Property AutoInfo As String = "True"
        Public Property Direction As String = "Top"
        Public Property Value As String = ""
        Public Property IsEnable As Boolean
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
    Public Class CBookCopy
        Inherits CAddressData(Of CBookCopy)
        Public Property Enable As String = "False"
        Public Property BookCopyType As String = "Book"
        Public Property Bind As String = "RightBind"
        Public Property IsEnable As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Enable)
            End Get
            Set(ByVal value As Boolean)
                Enable = AddressUtil.OnText(value)
            End Set
        End Property
    End Class
End Namespace
