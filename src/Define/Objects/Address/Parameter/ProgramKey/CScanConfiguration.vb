' Holds the full set of scan settings as properties, with a Copy that builds a duplicate and an
' Equals that compares two sets member by member. Every property starts as a new instance, so a
' freshly built object has no Nothing members and both methods can be called on it at once. Plain
' CDefineItem members are handled directly, while composite members such as Zoom, Resolution or
' Bind go through their own Copy and Equals, so the work for each nested group lives in its own
' class. Copy and Equals must each name every property, because one left out of either is silently
' ignored by it.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.ProgramKey


    ''' <summary>
    ''' Holds twenty-three settings: fourteen single CDefineItem values and nine composite types
    ''' that carry their own Copy and Equals.
    ''' </summary>
    Public Class CScanConfiguration
        ''' <summary>
        ''' Duplex/Magazine Split
        ''' </summary>
        Public Property DuplexMode() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' CoverAndDuplex
        ''' </summary>
        Public Property CoverAndDuplex() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' DividedReading
        ''' </summary>
        Public Property DividedReading() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' TwoUp
        ''' </summary>
        Public Property TwoUp() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' Thick
        ''' </summary>
        Public Property Thick() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' Mirror
        ''' </summary>
        Public Property Mirror() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' NegPosReverse
        ''' </summary>
        Public Property NegPosReverse() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' Erase Frame
        ''' </summary>
        Public Property NoImageAreaErase() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' FullRangeImage
        ''' </summary>
        Public Property FullRangeImage() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' StampSetting
        ''' </summary>
        Public Property DoneStamp() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' Original Orientation
        ''' </summary>
        Public Property OriginalOrientation() As COriginalOrientation = New COriginalOrientation
        ''' <summary>
        ''' Original Image
        ''' </summary>
        Public Property OriginalImage() As COriginalImage = New COriginalImage
        ''' <summary>
        ''' Size
        ''' </summary>
        Public Property OriginalSize() As COriginalSize = New COriginalSize
        ''' <summary>
        ''' SpecialOriginMode
        ''' </summary>
        Public Property SpecialOriginModeType() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' Resolution
        ''' </summary>
        Public Property Resolution() As CResolution = New CResolution
        ''' <summary>
        ''' FileFormat
        ''' </summary>
        Public Property FileFormat() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' EncipherPdfSetting
        ''' </summary>
        Public Property EncipherPdfSetting() As CEncipherPdfSetting = New CEncipherPdfSetting
        ''' <summary>
        ''' Output Page Mode
        ''' </summary>
        Public Property OutputPageMode() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' Zoom
        ''' </summary>
        Public Property Zoom() As CZoom = New CZoom
        ''' <summary>
        ''' OriginalErase
        ''' </summary>
        Public Property OriginalErase() As COriginalErase = New COriginalErase
        ''' <summary>
        ''' Bind
        ''' </summary>
        Public Property Bind() As CBind = New CBind
        ''' <summary>
        ''' Book Copy
        ''' </summary>
        Public Property BookCopy() As CBookCopy = New CBookCopy
        ''' <summary>
        ''' Catalog Shot
        ''' </summary>
        Public Property CatalogShot() As CDefineItem = New CDefineItem

        ''' <summary>
        ''' オブジェクト複製処理
        ''' </summary>
        Public Function Copy() As CScanConfiguration

            ' The new instance already has fresh default members. Each assignment below replaces
            ' one of them, so a property missing from this list would reach the copy as a default
            ' instead of the source's value.
            Dim result As New CScanConfiguration

            With result
                ' The fourteen CDefineItem members are assigned directly, without a Copy call.
                ' Whether the two objects then share an item depends on how CDefineItem is
                ' declared.
                .DuplexMode = Me.DuplexMode
                .CoverAndDuplex = Me.CoverAndDuplex
                .DividedReading = Me.DividedReading
                .TwoUp = Me.TwoUp
                .Thick = Me.Thick
                .Mirror = Me.Mirror
                .NegPosReverse = Me.NegPosReverse
                .NoImageAreaErase = Me.NoImageAreaErase
                .FullRangeImage = Me.FullRangeImage
                .DoneStamp = Me.DoneStamp
                ' Composite members are duplicated through their own Copy. For example, Zoom goes
                ' to CZoom.Copy, which in turn copies XYZoom through CXYZoom.Copy. These calls
                ' throw if the source member has been set to Nothing.
                .OriginalOrientation = Me.OriginalOrientation.Copy
                .OriginalImage = Me.OriginalImage.Copy
                .OriginalSize = Me.OriginalSize.Copy
                .SpecialOriginModeType = Me.SpecialOriginModeType
                .Resolution = Me.Resolution.Copy
                .FileFormat = Me.FileFormat
                .EncipherPdfSetting = Me.EncipherPdfSetting.Copy
                .OutputPageMode = Me.OutputPageMode
                .Zoom = Me.Zoom.Copy
                .OriginalErase = Me.OriginalErase.Copy
                .Bind = Me.Bind.Copy
                .BookCopy = Me.BookCopy.Copy
                .CatalogShot = Me.CatalogShot
            End With

            Return result
        End Function
        ''' <summary>
        ''' オブジェクト比較処理
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト</param>
        Public Function Equals(ByVal objInfo As CScanConfiguration) As Boolean

            ' objInfo must not be Nothing, because the first member access through this With block
            ' would throw before any comparison is made.
            With objInfo

                ' Checks run in declared order and stop at the first mismatch. For two objects
                ' that differ only in Resolution, the fourteen checks from DuplexMode to
                ' SpecialOriginModeType pass and the fifteenth returns False, so FileFormat and
                ' everything after it is never compared.
                If Not Me.DuplexMode.Equals(.DuplexMode) Then
                    Return False
                End If
                If Not Me.CoverAndDuplex.Equals(.CoverAndDuplex) Then
                    Return False
                End If
                If Not Me.DividedReading.Equals(.DividedReading) Then
                    Return False
                End If
                If Not Me.TwoUp.Equals(.TwoUp) Then
                    Return False
                End If
                If Not Me.Thick.Equals(.Thick) Then
                    Return False
                End If
                If Not Me.Mirror.Equals(.Mirror) Then
                    Return False
                End If
                If Not Me.NegPosReverse.Equals(.NegPosReverse) Then
                    Return False
                End If
                If Not Me.NoImageAreaErase.Equals(.NoImageAreaErase) Then
                    Return False
                End If
                If Not Me.FullRangeImage.Equals(.FullRangeImage) Then
                    Return False
                End If
                If Not Me.DoneStamp.Equals(.DoneStamp) Then
                    Return False
                End If
                ' Nested groups are compared by their own Equals, so what counts as equal for
                ' OriginalOrientation, OriginalImage, OriginalSize and the later composites is
                ' decided in those classes.
                If Not Me.OriginalOrientation.Equals(.OriginalOrientation) Then
                    Return False
                End If
                If Not Me.OriginalImage.Equals(.OriginalImage) Then
                    Return False
                End If
                If Not Me.OriginalSize.Equals(.OriginalSize) Then
                    Return False
                End If
                If Not Me.SpecialOriginModeType.Equals(.SpecialOriginModeType) Then
                    Return False
                End If
                If Not Me.Resolution.Equals(.Resolution) Then
                    Return False
                End If
                If Not Me.FileFormat.Equals(.FileFormat) Then
                    Return False
                End If
                If Not Me.EncipherPdfSetting.Equals(.EncipherPdfSetting) Then
                    Return False
                End If
                If Not Me.OutputPageMode.Equals(.OutputPageMode) Then
                    Return False
                End If
                If Not Me.Zoom.Equals(.Zoom) Then
                    Return False
                End If
                If Not Me.OriginalErase.Equals(.OriginalErase) Then
                    Return False
                End If
                If Not Me.Bind.Equals(.Bind) Then
                    Return False
                End If
                If Not Me.BookCopy.Equals(.BookCopy) Then
                    Return False
                End If
                If Not Me.CatalogShot.Equals(.CatalogShot) Then
                    Return False
                End If
            End With
            ' This line is reached only when all twenty-three member comparisons have passed.
            Return True
        End Function
    End Class
End Namespace
