' Holds the Limit and LimitOn definition items, with Copy and an Equals that compares them through
' CDefineItem.Equals.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth.Parameter.TrackSetting
Public Class CTotalPrint
    Private myLimit As New CDefineItem
    Private myLimitOn As New CDefineItem

    Public Property Limit() As CDefineItem
        Set(ByVal aryValue As CDefineItem)
            myLimit = aryValue
        End Set
        Get
            Return myLimit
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

    Public Function Copy() As CTotalPrint
        Dim objInstance As New CTotalPrint
        With objInstance
            ' Both items are shared, not duplicated: the copy and the original reference the same
            ' two CDefineItem objects.
            .Limit = Me.Limit
            .LimitOn = Me.LimitOn
        End With

        Return objInstance
    End Function

    ''' <summary>
    ''' Limit is checked before LimitOn; either mismatch returns False at once, and a Nothing
    ''' argument throws at the first access.
    ''' </summary>
    Public Function Equals(ByVal objInfo As CTotalPrint) As Boolean
        With objInfo
            If Not Me.Limit.Equals(.Limit) Then
                Return False
            End If
            If Not Me.LimitOn.Equals(.LimitOn) Then
                Return False
            End If
        End With
        Return True
    End Function
End Class
End Namespace
