' Groups CDefineItem values into nested setting classes, with CAddressInfo at the top and
' CFaxConfiguration, CCapability and smaller classes below it. Every class follows the same
' pattern: a property per member, a Copy that builds a new instance and fills it member by member,
' and an Equals that compares members in declaration order. Copy and Equals at each level call the
' Copy and Equals of the nested classes, so a member added to a class must be added to both
' methods. Setters accept any value with no Nothing check, and Copy and Equals dereference every
' member, so members must stay assigned.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.Abbr

    '-------------------------------------------------------------------------------
    '---
    '--- アドレス帳情報簡易版クラス
    '---
    Public Class CAddressInfo
        ' Address Info.
        Private mySendMode As CDefineItem
        ''' <summary>
        ''' Each mode object is created by the constructor and replaced by Copy with the result of
        ''' that mode's own Copy, so how deep the copy goes is decided per mode class.
        ''' </summary>
        Private myEmailMode As CEmailMode
        Private myFtpServerMode As CFtpServerMode
        Private mySmbMode As CSmbMode
        Private myBoxMode As CBoxMode
        Private myFaxMode As CFaxMode
        Private myIfaxMode As CIfaxMode
        ''' <summary>
        ''' AbbrNo and GroupAbbrNo are plain CDefineItem values; Equals compares them, and Copy
        ''' passes them across without calling CDefineItem.Copy.
        ''' </summary>
        Private myAbbrNo As CDefineItem
        Private myGroupAbbrNo As CDefineItem

        ''' <summary>
        ''' The setter stores the given object itself; Copy later hands this same value to the new
        ''' instance rather than a CDefineItem.Copy result.
        ''' </summary>
        Public Property SendMode() As CDefineItem
            Get
                Return mySendMode
            End Get
            Set(ByVal value As CDefineItem)
                mySendMode = value
            End Set
        End Property

        ' E-mail Mode.
        Public Property EmailMode() As CEmailMode
            Get
                Return myEmailMode
            End Get
            Set(ByVal value As CEmailMode)
                myEmailMode = value
            End Set
        End Property

        ' FTP Server Mode.
        Public Property FtpServerMode() As CFtpServerMode
            Get
                Return myFtpServerMode
            End Get
            Set(ByVal value As CFtpServerMode)
                myFtpServerMode = value
            End Set
        End Property

        ' SMB Mode.
        Public Property SmbMode() As CSmbMode
            Get
                Return mySmbMode
            End Get
            Set(ByVal value As CSmbMode)
                mySmbMode = value
            End Set
        End Property

        ' Box Mode.
        Public Property BoxMode() As CBoxMode
            Get
                Return myBoxMode
            End Get
            Set(ByVal value As CBoxMode)
                myBoxMode = value
            End Set
        End Property

        ' Fax Mode.
        Public Property FaxMode() As CFaxMode
            Get
                Return myFaxMode
            End Get
            Set(ByVal value As CFaxMode)
                myFaxMode = value
            End Set
        End Property

        ' Ifax Mode.
        Public Property IfaxMode() As CIfaxMode
            Get
                Return myIfaxMode
            End Get
            Set(ByVal value As CIfaxMode)
                myIfaxMode = value
            End Set
        End Property

        Public Property AbbrNo() As CDefineItem
            Get
                Return myAbbrNo
            End Get
            Set(ByVal value As CDefineItem)
                myAbbrNo = value
            End Set
        End Property

        Public Property GroupAbbrNo() As CDefineItem
            Get
                Return myGroupAbbrNo
            End Get
            Set(ByVal value As CDefineItem)
                myGroupAbbrNo = value
            End Set
        End Property

        ''' <summary>
        ''' Fills every member with a fresh default object, so Copy and Equals can dereference each
        ''' member of a newly built instance without a Nothing check.
        ''' </summary>
        Public Sub New()
            mySendMode = New CDefineItem
            myEmailMode = New CEmailMode()
            myFtpServerMode = New CFtpServerMode()
            mySmbMode = New CSmbMode()
            myBoxMode = New CBoxMode()
            myFaxMode = New CFaxMode()
            myIfaxMode = New CIfaxMode()
            myAbbrNo = New CDefineItem()
            myGroupAbbrNo = New CDefineItem()
        End Sub

        ' Copy method
        Public Function Copy() As CAddressInfo
            ' Because the copy starts from New, every member already holds a default, and each one
            ' is overwritten below; the result therefore depends only on the source and not on
            ' those defaults.
            Dim addInfo As New CAddressInfo

            With addInfo
                ' SendMode, AbbrNo and GroupAbbrNo are assigned as they are, while the mode
                ' objects go through their own Copy; if CDefineItem is a class, both instances
                ' then refer to the same item, and editing that item's contents through either one
                ' shows in both.
                .SendMode = Me.SendMode
                ' Each mode's Copy sets its own depth: CEmailMode copies its item through
                ' CDefineItem.Copy, while CBoxMode and CFaxMode assign their items directly.
                .EmailMode = Me.EmailMode.Copy
                .FtpServerMode = Me.FtpServerMode.Copy
                .SmbMode = Me.SmbMode.Copy
                .BoxMode = Me.BoxMode.Copy
                .FaxMode = Me.FaxMode.Copy
                .IfaxMode = Me.IfaxMode.Copy
                .AbbrNo = Me.AbbrNo
                .GroupAbbrNo = Me.GroupAbbrNo
            End With

            Return addInfo
        End Function

        ' Equals method
        Public Function Equals(ByVal objInfo As CAddressInfo) As Boolean
            ' Compares members in the order below and returns False at the first mismatch, so
            ' later members are not examined. objInfo must not be Nothing, because the first
            ' access to .SendMode would then raise a NullReferenceException.
            With objInfo
                ' Send Mode
                If Me.SendMode.Equals(.SendMode) = False Then
                    Return False
                End If

                ' E-mail Mode.
                If Me.EmailMode.Equals(.EmailMode) = False Then
                    Return False
                End If

                ' FTP Server Mode.
                If Me.FtpServerMode.Equals(.FtpServerMode) = False Then
                    Return False
                End If

                ' SMB Mode.
                If Me.SmbMode.Equals(.SmbMode) = False Then
                    Return False
                End If

                ' Box Mode.
                If Me.BoxMode.Equals(.BoxMode) = False Then
                    Return False
                End If

                ' FAX Mode
                If Me.FaxMode.Equals(.FaxMode) = False Then
                    Return False
                End If

                ' IFAX Mode
                If Me.IfaxMode.Equals(.IfaxMode) = False Then
                    Return False
                End If

                ' ABBR No.
                If Me.AbbrNo.Equals(.AbbrNo) = False Then
                    Return False
                End If

                ' GROUP ABBR No.
                If Me.GroupAbbrNo.Equals(.GroupAbbrNo) = False Then
                    Return False
                End If
            End With

            ' Reached only when all nine checks passed; two freshly constructed instances get here
            ' only if CDefineItem.Equals treats two default items as equal.
            Return True
        End Function

    End Class

    ''' <summary>
    ''' Holds a single destination item, ToInfo; unlike most classes here, its Copy calls
    ''' CDefineItem.Copy instead of assigning the item.
    ''' </summary>
    Public Class CEmailMode
        ' E-mail Info.
        Private myToInfo As CDefineItem

        Public Property ToInfo() As CDefineItem
            Get
                Return myToInfo
            End Get
            Set(ByVal value As CDefineItem)
                myToInfo = value
            End Set
        End Property

        Public Sub New()
            ' Setting ToInfo here means Copy's call to ToInfo.Copy() does not hit Nothing on a new
            ' instance.
            myToInfo = New CDefineItem()
        End Sub

        ' Copy method
        Public Function Copy() As CEmailMode
            Dim edit As New CEmailMode

            With edit
                ' The new ToInfo is produced by CDefineItem.Copy rather than assigned directly, so
                ' whatever separation that method provides applies to this member.
                .ToInfo = Me.ToInfo.Copy()
            End With

            Return edit
        End Function

        ' Equals method
        Public Function Equals(ByVal objInfo As CEmailMode) As Boolean
            ' With one member, the result is just ToInfo's Equals; a Nothing argument fails at
            ' .ToInfo.
            With objInfo
                ' E-mail Info.
                If Me.ToInfo.Equals(.ToInfo) = False Then
                    Return False
                End If
            End With

            Return True
        End Function

    End Class

    ' Box Mode.
    Public Class CBoxMode
        ''' <summary>
        ''' Both fields are set by the constructor, and Copy passes them across by direct
        ''' assignment.
        ''' </summary>
        Private myName As CDefineItem
        Private myBoxID As CDefineItem

        Public Property Name() As CDefineItem
            Get
                Return myName
            End Get
            Set(ByVal value As CDefineItem)
                myName = value
            End Set
        End Property
        Public Property BoxID() As CDefineItem
            Get
                Return myBoxID
            End Get
            Set(ByVal value As CDefineItem)
                myBoxID = value
            End Set
        End Property

        Public Sub New()
            myName = New CDefineItem()
            myBoxID = New CDefineItem()
        End Sub

        ' Copy method
        Public Function Copy() As CBoxMode
            ' Name and BoxID are assigned directly, not through CDefineItem.Copy as
            ' CEmailMode.ToInfo is.
            Dim addInfo As New CBoxMode

            With addInfo
                .Name = Me.Name
                .BoxID = Me.BoxID
            End With

            Return addInfo
        End Function

        ' Equals method
        Public Function Equals(ByVal objInfo As CBoxMode) As Boolean
            ' Name is checked before BoxID, so a name mismatch returns at once without looking at
            ' BoxID.
            With objInfo
                ' Name.
                If Me.Name.Equals(.Name) = False Then
                    Return False
                End If

                ' Box ID.
                If Me.BoxID.Equals(.BoxID) = False Then
                    Return False
                End If
            End With

            Return True
        End Function

    End Class

    ''' <summary>
    ''' Groups three sub-configurations; its fields are created by initializers that run on every
    ''' New, so a new instance has no Nothing members even without an explicit constructor.
    ''' </summary>
    Public Class CFaxConfiguration
        Private myFaxCommonMode As CFaxCommonMode = New CFaxCommonMode
        Private myFaxSendMode As CFaxSendMode = New CFaxSendMode
        ''' <summary>
        ''' This IfaxMode is a CIfaxCapability, a different type from CAddressInfo.IfaxMode
        ''' (CIfaxMode), even though the property names match.
        ''' </summary>
        Private myIfaxMode As CIfaxCapability = New CIfaxCapability

        ''' <summary>
        ''' Setters replace the whole sub-object without copying or validation; assigning Nothing
        ''' here makes Copy and Equals throw later.
        ''' </summary>
        Public Property FaxCommonMode() As CFaxCommonMode
            Get
                Return Me.myFaxCommonMode
            End Get
            Set(ByVal value As CFaxCommonMode)
                Me.myFaxCommonMode = value
            End Set
        End Property

        Public Property FaxSendMode() As CFaxSendMode
            Get
                Return Me.myFaxSendMode
            End Get
            Set(ByVal value As CFaxSendMode)
                Me.myFaxSendMode = value
            End Set
        End Property

        Public Property IfaxMode() As CIfaxCapability
            Get
                Return Me.myIfaxMode
            End Get
            Set(ByVal value As CIfaxCapability)
                Me.myIfaxMode = value
            End Set
        End Property

        ''' <summary>
        ''' All three parts go through their own Copy methods, so the depth of the copy is decided
        ''' by CFaxCommonMode.Copy, CFaxSendMode.Copy and CIfaxCapability.Copy.
        ''' </summary>
        Public Function Copy() As CFaxConfiguration
            Dim faxConfig As New CFaxConfiguration

            With faxConfig
                .FaxCommonMode = Me.FaxCommonMode.Copy
                .FaxSendMode = Me.FaxSendMode.Copy
                .IfaxMode = Me.IfaxMode.Copy
            End With

            Return faxConfig
        End Function

        ' Equals method
        Public Function Equals(ByVal objInfo As CFaxConfiguration) As Boolean
            ' Checks common settings, then send settings, then Ifax; the first differing part
            ' returns False.
            With objInfo

                ' Fax Common Mode.
                If Me.FaxCommonMode.Equals(.FaxCommonMode) = False Then
                    Return False
                End If

                ' Fax Send Mode
                If Me.FaxSendMode.Equals(.FaxSendMode) = False Then
                    Return False
                End If

                ' Ifax Mode.
                If Me.IfaxMode.Equals(.IfaxMode) = False Then
                    Return False
                End If

            End With

            Return True
        End Function

    End Class

    ''' <summary>
    ''' Holds eight settings, two typed as their own classes (CCommLine and CInOutSide) with their
    ''' own Copy, and six single CDefineItem values; all eight are created by inline initializers.
    ''' </summary>
    Public Class CFaxCommonMode
        Private myFaxCapability As New CDefineItem
        Private myCommLine As New CCommLine
        Private myOverseas As New CDefineItem
        Private myEcm As New CDefineItem
        Private myV34Modem As New CDefineItem
        Private myInOutSide As New CInOutSide
        Private myNumberOfOriginal As New CDefineItem
        Private myCheck As New CDefineItem

        Public Property FaxCapability() As CDefineItem
            Get
                Return myFaxCapability
            End Get
            Set(ByVal value As CDefineItem)
                myFaxCapability = value
            End Set
        End Property

        Public Property CommLine() As CCommLine
            Get
                Return myCommLine
            End Get
            Set(ByVal value As CCommLine)
                myCommLine = value
            End Set
        End Property

        Public Property Overseas() As CDefineItem
            Get
                Return myOverseas
            End Get
            Set(ByVal value As CDefineItem)
                myOverseas = value
            End Set
        End Property

        Public Property Ecm() As CDefineItem
            Get
                Return myEcm
            End Get
            Set(ByVal value As CDefineItem)
                myEcm = value
            End Set
        End Property

        Public Property V34Modem() As CDefineItem
            Get
                Return myV34Modem
            End Get
            Set(ByVal value As CDefineItem)
                myV34Modem = value
            End Set
        End Property

        Public Property InOutSide() As CInOutSide
            Get
                Return myInOutSide
            End Get
            Set(ByVal value As CInOutSide)
                myInOutSide = value
            End Set
        End Property

        Public Property NumberOfOriginal() As CDefineItem
            Get
                Return myNumberOfOriginal
            End Get
            Set(ByVal value As CDefineItem)
                myNumberOfOriginal = value
            End Set
        End Property

        Public Property Check() As CDefineItem
            Get
                Return myCheck
            End Get
            Set(ByVal value As CDefineItem)
                myCheck = value
            End Set
        End Property

        ' Copy method
        Public Function Copy() As CFaxCommonMode
            ' Only CommLine and InOutSide go through Copy; the six CDefineItem members are
            ' assigned directly. For example, replacing the copy's Ecm with a new item leaves the
            ' source's Ecm untouched, but if CDefineItem is a class, editing the contents of the
            ' Ecm item it received also affects the source.
            Dim faxConfig As New CFaxCommonMode

            With faxConfig
                .FaxCapability = Me.FaxCapability
                ' CCommLine.Copy assigns AutoInfo and Line directly, so this produces a new
                ' CCommLine that holds the source's two items.
                .CommLine = Me.CommLine.Copy
                .Overseas = Me.Overseas
                .Ecm = Me.Ecm
                .V34Modem = Me.V34Modem
                .InOutSide = Me.InOutSide.Copy
                .NumberOfOriginal = Me.NumberOfOriginal
                .Check = Me.Check
            End With

            Return faxConfig
        End Function

        ' Equals method
        Public Function Equals(ByVal objInfo As CFaxCommonMode) As Boolean
            ' Makes eight comparisons in declaration order. For example, two instances that differ
            ' only in Check pass the first seven tests and return False at the last one.
            With objInfo
                ' Fax Capability.
                If Me.FaxCapability.Equals(.FaxCapability) = False Then
                    Return False
                End If

                ' Line.
                If Me.CommLine.Equals(.CommLine) = False Then
                    Return False
                End If

                ' Overseas
                If Me.Overseas.Equals(.Overseas) = False Then
                    Return False
                End If

                ' Ecm.
                If Me.Ecm.Equals(.Ecm) = False Then
                    Return False
                End If

                ' V34 Modem.
                If Me.V34Modem.Equals(.V34Modem) = False Then
                    Return False
                End If

                ' Inside/Outside Line.
                If Me.InOutSide.Equals(.InOutSide) = False Then
                    Return False
                End If

                ' Number Of Original.
                If Me.NumberOfOriginal.Equals(.NumberOfOriginal) = False Then
                    Return False
                End If

                ' Check.
                If Me.Check.Equals(.Check) = False Then
                    Return False
                End If
            End With

            Return True
        End Function

    End Class

    ''' <summary>
    ''' Holds nine send settings; Timer is the only member not typed CDefineItem, and the only one
    ''' Copy passes through its own Copy.
    ''' </summary>
    Public Class CFaxSendMode
        Private myQuickSend As New CDefineItem
        Private myPasswordSend As New CDefineItem
        Private myPollingSend As New CDefineItem
        Private myFCode As New CDefineItem
        Private myIdSend As New CDefineItem
        ''' <summary>
        ''' Typed as CTimer, whose Copy and Equals are called by this class's Copy and Equals.
        ''' </summary>
        Private myTimer As New CTimer
        Private myTxSUB As New CDefineItem
        Private myTxPWD As New CDefineItem
        Private myTxSEP As New CDefineItem

        Public Property QuickSend() As CDefineItem
            Get
                Return myQuickSend
            End Get
            Set(ByVal value As CDefineItem)
                myQuickSend = value
            End Set
        End Property

        Public Property PasswordSend() As CDefineItem
            Get
                Return myPasswordSend
            End Get
            Set(ByVal value As CDefineItem)
                myPasswordSend = value
            End Set
        End Property

        Public Property PollingSend() As CDefineItem
            Get
                Return myPollingSend
            End Get
            Set(ByVal value As CDefineItem)
                myPollingSend = value
            End Set
        End Property

        Public Property FCode() As CDefineItem
            Get
                Return myFCode
            End Get
            Set(ByVal value As CDefineItem)
                myFCode = value
            End Set
        End Property

        Public Property IdSend() As CDefineItem
            Get
                Return myIdSend
            End Get
            Set(ByVal value As CDefineItem)
                myIdSend = value
            End Set
        End Property

        Public Property Timer() As CTimer
            Get
                Return myTimer
            End Get
            Set(ByVal value As CTimer)
                myTimer = value
            End Set
        End Property

        Public Property TxSUB() As CDefineItem
            Get
                Return myTxSUB
            End Get
            Set(ByVal value As CDefineItem)
                myTxSUB = value
            End Set
        End Property

        Public Property TxPWD() As CDefineItem
            Get
                Return myTxPWD
            End Get
            Set(ByVal value As CDefineItem)
                myTxPWD = value
            End Set
        End Property

        Public Property TxSEP() As CDefineItem
            Get
                Return myTxSEP
            End Get
            Set(ByVal value As CDefineItem)
                myTxSEP = value
            End Set
        End Property

        ' Copy method
        Public Function Copy() As CFaxSendMode
            ' Starts from a fresh instance and overwrites all nine members; Timer goes through
            ' CTimer.Copy and the rest are assigned directly.
            Dim faxConfig As New CFaxSendMode

            With faxConfig
                .QuickSend = Me.QuickSend
                .PasswordSend = Me.PasswordSend
                .PollingSend = Me.PollingSend
                .FCode = Me.FCode
                .IdSend = Me.IdSend
                .Timer = Me.Timer.Copy
                .TxSUB = Me.TxSUB
                .TxPWD = Me.TxPWD
                .TxSEP = Me.TxSEP
            End With

            Return faxConfig
        End Function

        ' Equals method
        Public Function Equals(ByVal objInfo As CFaxSendMode) As Boolean
            ' Checks run in declaration order, QuickSend first and TxSEP last; True is returned
            ' only when all nine match.
            With objInfo
                ' Quick Send.
                If Me.QuickSend.Equals(.QuickSend) = False Then
                    Return False
                End If

                ' Password Send.
                If Me.PasswordSend.Equals(.PasswordSend) = False Then
                    Return False
                End If

                ' Polling Send.
                If Me.PollingSend.Equals(.PollingSend) = False Then
                    Return False
                End If

                ' FCode.
                If Me.FCode.Equals(.FCode) = False Then
                    Return False
                End If

                ' Id Send.
                If Me.IdSend.Equals(.IdSend) = False Then
                    Return False
                End If

                ' Timer.
                If Me.Timer.Equals(.Timer) = False Then
                    Return False
                End If

                ' TxSUB.
                If Me.TxSUB.Equals(.TxSUB) = False Then
                    Return False
                End If

                ' TxPWD.
                If Me.TxPWD.Equals(.TxPWD) = False Then
                    Return False
                End If

                ' TxSEP.
                If Me.TxSEP.Equals(.TxSEP) = False Then
                    Return False
                End If

            End With

            Return True
        End Function
    End Class

    ' Fax Mode.
    Public Class CFaxMode
        ''' <summary>
        ''' A single item, set by the constructor so that Copy and Equals can dereference it on a
        ''' new instance.
        ''' </summary>
        Private myPhoneNumber As CDefineItem

        Public Property PhoneNumber() As CDefineItem
            Get
                Return myPhoneNumber
            End Get
            Set(ByVal value As CDefineItem)
                myPhoneNumber = value
            End Set
        End Property

        Public Sub New()
            myPhoneNumber = New CDefineItem()
        End Sub

        ' Copy method
        Public Function Copy() As CFaxMode
            Dim addInfo As New CFaxMode

            With addInfo
                ' Assigned directly, so the copy's PhoneNumber is whatever object the source holds
                ' at the moment of copying.
                .PhoneNumber = Me.PhoneNumber
            End With

            Return addInfo
        End Function

        ' Equals method
        Public Function Equals(ByVal objInfo As CFaxMode) As Boolean
            ' The result is just PhoneNumber's Equals; passing Nothing fails at .PhoneNumber.
            With objInfo

                ' Fax Mode.
                If Me.PhoneNumber.Equals(.PhoneNumber) = False Then
                    Return False
                End If
            End With

            Return True
        End Function

    End Class

    '
    ' Common class
    '
    Public Class CCommLine
        ''' <summary>
        ''' Both fields are initialized inline, so they exist from construction and Copy can read
        ''' them without a check.
        ''' </summary>
        Private myAutoInfo As New CDefineItem
        Private myLine As New CDefineItem

        Public Property AutoInfo() As CDefineItem
            Get
                Return myAutoInfo
            End Get
            Set(ByVal value As CDefineItem)
                myAutoInfo = value
            End Set
        End Property

        Public Property Line() As CDefineItem
            Get
                Return myLine
            End Get
            Set(ByVal value As CDefineItem)
                myLine = value
            End Set
        End Property

        ' Copy method
        Public Function Copy() As CCommLine
            ' Returns a new CCommLine holding the source's AutoInfo and Line by direct assignment;
            ' CFaxCommonMode.Copy relies on this for its CommLine member.
            Dim faxConfig As New CCommLine

            With faxConfig
                .AutoInfo = Me.AutoInfo
                .Line = Me.Line
            End With

            Return faxConfig
        End Function

        ' Equals method
        Public Function Equals(ByVal objInfo As CCommLine) As Boolean
            ' AutoInfo is compared before Line, and either mismatch returns False.
            With objInfo
                ' 回線情報種別
                If Me.AutoInfo.Equals(.AutoInfo) = False Then
                    Return False
                End If

                ' 通信回線
                If Me.Line.Equals(.Line) = False Then
                    Return False
                End If

            End With

            Return True
        End Function

    End Class

    ''' <summary>
    ''' Holds one CDefineItem plus three members of other classes, each created by an inline
    ''' initializer.
    ''' </summary>
    Public Class CCapability
        Private myIfaxCapability As New CDefineItem
        Private myResolutionCapability As New CResolutionCapability
        Private myPaperCapability As New CPaperCapability
        Private myCompression As New CCompression

        Public Property IfaxCapability() As CDefineItem
            Get
                Return myIfaxCapability
            End Get
            Set(ByVal value As CDefineItem)
                myIfaxCapability = value
            End Set
        End Property

        ' Resolution Capability.
        Public Property ResolutionCapability() As CResolutionCapability
            Get
                Return myResolutionCapability
            End Get
            Set(ByVal value As CResolutionCapability)
                myResolutionCapability = value
            End Set
        End Property

        ' Paper Capability.
        Public Property PaperCapability() As CPaperCapability
            Get
                Return myPaperCapability
            End Get
            Set(ByVal value As CPaperCapability)
                myPaperCapability = value
            End Set
        End Property

        ' Compression.
        Public Property Compression() As CCompression
            Get
                Return myCompression
            End Get
            Set(ByVal value As CCompression)
                myCompression = value
            End Set
        End Property

        ' Copy method
        Public Function Copy() As CCapability
            ' IfaxCapability is assigned directly; the resolution, paper and compression objects
            ' go through their own Copy, and CCompression.Copy in turn assigns its four items
            ' directly.
            Dim faxConfig As New CCapability

            With faxConfig
                .IfaxCapability = Me.IfaxCapability
                .ResolutionCapability = Me.ResolutionCapability.Copy
                .PaperCapability = Me.PaperCapability.Copy
                .Compression = Me.Compression.Copy
            End With

            Return faxConfig
        End Function

        ' Equals method
        Public Function Equals(ByVal objInfo As CCapability) As Boolean
            ' Checks IfaxCapability, then resolution, paper and compression; the first mismatch
            ' returns False and the remaining members are skipped.
            With objInfo
                ' Ifax Capability.
                If Me.IfaxCapability.Equals(.IfaxCapability) = False Then
                    Return False
                End If

                ' Resolution Capability.
                If Me.ResolutionCapability.Equals(.ResolutionCapability) = False Then
                    Return False
                End If

                ' Paper Capability.
                If Me.PaperCapability.Equals(.PaperCapability) = False Then
                    Return False
                End If

                ' Compression.
                If Me.Compression.Equals(.Compression) = False Then
                    Return False
                End If
            End With

            Return True
        End Function
    End Class

    '-------------------------------------------------------------------------------
    Public Class CCompression

        ''' <summary>
        ''' Four items, one per compression property, each starting as a fresh default item from its
        ''' initializer.
        ''' </summary>
        Private myMh As New CDefineItem
        Private myMr As New CDefineItem
        Private myMmr As New CDefineItem
        Private myJbig As New CDefineItem

        Public Property Mh() As CDefineItem
            Get
                Return myMh
            End Get
            Set(ByVal value As CDefineItem)
                myMh = value
            End Set
        End Property

        Public Property Mr() As CDefineItem
            Get
                Return myMr
            End Get
            Set(ByVal value As CDefineItem)
                myMr = value
            End Set
        End Property

        Public Property Mmr() As CDefineItem
            Get
                Return myMmr
            End Get
            Set(ByVal value As CDefineItem)
                myMmr = value
            End Set
        End Property

        Public Property Jbig() As CDefineItem
            Get
                Return myJbig
            End Get
            Set(ByVal value As CDefineItem)
                myJbig = value
            End Set
        End Property

        ' Copy method
        Public Function Copy() As CCompression
            ' Builds a new CCompression holding the source's four items by direct assignment.
            Dim faxConfig As New CCompression

            With faxConfig
                .Mh = Me.Mh
                .Mr = Me.Mr
                .Mmr = Me.Mmr
                .Jbig = Me.Jbig
            End With

            Return faxConfig
        End Function

        ' Equals method
        Public Function Equals(ByVal objInfo As CCompression) As Boolean
            ' For example, two instances whose Mh and Mr match but whose Mmr differs return False
            ' at the third check, without comparing Jbig.
            With objInfo
                ' MH.
                If Me.Mh.Equals(.Mh) = False Then
                    Return False
                End If

                ' MR.
                If Me.Mr.Equals(.Mr) = False Then
                    Return False
                End If

                ' MMR.
                If Me.Mmr.Equals(.Mmr) = False Then
                    Return False
                End If

                ' JBIG.
                If Me.Jbig.Equals(.Jbig) = False Then
                    Return False
                End If
            End With

            Return True
        End Function
    End Class

    ''' <summary>
    ''' Holds two numbered items and follows the same Copy and Equals pattern, with both items
    ''' created by inline initializers.
    ''' </summary>
    Public Class CEmailInfo

        Private mySubjectNo As New CDefineItem
        Private myContentsNo As New CDefineItem

        Public Property SubjectNo() As CDefineItem
            Get
                Return mySubjectNo
            End Get
            Set(ByVal value As CDefineItem)
                mySubjectNo = value
            End Set
        End Property

        Public Property ContentsNo() As CDefineItem
            Get
                Return myContentsNo
            End Get
            Set(ByVal value As CDefineItem)
                myContentsNo = value
            End Set
        End Property

        ' Copy method
        Public Function Copy() As CEmailInfo
            ' Both members are carried over by direct assignment, not through CDefineItem.Copy.
            Dim faxConfig As New CEmailInfo

            With faxConfig
                .SubjectNo = Me.SubjectNo
                .ContentsNo = Me.ContentsNo
            End With

            Return faxConfig
        End Function

        ' Equals method
        Public Function Equals(ByVal objInfo As CEmailInfo) As Boolean
            ' SubjectNo is compared before ContentsNo; objInfo must not be Nothing, or the first
            ' member access on it fails.
            With objInfo
                If Me.SubjectNo.Equals(.SubjectNo) = False Then
                    Return False
                End If

                If Me.ContentsNo.Equals(.ContentsNo) = False Then
                    Return False
                End If
            End With

            Return True
        End Function
    End Class

End Namespace
