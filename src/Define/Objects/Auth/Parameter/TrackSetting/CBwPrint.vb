' Groups three definition items, LimitOn, Print and Limit, and offers Copy and a field-by-field
' Equals over them. Each field starts as a new CDefineItem, so a getter returns Nothing only after
' a caller assigns Nothing to it.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth.Parameter.TrackSetting
Public Class CBwPrint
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

    Public Function Copy() As CBwPrint
        Dim objInstance As New CBwPrint
        With objInstance
            ' The copy points at these same CDefineItem objects, so changing a property on one of
            ' them shows through both instances.
            .LimitOn = Me.LimitOn
            .Print = Me.Print
            .Limit = Me.Limit
        End With

        Return objInstance
    End Function

    ''' <summary>
    ''' Compares the three items in declaration order through CDefineItem.Equals and returns False
    ''' at the first mismatch; a Nothing argument throws.
    ''' </summary>
    Public Function Equals(ByVal objInfo As CBwPrint) As Boolean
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
