' Gathers seventeen fax settings: fifteen CDefineItem values plus a nested CPaperSelect and a
' nested CBoxError, all created by the constructor and reached through get/set properties. Copy
' assigns the fifteen items to the new object directly but takes the two nested objects from their
' own Copy calls. Equals walks all seventeen in field order and returns False at the first one
' whose Equals fails. A new setting has to be added to the fields, the constructor, Copy and
' Equals to be created, copied and compared.
Namespace Define.Objects.DevicePermanentSetting.Parameter.Fax
Public Class CSendReceiveMode

#Region " Field "

    ''' <summary>
    ''' Each of the fifteen CDefineItem fields holds one setting. Only PaperSelect and BoxError have
    ''' their own types, each with its own Copy and Equals.
    ''' </summary>
    Private mySendMode As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myReceiveMode As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myReceive2in1 As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myOutputTray As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myPowerSave As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myInchPaper As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    ''' <summary>
    ''' This class never reads into this nested object. It only creates it, hands it out, copies it
    ''' through CPaperSelect.Copy and compares it through CPaperSelect.Equals.
    ''' </summary>
    Private myPaperSelect As CPaperSelect
    Private myMinimumMagnification As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myPageSplit As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myFeedTray As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem

    ''' <summary>
    ''' The fields from here on form a second block, kept in the same order in the constructor, Copy
    ''' and Equals.
    ''' </summary>
    Private myDeleteAfterPolling As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myCopies As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myRefuse As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myDuplexPrint As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    ''' <summary>
    ''' Like PaperSelect, this is a nested object that the class only creates, copies and compares,
    ''' never reads into.
    ''' </summary>
    Private myBoxError As CBoxError
    Private myAddressCheckDisplay As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myProhibitMultiSend As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem

#End Region

