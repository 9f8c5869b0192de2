' Groups the Send, LimitOn and Limit definition items, and offers Copy and a field-by-field Equals
' over them. All three fields start as new CDefineItem objects, so the getters return Nothing only
' after a caller assigns it.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth.Parameter.TrackSetting
Public Class CTrackBwSend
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

    Public Function Copy() As CTrackBwSend
        Dim objInstance As New CTrackBwSend
        With objInstance
            ' The copy shares these three CDefineItem instances with the original, so editing a
            ' property on one item changes it for both.
            .Send = Me.Send
            .LimitOn = Me.LimitOn
            .Limit = Me.Limit
        End With

        Return objInstance
    End Function

    ''' <summary>
    ''' Checks Send, LimitOn and Limit in that order through CDefineItem.Equals and stops at the
    ''' first mismatch; a Nothing argument throws.
    ''' </summary>
    Public Function Equals(ByVal objInfo As CTrackBwSend) As Boolean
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
