' Groups three definition items, LimitOn, Print and Limit, with a Copy and an Equals that walk
' them in the same order. Every field starts as a new CDefineItem, so none is Nothing unless a
' caller sets it so.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth.Parameter.TrackSetting
Public Class CColorPrint
    Private myLimitOn As New CDefineItem
    Private myPrint As New CDefineItem
    Private myLimit As New CDefineItem

    Public Property LimitOn() As CDefineItem
        Set(ByVal aryValue As CDefineItem)
            myLimitOn = aryValue
        End Set
        Get
            Return myLimitOn
        End Get
    End Property

    Public Property Print() As CDefineItem
        Set(ByVal aryValue As CDefineItem)
            myPrint = aryValue
        End Set
        Get
            Return myPrint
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

    Public Function Copy() As CColorPrint
        Dim objInstance As New CColorPrint
        With objInstance
            ' Only references are copied: the new instance and this one share all three
            ' CDefineItem objects, and a change to one item is seen by both.
            .LimitOn = Me.LimitOn
            .Print = Me.Print
            .Limit = Me.Limit
        End With

        Return objInstance
    End Function

    ''' <summary>
    ''' Each item is checked through CDefineItem.Equals, LimitOn first; the first difference returns
    ''' False, and a Nothing argument throws.
    ''' </summary>
    Public Function Equals(ByVal objInfo As CColorPrint) As Boolean
        With objInfo
            If Not Me.LimitOn.Equals(.LimitOn) Then
                Return False
            End If
            If Not Me.Print.Equals(.Print) Then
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
