Namespace Define.Objects.DevicePermanentSetting.Parameter.Fax
''' <summary>
''' Twelve report items. Every field is listed three times, in the constructor, in Copy and in
''' Equals. A field added to one list but not the others is silently left out of copying or
''' comparison.
''' </summary>
Public Class CReport

#Region " Field "

    ''' <summary>
    ''' Backing stores for the twelve properties below, declared in the same order that the
    ''' constructor, Copy and Equals walk them. Copy and Equals reach them only through the
    ''' properties and never by these names, so a getter that returned a different field would
    ''' change what is copied and compared.
    ''' </summary>
    Private myCommunicationList As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myResult As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private mySequential As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myTimerReserve As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myConfidential As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myBoard As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myRelayResult As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myRelayAccept As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myPcFaxError As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myBroadcast As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myShowSendResult As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myFeedTray As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem

#End Region

#Region " Consrtuctor "

    ''' <summary>
    ''' Every item is created here so that Copy and Equals can call members on each property without
    ''' checking for Nothing.
    ''' </summary>
    Public Sub New()
        ' Each field gets its own New CDefineItem. None of these twelve lines reads another field,
        ' so their order has no effect; what matters is that none is left out.
        myCommunicationList = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myResult = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        mySequential = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myTimerReserve = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myConfidential = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myBoard = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myRelayResult = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myRelayAccept = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myPcFaxError = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myBroadcast = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myShowSendResult = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ' After this last assignment every property returns a non-Nothing item, and stays that way
        ' until a caller assigns Nothing through a setter.
        myFeedTray = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem


	End Sub

#End Region

#Region " Property "

    ''' <summary>
    ''' This getter and setter, like those of the eleven properties below, only read or write the
    ''' backing field. The setter accepts any value, Nothing included, without checks, and Copy
    ''' passes whatever is stored straight to the new object.
    ''' </summary>
    Public Property CommunicationList() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myCommunicationList
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myCommunicationList = value
        End Set
    End Property
    Public Property Result() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myResult
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myResult = value
        End Set
    End Property
    Public Property Sequential() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return mySequential
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            mySequential = value
        End Set
    End Property
    Public Property TimerReserve() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myTimerReserve
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myTimerReserve = value
        End Set
    End Property
    Public Property Confidential() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myConfidential
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myConfidential = value
        End Set
    End Property
    Public Property Board() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myBoard
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myBoard = value
        End Set
    End Property
    Public Property RelayResult() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myRelayResult
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myRelayResult = value
        End Set
    End Property
    Public Property RelayAccept() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myRelayAccept
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myRelayAccept = value
        End Set
    End Property
    Public Property PcFaxError() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myPcFaxError
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myPcFaxError = value
        End Set
    End Property
    Public Property Broadcast() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myBroadcast
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myBroadcast = value
        End Set
    End Property
    Public Property ShowSendResult() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myShowSendResult
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myShowSendResult = value
        End Set
    End Property
    ''' <summary>
    ''' FeedTray is the last item in the constructor, in Copy and in Equals alike. A new item placed
    ''' after it must be added to all three in the same way.
    ''' </summary>
    Public Property FeedTray() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myFeedTray
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myFeedTray = value
        End Set
    End Property

#End Region

#Region " Method "

    ''' <summary>
    ''' Starts from a new CReport, whose constructor has already filled every field, then overwrites
    ''' all twelve. A field missing below keeps that fresh default instead of this object's value.
    ''' </summary>
    Public Function Copy() As CReport
        ' New runs the constructor, so obj already holds twelve fresh items; each assignment below
        ' replaces one of them.
        Dim obj As New CReport
        ' Inside the With, a leading dot names a property of the new copy and Me names the source.
        ' Swapping the two sides would write the fresh defaults back into this object.
        With obj
            ' CDefineItem values are assigned directly with no Copy call. Nested settings objects,
            ' such as PaperSelect in CSendReceiveMode, go through their own Copy instead.
            .CommunicationList = Me.CommunicationList
            ' The assignments follow the field declaration order, which makes a gap easy to spot
            ' when this list is compared with the constructor and with Equals.
            .Result = Me.Result
            .Sequential = Me.Sequential
            .TimerReserve = Me.TimerReserve
            .Confidential = Me.Confidential
            .Board = Me.Board
            .RelayResult = Me.RelayResult
            .RelayAccept = Me.RelayAccept
            .PcFaxError = Me.PcFaxError
            .Broadcast = Me.Broadcast
            .ShowSendResult = Me.ShowSendResult
            .FeedTray = Me.FeedTray

        End With
        ' Me appears only on the right of each assignment, so Copy leaves this object unchanged.
        ' Later setter calls on the returned copy replace its items without touching this object's
        ' fields.
        Return obj
    End Function

    ''' <summary>
    ''' Compares item by item with CDefineItem.Equals and stops at the first difference, so later
    ''' items are not evaluated once one differs. Being Overloads, not Overrides, it is chosen only
    ''' when the argument is typed CReport.
    ''' </summary>
    Public Overloads Function Equals(ByVal objInfo As CReport) As Boolean
        ' objInfo must not be Nothing, or reading its first property throws
        ' NullReferenceException. A property of this object set to Nothing also makes its own
        ' check throw.
        With objInfo
            ' Worked example: if only Board differs, the first five checks pass, the sixth returns
            ' False, and RelayResult through FeedTray are never compared. Each check calls Equals
            ' on this object's item and passes the argument's item, so the outcome rests on how
            ' CDefineItem.Equals treats its argument.
            If Me.CommunicationList.Equals(.CommunicationList) = False Then
                Return False
            End If

            ' Every check follows the same pattern, and the first False ends the method. The work
            ' done on a mismatch therefore depends on where the first differing item sits in this
            ' order, not on how many items differ.
            If Me.Result.Equals(.Result) = False Then
                Return False
            End If

            If Me.Sequential.Equals(.Sequential) = False Then
                Return False
            End If

            If Me.TimerReserve.Equals(.TimerReserve) = False Then
                Return False
            End If

            If Me.Confidential.Equals(.Confidential) = False Then
                Return False
            End If

            If Me.Board.Equals(.Board) = False Then
                Return False
            End If

            ' RelayResult and RelayAccept are checked in declaration order like the others.
            ' Reordering these checks changes which items get evaluated, but not the returned
            ' value, as long as each CDefineItem.Equals call has no side effects.
            If Me.RelayResult.Equals(.RelayResult) = False Then
                Return False
            End If

            If Me.RelayAccept.Equals(.RelayAccept) = False Then
                Return False
            End If

            If Me.PcFaxError.Equals(.PcFaxError) = False Then
                Return False
            End If

            If Me.Broadcast.Equals(.Broadcast) = False Then
                Return False
            End If

            If Me.ShowSendResult.Equals(.ShowSendResult) = False Then
                Return False
            End If

            ' A new report item needs its own check added here in the same If/Return False form.
            ' Leaving it out makes two reports that differ only in that item compare equal.
            If Me.FeedTray.Equals(.FeedTray) = False Then
                Return False
            End If

        End With
        ' Reached only when all twelve items matched.
        Return True
    End Function


#End Region


End Class
End Namespace
