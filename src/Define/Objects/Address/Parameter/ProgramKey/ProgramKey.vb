' Holds a group of value-holder classes for notification, original erase, image, orientation,
' size, paper capability and resolution settings, each made of CDefineItem members and, in places,
' a CEmailMode, CDimension2 or CDpi member. Every class follows one pattern: a constructor fills
' each backing field with a new instance, read-write properties expose those fields, Copy builds a
' fresh instance and assigns it member by member, and an Equals overload compares member by member
' and stops at the first mismatch. Copy calls a nested Copy only for the CEmailMode, CDimension2
' and CDpi members and assigns the CDefineItem members as they are. The classes share no state
' with each other, and nothing needs to be called between construction and use.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Address

Namespace Define.Objects.Address.Parameter.ProgramKey

    ''' <summary>
    ''' p[力構造 [cXg
    ''' </summary>
    ''' <remarks>NotificationMode</remarks>
    Public Class CNotificationMode

        ''' <summary>
        ''' 'Ъ
        ''' </summary>
        ''' <remarks>Notification</remarks>
        Private myNotification As CDefineItem

        ''' <summary>
        ''' EmailMode
        ''' </summary>
        ''' <remarks>EmailMode</remarks>
        Private myEmailMode As CEmailMode

        ''' <summary>
        ''' 'Ъv-
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks>Notification</remarks>
        Public Property Notification() As CDefineItem
            Get
                ' Returns the stored value, which is the item built by the constructor unless a
                ' caller has replaced it through the setter.
                Return myNotification
            End Get
            Set(ByVal Value As CDefineItem)
                ' The setter accepts any value, including Nothing; a Nothing here passes through
                ' Copy unchanged, but makes Equals throw when it calls Notification.Equals.
                myNotification = Value
            End Set
        End Property

        ''' <summary>
        ''' EmailModev-
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks>EmailMode</remarks>
        Public Property EmailMode() As CEmailMode
            Get
                Return myEmailMode
            End Get
            Set(ByVal Value As CEmailMode)
                ' Setting Nothing here makes both Copy and Equals throw, since each of them calls
                ' a method on EmailMode without a check.
                myEmailMode = Value
            End Set
        End Property

        ''' <summary>
        ''' fHgRXgN^
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Both members are created here so a new instance never starts with Nothing members,
            ' which Copy and Equals depend on because they call methods on them directly.
            myNotification = New CDefineItem()
            myEmailMode = New CEmailMode()
        End Sub

        ''' <summary>
        ''' R|[lRs[
        ''' </summary>
        ''' <param></param>
        ''' <returns>Rs[êR|[l</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CNotificationMode
            ' The constructor of the new instance already builds fresh members; the assignments
            ' below then replace each of them, so those defaults are discarded.
            Dim cpy As CNotificationMode = New CNotificationMode
            With cpy
                ' Notification is assigned as it is, with no Copy call on it.
                .Notification = Notification
                ' EmailMode is the only member here that goes through its own Copy, so the new
                ' instance holds whatever CEmailMode.Copy returns.
                .EmailMode = EmailMode.Copy
            End With
            ' The returned object is a separate CNotificationMode, so assigning one of its
            ' properties later leaves this instance's properties unchanged.
            Return cpy
        End Function

        ''' <summary>
        ''' l·r
        ''' </summary>
        ''' <param name="objInfo">Adit[vWFNg</param>
        ''' <returns>On Ü½ÍFalse</returns>
        ''' <remarks></remarks>
        Public Function Equals(ByVal objInfo As CNotificationMode) As Boolean
            ' value is only an alias for objInfo; if objInfo is Nothing, reading
            ' value.Notification on the next line raises a NullReferenceException instead of
            ' returning False.
            Dim value As CNotificationMode = objInfo
            ' Each member is compared with its own Equals, and the function returns False at the
            ' first difference; for example, if Notification differs, EmailMode is never compared.
            If (Notification.Equals(value.Notification) = False) Then Return False
            If (EmailMode.Equals(value.EmailMode) = False) Then Return False
            ' Reached only when both member comparisons succeeded.
            Return True
        End Function


    End Class

    ''' <summary>
    ''' ªÌæõí\¢
    ''' </summary>
    ''' <remarks></remarks>
    Public Class COriginalErase

        ''' <summary>
        ''' VíÁ
        ''' </summary>
        ''' <remarks></remarks>
        Private myFrameErase As CDefineItem

        ''' <summary>
        ''' SE-
        ''' </summary>
        ''' <remarks></remarks>
        Private myCenter As CDefineItem

        ''' <summary>
        ''' Ìãü-
        ''' </summary>
        ''' <remarks></remarks>
        Private myTop As CDefineItem

        ''' <summary>
        ''' Ìº-
        ''' </summary>
        ''' <remarks></remarks>
        Private myBottom As CDefineItem

        ''' <summary>
        ''' Ìªü-
        ''' </summary>
        ''' <remarks></remarks>
        Private myLeft As CDefineItem

        ''' <summary>
        ''' E-
        ''' </summary>
        ''' <remarks></remarks>
        Private myRight As CDefineItem

        ''' <summary>
        ''' VíÁ
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property FrameErase() As CDefineItem
            Get
                Return myFrameErase
            End Get
            Set(ByVal Value As CDefineItem)
                myFrameErase = Value
            End Set
        End Property

        ''' <summary>
        ''' Eãü
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property Center() As CDefineItem
            Get
                Return myCenter
            End Get
            Set(ByVal Value As CDefineItem)
                myCenter = Value
            End Set
        End Property

        ''' <summary>
        ''' Ìãü
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property Top() As CDefineItem
            Get
                Return myTop
            End Get
            Set(ByVal Value As CDefineItem)
                myTop = Value
            End Set
        End Property

        ''' <summary>
        ''' Ìºü
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property Bottom() As CDefineItem
            Get
                Return myBottom
            End Get
            Set(ByVal Value As CDefineItem)
                myBottom = Value
            End Set
        End Property

        ''' <summary>
        ''' Ìªü
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property Left() As CDefineItem
            Get
                Return myLeft
            End Get
            Set(ByVal Value As CDefineItem)
                myLeft = Value
            End Set
        End Property

        ''' <summary>
        ''' Eü
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property Right() As CDefineItem
            Get
                Return myRight
            End Get
            Set(ByVal Value As CDefineItem)
                myRight = Value
            End Set
        End Property

        ''' <summary>
        ''' R\X^N^
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' All six members are created up front so Equals can call into each of them; a setter
            ' given Nothing later makes Equals throw when it reaches that member.
            myFrameErase = New CDefineItem()
            myCenter = New CDefineItem()
            myTop = New CDefineItem()
            myBottom = New CDefineItem()
            myLeft = New CDefineItem()
            myRight = New CDefineItem()
        End Sub

        ''' <summary>
        ''' R\Xo
        ''' </summary>
        ''' <param></param>
        ''' <returns>RsiêçðNX</returns>
        ''' <remarks></remarks>
        Public Function Copy() As COriginalErase
            ' Starts from a freshly constructed instance whose six default members are all
            ' overwritten by the assignments below.
            Dim cpy As COriginalErase = New COriginalErase
            With cpy
                ' All six members are CDefineItem values assigned directly, with no nested Copy
                ' call, unlike the CEmailMode, CDimension2 and CDpi members elsewhere in this
                ' namespace.
                .FrameErase = FrameErase
                .Center = Center
                .Top = Top
                .Bottom = Bottom
                .Left = Left
                .Right = Right
            End With
            ' The result is a distinct COriginalErase, so replacing, say, its Top afterwards does
            ' not alter this instance's Top.
            Return cpy
        End Function


        ''' <summary>
        ''' R\Xl·r
        ''' </summary>
        ''' <param name="objInfo">Adit[vWFNg</param>
        ''' <returns>On Ü½ÍFalse</returns>
        ''' <remarks></remarks>
        Public Function Equals(ByVal objInfo As COriginalErase) As Boolean
            ' Alias for objInfo; a Nothing argument throws a NullReferenceException at the first
            ' member read rather than yielding False.
            Dim value As COriginalErase = objInfo
            ' Checks run in the order FrameErase, Center, Top, Bottom, Left, Right; if FrameErase
            ' and Center match but Top differs, the function returns False on the third check and
            ' never examines Bottom, Left or Right.
            If (FrameErase.Equals(value.FrameErase) = False) Then Return False
            If (Center.Equals(value.Center) = False) Then Return False
            If (Top.Equals(value.Top) = False) Then Return False
            If (Bottom.Equals(value.Bottom) = False) Then Return False
            If (Left.Equals(value.Left) = False) Then Return False
            If (Right.Equals(value.Right) = False) Then Return False
            ' True only when all six comparisons succeeded.
            Return True
        End Function


    End Class

    ''' <summary>
    ''' »ÌæõÎÛí\¢
    ''' </summary>
    ''' <remarks></remarks>
    Public Class COriginalImage

        ''' <summary>
        ''' »ÌíÞ
        ''' </summary>
        ''' <remarks></remarks>
        Private myType As CDefineItem

        ''' <summary>
        ''' »ÌíÞv-
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property Type() As CDefineItem
            Get
                Return myType
            End Get
            Set(ByVal Value As CDefineItem)
                myType = Value
            End Set
        End Property

        ''' <summary>
        ''' »ÌíÞ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' The single member is created here so Copy and Equals work on a new instance without
            ' further setup.
            myType = New CDefineItem()
        End Sub

        ''' <summary>
        ''' R»ÌíÞo
        ''' </summary>
        ''' <param></param>
        ''' <returns>»ÌíÞè</returns>
        ''' <remarks></remarks>
        Public Function Copy() As COriginalImage
            ' The constructor's default Type on this new instance is replaced by the assignment
            ' below.
            Dim cpy As COriginalImage = New COriginalImage
            With cpy
                ' Type is assigned directly, with no nested Copy call.
                .Type = Type
            End With
            ' The returned COriginalImage is a separate object whose Type can be reassigned
            ' without affecting this instance.
            Return cpy
        End Function


        ''' <summary>
        ''' R»Ìæõæªl·r
        ''' </summary>
        ''' <param name="objInfo">Adit[vWFNg</param>
        ''' <returns>On Ü½ÍFalse</returns>
        ''' <remarks></remarks>
        Public Function Equals(ByVal objInfo As COriginalImage) As Boolean
            ' Alias for objInfo; a Nothing argument throws when value.Type is read on the next
            ' line.
            Dim value As COriginalImage = objInfo
            ' With a single member the result reduces to Type.Equals between the two instances.
            If (Type.Equals(value.Type) = False) Then Return False
            Return True
        End Function


    End Class

    ''' <summary>
    ''' »ÌüíÞ
    ''' </summary>
    ''' <remarks></remarks>
    Public Class COriginalOrientation

        ''' <summary>
        ''' »ÌüíÞ
        ''' </summary>
        ''' <remarks></remarks>
        Private myDirection As CDefineItem

        ''' <summary>
        ''' »ÌüíÞ-
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property Direction() As CDefineItem
            Get
                Return myDirection
            End Get
            Set(ByVal Value As CDefineItem)
                myDirection = Value
            End Set
        End Property

        ''' <summary>
        ''' »ÌüíÞX^N^
        ''' </summary>
        ''' <remarks>»ÌüíÞ</remarks>
        Public Sub New()
            ' Direction starts as a new CDefineItem, so it is Nothing only if a caller assigns
            ' Nothing through the setter.
            myDirection = New CDefineItem()
        End Sub

        ''' <summary>
        ''' R»ÌüíÞo
        ''' </summary>
        ''' <param></param>
        ''' <returns>Rs[êR»ÌüíÞè</returns>
        ''' <remarks></remarks>
        Public Function Copy() As COriginalOrientation
            Dim cpy As COriginalOrientation = New COriginalOrientation
            With cpy
                ' Direction is assigned directly, replacing the default built by the constructor,
                ' with no nested Copy call.
                .Direction = Direction
            End With
            Return cpy
        End Function

        ''' <summary>
        ''' »ÌüíÞl·r
        ''' </summary>
        ''' <param name="objInfo">Adit[vWFNg</param>
        ''' <returns>On Ü½ÍFalse</returns>
        ''' <remarks></remarks>
        Public Function Equals(ByVal objInfo As COriginalOrientation) As Boolean
            ' Alias for objInfo; a Nothing argument throws when value.Direction is read.
            Dim value As COriginalOrientation = objInfo
            ' Equality reduces to Direction.Equals, so two orientations compare equal exactly when
            ' that call returns True.
            If (Direction.Equals(value.Direction) = False) Then Return False
            Return True
        End Function


    End Class

    ''' <summary>
    ''' »ÌTCY
    ''' </summary>
    ''' <remarks></remarks>
    Public Class COriginalSize

        ''' <summary>
        ''' »Ìô¶TCYæªî
        ''' </summary>
        ''' <remarks></remarks>
        Private myAutoInfo As CDefineItem

        ''' <summary>
        ''' »ÌTCYR[h
        ''' </summary>
        ''' <remarks></remarks>
        Private mySizeCode As CDefineItem

        ''' <summary>
        ''' »ÌTCY
        ''' </summary>
        ''' <remarks></remarks>
        Private myDimension2 As CDimension2

        ''' <summary>
        ''' »Ì]
        ''' </summary>
        ''' <remarks></remarks>
        Private myFeedDirection As CDefineItem

        ''' <summary>
        ''' »Ìô¶TCYæªî-
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property AutoInfo() As CDefineItem
            Get
                Return myAutoInfo
            End Get
            Set(ByVal Value As CDefineItem)
                myAutoInfo = Value
            End Set
        End Property

        ''' <summary>
        ''' »ÌTCYR[h-
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property SizeCode() As CDefineItem
            Get
                Return mySizeCode
            End Get
            Set(ByVal Value As CDefineItem)
                mySizeCode = Value
            End Set
        End Property

        ''' <summary>
        ''' »ÌTCY-
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property Dimension2() As CDimension2
            Get
                Return myDimension2
            End Get
            Set(ByVal Value As CDimension2)
                ' Assigning Nothing here makes Copy throw at Dimension2.Copy and makes Equals
                ' throw when it reaches the Dimension2 check.
                myDimension2 = Value
            End Set
        End Property

        ''' <summary>
        ''' »Ì]-
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property FeedDirection() As CDefineItem
            Get
                Return myFeedDirection
            End Get
            Set(ByVal Value As CDefineItem)
                myFeedDirection = Value
            End Set
        End Property

        ''' <summary>
        ''' »ÌTCYX^N^
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' All four members are built here; Dimension2 in particular must exist because both
            ' Copy and Equals call methods on it.
            myAutoInfo = New CDefineItem()
            mySizeCode = New CDefineItem()
            myDimension2 = New CDimension2()
            myFeedDirection = New CDefineItem()
        End Sub

        ''' <summary>
        ''' R»ÌTCYo
        ''' </summary>
        ''' <param></param>
        ''' <returns>Rs[êR»ÌTCYècX</returns>
        ''' <remarks></remarks>
        Public Function Copy() As COriginalSize
            ' The four defaults created by this constructor call are replaced one by one below.
            Dim cpy As COriginalSize = New COriginalSize
            With cpy
                ' AutoInfo, SizeCode and FeedDirection are assigned directly, while Dimension2
                ' alone is duplicated through CDimension2.Copy.
                .AutoInfo = AutoInfo
                .SizeCode = SizeCode
                .Dimension2 = Dimension2.Copy
                .FeedDirection = FeedDirection
            End With
            Return cpy
        End Function


        ''' <summary>
        ''' »ÌTCYl·r
        ''' </summary>
        ''' <param name="objInfo">Adit[vWFNg</param>
        ''' <returns>On Ü½ÍFalse</returns>
        ''' <remarks></remarks>
        Public Function Equals(ByVal objInfo As COriginalSize) As Boolean
            ' Alias for objInfo; a Nothing argument throws when value.AutoInfo is read.
            Dim value As COriginalSize = objInfo
            ' Order is AutoInfo, SizeCode, Dimension2, FeedDirection; for example, two sizes with
            ' equal AutoInfo and SizeCode but different Dimension2 return False at the third
            ' check, so FeedDirection is not compared.
            If (AutoInfo.Equals(value.AutoInfo) = False) Then Return False
            If (SizeCode.Equals(value.SizeCode) = False) Then Return False
            If (Dimension2.Equals(value.Dimension2) = False) Then Return False
            If (FeedDirection.Equals(value.FeedDirection) = False) Then Return False
            ' Reached only after all four members compared equal.
            Return True
        End Function


    End Class

    ''' <summary>
    ''' ZbgÅ»\^
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CPaperCapability

        ''' <summary>
        ''' FaxªûüOriginalWidth A4
        ''' </summary>
        ''' <remarks></remarks>
        Private myFaxOriginalWidthA4 As CDefineItem

        ''' <summary>
        ''' FaxªûüOriginalWidth B4
        ''' </summary>
        ''' <remarks></remarks>
        Private myFaxOriginalWidthB4 As CDefineItem

        ''' <summary>
        ''' FaxªûüOriginalWidth A3
        ''' </summary>
        ''' <remarks></remarks>
        Private myFaxOriginalWidthA3 As CDefineItem

        ''' <summary>
        ''' FaxªûüOriginalWidth A4-
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property FaxOriginalWidthA4() As CDefineItem
            Get
                Return myFaxOriginalWidthA4
            End Get
            Set(ByVal Value As CDefineItem)
                myFaxOriginalWidthA4 = Value
            End Set
        End Property

        ''' <summary>
        ''' FaxªûüOriginalWidth B4-
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property FaxOriginalWidthB4() As CDefineItem
            Get
                Return myFaxOriginalWidthB4
            End Get
            Set(ByVal Value As CDefineItem)
                myFaxOriginalWidthB4 = Value
            End Set
        End Property

        ''' <summary>
        ''' FaxªûüOriginalWidth A3-
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property FaxOriginalWidthA3() As CDefineItem
            Get
                Return myFaxOriginalWidthA3
            End Get
            Set(ByVal Value As CDefineItem)
                myFaxOriginalWidthA3 = Value
            End Set
        End Property

        ''' <summary>
        ''' ZbgÅ»\^N^
        ''' </summary>
        ''' <remarks>ZbgÅ»\^</remarks>
        Public Sub New()
            ' The three width members are created here so Copy and Equals can use them on a new
            ' instance.
            myFaxOriginalWidthA4 = New CDefineItem()
            myFaxOriginalWidthB4 = New CDefineItem()
            myFaxOriginalWidthA3 = New CDefineItem()
        End Sub

        ''' <summary>
        ''' RZbgÅ»\^o
        ''' </summary>
        ''' <param></param>
        ''' <returns>Rs[êRZbgÅ»\^è</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CPaperCapability
            Dim cpy As CPaperCapability = New CPaperCapability
            With cpy
                ' All three are CDefineItem values assigned directly, so this Copy makes no nested
                ' Copy calls.
                .FaxOriginalWidthA4 = FaxOriginalWidthA4
                .FaxOriginalWidthB4 = FaxOriginalWidthB4
                .FaxOriginalWidthA3 = FaxOriginalWidthA3
            End With
            Return cpy
        End Function

        ''' <summary>
        ''' ZbgÅ»\^l·r
        ''' </summary>
        ''' <param name="objInfo">Adit[vWFNg</param>
        ''' <returns>On Ü½ÍFalse</returns>
        ''' <remarks></remarks>
        Public Function Equals(ByVal objInfo As CPaperCapability) As Boolean
            ' Alias for objInfo; a Nothing argument throws when value.FaxOriginalWidthA4 is read.
            Dim value As CPaperCapability = objInfo
            ' Checks A4, then B4, then A3, returning False at the first mismatch; an instance
            ' whose A4 and B4 match but whose A3 differs fails only on the last check.
            If (FaxOriginalWidthA4.Equals(value.FaxOriginalWidthA4) = False) Then Return False
            If (FaxOriginalWidthB4.Equals(value.FaxOriginalWidthB4) = False) Then Return False
            If (FaxOriginalWidthA3.Equals(value.FaxOriginalWidthA3) = False) Then Return False
            Return True
        End Function


    End Class

    ''' <summary>
    ''' f[^
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CResolution

        ''' <summary>
        ''' \28
        ''' </summary>
        ''' <remarks></remarks>
        Private myDpi As CDpi

        ''' <summary>
        ''' \íÞ
        ''' </summary>
        ''' <remarks></remarks>
        Private myType As CDefineItem

        ''' <summary>
        ''' \28
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property Dpi() As CDpi
            Get
                Return myDpi
            End Get
            Set(ByVal Value As CDpi)
                ' Assigning Nothing here makes Copy throw at Dpi.Copy and Equals throw at
                ' Dpi.Equals.
                myDpi = Value
            End Set
        End Property

        ''' <summary>
        ''' \íÞv-
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property Type() As CDefineItem
            Get
                Return myType
            End Get
            Set(ByVal Value As CDefineItem)
                myType = Value
            End Set
        End Property

        ''' <summary>
        ''' f[^
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Both members are built up front; Dpi in particular must not be Nothing, because both
            ' Copy and Equals call methods on it.
            myDpi = New CDpi()
            myType = New CDefineItem()
        End Sub

        ''' <summary>
        ''' R\èo
        ''' </summary>
        ''' <param></param>
        ''' <returns>Rs[êR\è</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CResolution
            Dim cpy As CResolution = New CResolution
            With cpy
                ' Dpi is duplicated through CDpi.Copy, while Type on the next line is assigned
                ' directly.
                .Dpi = Dpi.Copy
                .Type = Type
            End With
            Return cpy
        End Function

        ''' <summary>
        ''' Rf[^l·r
        ''' </summary>
        ''' <param name="objInfo">Adit[vWFNg</param>
        ''' <returns>On Ü½ÍFalse</returns>
        ''' <remarks></remarks>
        Public Function Equals(ByVal objInfo As CResolution) As Boolean
            ' Alias for objInfo; a Nothing argument throws when value.Dpi is read.
            Dim value As CResolution = objInfo
            ' Dpi is compared first, so a Dpi difference returns False without Type ever being
            ' compared.
            If (Dpi.Equals(value.Dpi) = False) Then Return False
            If (Type.Equals(value.Type) = False) Then Return False
            Return True
        End Function


    End Class

    ''' <summary>
    ''' Às\¢
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CResolutionCapability

        ''' <summary>
        ''' Às200dpi:100dpi
        ''' </summary>
        ''' <remarks></remarks>
        Private myResol200_100 As CDefineItem

        ''' <summary>
        ''' Às200dpi:200àdpi
        ''' </summary>
        ''' <remarks></remarks>
        Private myResol200_200 As CDefineItem

        ''' <summary>
        ''' Às300àdpi:300àdpi
        ''' </summary>
        ''' <remarks></remarks>
        Private myResol300_300 As CDefineItem

        ''' <summary>
        ''' Às400dpi:400dpi
        ''' </summary>
        ''' <remarks></remarks>
        Private myResol400_400 As CDefineItem

        ''' <summary>
        ''' Às600àdpi:600àdpi
        ''' </summary>
        ''' <remarks></remarks>
        Private myResol600_600 As CDefineItem

        ''' <summary>
        ''' Às200dpi:100dpi-
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property Resol200_100() As CDefineItem
            Get
                Return myResol200_100
            End Get
            Set(ByVal Value As CDefineItem)
                myResol200_100 = Value
            End Set
        End Property

        ''' <summary>
        ''' Às200dpi:200àdpi-
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property Resol200_200() As CDefineItem
            Get
                Return myResol200_200
            End Get
            Set(ByVal Value As CDefineItem)
                myResol200_200 = Value
            End Set
        End Property

        ''' <summary>
        ''' Às300àdpi:300àdpi-
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property Resol300_300() As CDefineItem
            Get
                Return myResol300_300
            End Get
            Set(ByVal Value As CDefineItem)
                myResol300_300 = Value
            End Set
        End Property

        ''' <summary>
        ''' Às400dpi:400dpi-
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property Resol400_400() As CDefineItem
            Get
                Return myResol400_400
            End Get
            Set(ByVal Value As CDefineItem)
                myResol400_400 = Value
            End Set
        End Property

        ''' <summary>
        ''' Às600àdpi:600àdpi-
        ''' </summary>
        ''' <value>l</value>
        ''' <returns>l</returns>
        ''' <remarks></remarks>
        Public Property Resol600_600() As CDefineItem
            Get
                Return myResol600_600
            End Get
            Set(ByVal Value As CDefineItem)
                myResol600_600 = Value
            End Set
        End Property

        ''' <summary>
        ''' Às\X^N^
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Five members, one per property, are all created here so Equals can call into each
            ' one on a new instance.
            myResol200_100 = New CDefineItem()
            myResol200_200 = New CDefineItem()
            myResol300_300 = New CDefineItem()
            myResol400_400 = New CDefineItem()
            myResol600_600 = New CDefineItem()
        End Sub

        ''' <summary>
        ''' RÀ\o
        ''' </summary>
        ''' <param></param>
        ''' <returns>RÀ\Rs[</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CResolutionCapability
            ' The five defaults built by this constructor are overwritten by the assignments
            ' below.
            Dim cpy As CResolutionCapability = New CResolutionCapability
            With cpy
                ' All five are CDefineItem values assigned directly, with no nested Copy calls.
                .Resol200_100 = Resol200_100
                .Resol200_200 = Resol200_200
                .Resol300_300 = Resol300_300
                .Resol400_400 = Resol400_400
                .Resol600_600 = Resol600_600
            End With
            Return cpy
        End Function

        ''' <summary>
        ''' RÀ\l·r
        ''' </summary>
        ''' <param name="objInfo">Adit[vWFNg</param>
        ''' <returns>On Ü½ÍFalse</returns>
        ''' <remarks></remarks>
        Public Function Equals(ByVal objInfo As CResolutionCapability) As Boolean
            ' Alias for objInfo; a Nothing argument throws when value.Resol200_100 is read.
            Dim value As CResolutionCapability = objInfo
            ' Members are checked from Resol200_100 through Resol600_600; if only Resol400_400
            ' differs, four comparisons run and the function returns False on the fourth without
            ' checking Resol600_600.
            If (Resol200_100.Equals(value.Resol200_100) = False) Then Return False
            If (Resol200_200.Equals(value.Resol200_200) = False) Then Return False
            If (Resol300_300.Equals(value.Resol300_300) = False) Then Return False
            If (Resol400_400.Equals(value.Resol400_400) = False) Then Return False
            If (Resol600_600.Equals(value.Resol600_600) = False) Then Return False
            ' True only when all five comparisons succeeded.
            Return True
        End Function


    End Class

End Namespace
