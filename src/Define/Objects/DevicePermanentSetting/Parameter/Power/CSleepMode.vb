' Holds an Enable item and a Value item, both created by the constructor and exposed through
' get/set properties. Copy gives a new CSleepMode the same two instances, and Equals compares
' Enable first, then Value, stopping at the first mismatch.
Namespace Define.Objects.DevicePermanentSetting.Parameter.Power
Public Class CSleepMode

#Region " Field "

    Private myEnable As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myValue As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem

#End Region

#Region " Constructor "

    ''' <summary>
    ''' These fresh items let Copy and Equals call members on both properties without a Nothing
    ''' check.
    ''' </summary>
    Public Sub New()
        myEnable = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myValue = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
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
    Public Property Value() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myValue
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myValue = value
        End Set
    End Property

#End Region

#Region " Method "

    ''' <summary>
    ''' Unlike CRemoteOn.Copy, both items are assigned directly instead of through their own Copy.
    ''' If CDefineItem is a reference type, the two CSleepMode objects share them.
    ''' </summary>
    Public Function Copy() As CSleepMode
        Dim obj As New CSleepMode
        With obj
            .Enable = Enable
            .Value = Value
        End With
        Return obj
    End Function


    ''' <summary>
    ''' This only overloads Equals. A Nothing argument throws when the With block reads .Enable.
    ''' </summary>
    Public Overloads Function Equals(ByVal objInfo As CSleepMode) As Boolean
        With objInfo
            If Enable.Equals(.Enable) = False Then
                Return False
            End If
            If Value.Equals(.Value) = False Then
                Return False
            End If
        End With
        Return True
    End Function

#End Region

End Class
End Namespace
