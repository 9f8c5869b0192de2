' Pairs an Enable item with a KeepTime item, both created by the constructor and exposed through
' get/set properties. Copy gives a new CResend the same two items, and Equals checks Enable and
' then KeepTime, returning False on the first difference.
Namespace Define.Objects.DevicePermanentSetting.Parameter.Fax
Public Class CResend

#Region " Field "

    Private myEnable As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myKeepTime As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem

#End Region

#Region " Constructor "

    Public Sub New()
        myEnable = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myKeepTime = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    End Sub

#End Region

#Region " Property "

    Public Property Enable() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myEnable
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myEnable = value
        End Set
    End Property
    Public Property KeepTime() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myKeepTime
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myKeepTime = value
        End Set
    End Property

#End Region

#Region " Method "

    ''' <summary>
    ''' Unlike CRemoteOn.Copy, the items are assigned as they are, not through their own Copy. If
    ''' CDefineItem is a reference type, the original and the copy share them, and a change made
    ''' through one shows in the other.
    ''' </summary>
    Public Function Copy() As CResend
        Dim obj As New CResend
        With obj
            .Enable = Enable
            .KeepTime = KeepTime
        End With
        Return obj
    End Function


    ''' <summary>
    ''' A Nothing argument throws when .Enable is read. Because the method only overloads Equals,
    ''' comparisons made through an Object reference do not reach it.
    ''' </summary>
    Public Overloads Function Equals(ByVal objInfo As CResend) As Boolean
        With objInfo
            If Enable.Equals(.Enable) = False Then
                Return False
            End If
            If KeepTime.Equals(.KeepTime) = False Then
                Return False
            End If
        End With
        Return True
    End Function

#End Region

End Class
End Namespace