#Region " Constructor "

    ''' <summary>
    ''' Every field starts as a new instance, so none of the getters returns Nothing on a fresh
    ''' object, and Copy and Equals can call members on each property. A setter given Nothing breaks
    ''' that, since neither method checks for it.
    ''' </summary>
    Public Sub New()
        mySendMode = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myReceiveMode = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myReceive2in1 = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myOutputTray = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myPowerSave = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myInchPaper = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myPaperSelect = New CPaperSelect
        myMinimumMagnification = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myPageSplit = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myFeedTray = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem

        myDeleteAfterPolling = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myCopies = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myRefuse = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myDuplexPrint = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myBoxError = New CBoxError
        myAddressCheckDisplay = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myProhibitMultiSend = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem

    End Sub

#End Region

#Region " Property "

    ''' <summary>
    ''' Each property here is a plain pass-through to its field. The getter returns the stored
    ''' instance, and the setter replaces it with no copy and no Nothing check.
    ''' </summary>
    Public Property SendMode() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return mySendMode
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            mySendMode = value
        End Set
    End Property
    Public Property ReceiveMode() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myReceiveMode
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myReceiveMode = value
        End Set
    End Property
    Public Property Receive2in1() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myReceive2in1
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myReceive2in1 = value
        End Set
    End Property
    Public Property OutputTray() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myOutputTray
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myOutputTray = value
        End Set
    End Property
    Public Property PowerSave() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myPowerSave
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myPowerSave = value
        End Set
    End Property
    Public Property InchPaper() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myInchPaper
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myInchPaper = value
        End Set
    End Property
    ''' <summary>
    ''' Setting PaperSelect swaps the whole nested object, so the caller's instance becomes the one
    ''' stored. Copy later passes it through CPaperSelect.Copy.
    ''' </summary>
    Public Property PaperSelect() As CPaperSelect
        Get
            Return myPaperSelect
        End Get
        Set(ByVal value As CPaperSelect)
            myPaperSelect = value
        End Set
    End Property
    Public Property MinimumMagnification() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myMinimumMagnification
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myMinimumMagnification = value
        End Set
    End Property
    Public Property PageSplit() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myPageSplit
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myPageSplit = value
        End Set
    End Property
    Public Property FeedTray() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myFeedTray
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myFeedTray = value
        End Set
    End Property

    Public Property DeleteAfterPolling() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myDeleteAfterPolling
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myDeleteAfterPolling = value
        End Set
    End Property

    Public Property Copies() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myCopies
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myCopies = value
        End Set
    End Property

    Public Property Refuse() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myRefuse
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myRefuse = value
        End Set
    End Property

    Public Property DuplexPrint() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myDuplexPrint
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myDuplexPrint = value
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as PaperSelect: the setter stores the caller's CBoxError, and only Copy runs it
    ''' through CBoxError.Copy.
    ''' </summary>
    Public Property BoxError() As CBoxError
        Get
            Return myBoxError
        End Get
        Set(ByVal value As CBoxError)
            myBoxError = value
        End Set
    End Property

    Public Property AddressCheckDisplay() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myAddressCheckDisplay
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myAddressCheckDisplay = value
        End Set
    End Property
    Public Property ProhibitMultiSend() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myProhibitMultiSend
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myProhibitMultiSend = value
        End Set
    End Property

#End Region

#Region " Method "

    ''' <summary>
    ''' Starts from a new CSendReceiveMode, whose constructor has already made fresh items, and then
    ''' overwrites every one of them. The fifteen CDefineItem properties receive the current
    ''' instances unchanged, so if CDefineItem is a reference type the original and the copy share
    ''' those items. PaperSelect and BoxError are replaced with the results of their own Copy.
    ''' </summary>
    Public Function Copy() As CSendReceiveMode
        Dim obj As New CSendReceiveMode
        With obj
            .SendMode = Me.SendMode
            .ReceiveMode = Me.ReceiveMode
            .Receive2in1 = Me.Receive2in1
            .OutputTray = Me.OutputTray
            .PowerSave = Me.PowerSave
            .InchPaper = Me.InchPaper
            ' Copy written without parentheses still calls CPaperSelect.Copy, because VB allows
            ' the empty argument list to be left out.
            .PaperSelect = Me.PaperSelect.Copy
            .MinimumMagnification = Me.MinimumMagnification
            .PageSplit = Me.PageSplit
            .FeedTray = Me.FeedTray

            .DeleteAfterPolling = Me.DeleteAfterPolling
            .Copies = Me.Copies
            .Refuse = Me.Refuse
            .DuplexPrint = Me.DuplexPrint
            ' Like PaperSelect and unlike the items around it, BoxError goes through its own Copy.
            .BoxError = Me.BoxError.Copy
            .AddressCheckDisplay = Me.AddressCheckDisplay
            .ProhibitMultiSend = Me.ProhibitMultiSend
        End With
        Return obj
    End Function

    ''' <summary>
    ''' Checks the seventeen settings in field order and returns False at the first one whose own
    ''' Equals reports a difference, so later settings are not examined. For example, if only
    ''' FeedTray differs, the first nine checks pass and the tenth returns False. A Nothing objInfo
    ''' throws at the first .SendMode read. Since this only overloads Equals, calls made through an
    ''' Object reference do not reach it.
    ''' </summary>
    Public Overloads Function Equals(ByVal objInfo As CSendReceiveMode) As Boolean
        With objInfo
            If Me.SendMode.Equals(.SendMode) = False Then
                Return False
            End If
            If Me.ReceiveMode.Equals(.ReceiveMode) = False Then
                Return False
            End If
            If Me.Receive2in1.Equals(.Receive2in1) = False Then
                Return False
            End If
            If Me.OutputTray.Equals(.OutputTray) = False Then
                Return False
            End If
            If Me.PowerSave.Equals(.PowerSave) = False Then
                Return False
            End If
            If Me.InchPaper.Equals(.InchPaper) = False Then
                Return False
            End If
            ' For the nested PaperSelect, the result comes from CPaperSelect.Equals, so that class
            ' decides what counts as a match.
            If Me.PaperSelect.Equals(.PaperSelect) = False Then
                Return False
            End If
            If Me.MinimumMagnification.Equals(.MinimumMagnification) = False Then
                Return False
            End If
            If Me.PageSplit.Equals(.PageSplit) = False Then
                Return False
            End If
            If Me.FeedTray.Equals(.FeedTray) = False Then
                Return False
            End If

            ' The second block of checks starts here, in the same order as the second block of
            ' fields.
            If Me.DeleteAfterPolling.Equals(.DeleteAfterPolling) = False Then
                Return False
            End If

            If Me.Copies.Equals(.Copies) = False Then
                Return False
            End If

            If Me.Refuse.Equals(.Refuse) = False Then
                Return False
            End If

            If Me.DuplexPrint.Equals(.DuplexPrint) = False Then
                Return False
            End If

            ' Equality of BoxError is likewise left to CBoxError.Equals.
            If Me.BoxError.Equals(.BoxError) = False Then
                Return False
            End If

            If Me.AddressCheckDisplay.Equals(.AddressCheckDisplay) = False Then
                Return False
            End If

            If Me.ProhibitMultiSend.Equals(.ProhibitMultiSend) = False Then
                Return False
            End If
        End With
        ' Reached only after every one of the seventeen checks has passed.
        Return True
    End Function

#End Region

End Class
End Namespace
