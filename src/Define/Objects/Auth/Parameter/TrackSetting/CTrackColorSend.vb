' Groups the Send, LimitOn and Limit definition items, with a Copy and an Equals that treat them
' in declaration order. Each field begins as a new CDefineItem, so none is Nothing unless a caller
' assigns Nothing.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth.Parameter.TrackSetting
Public Class CTrackColorSend
    Private mySend As New CDefineItem
    Private myLimitOn As New CDefineItem
    Private myLimit As New CDefineItem

    Public Property Send() As CDefineItem
        Set(ByVal aryValue As CDefineItem)
            mySend = aryValue
        End Set
        Get
            Return mySend
        End Get
    End Property

    Public Property LimitOn() As CDefineItem
        Set(ByVal aryValue As CDefineItem)
            myLimitOn = aryValue
        End Set
        Get
            Return myLimitOn
        End Get
    End Property

    Public Property Limit() As CDefineItem
        Set(ByVal aryValue As CDefineItem)
            myLimit = aryValue
        End Set
        Get
            Return myLimit
        End Get
    End Property

    Public Function Copy() As CTrackColorSend
        Dim objInstance As New CTrackColorSend
        With objInstance
            ' References are copied, not items: both instances then hold the same three
            ' CDefineItem objects, and a change through either is seen by both.
            .Send = Me.Send
            .LimitOn = Me.LimitOn
            .Limit = Me.Limit
        End With

        Return objInstance
    End Function

    ''' <summary>
    ''' Each item goes through CDefineItem.Equals, Send first, and the first difference returns
    ''' False; a Nothing argument throws at the first access.
    ''' </summary>
    Public Function Equals(ByVal objInfo As CTrackColorSend) As Boolean
        With objInfo
            If Not Me.Send.Equals(.Send) Then
                Return False
            End If
            If Not Me.LimitOn.Equals(.LimitOn) Then
                Return False
            End If
            If Not Me.Limit.Equals(.Limit) Then
                Return False
            End If
        End With
        Return True
    End Function
End Class
End Namespace
