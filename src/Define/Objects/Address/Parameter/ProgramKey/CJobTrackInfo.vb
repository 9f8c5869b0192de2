' Holds a tracking name and a tracking password as two CDefineItem values. CJobInfo uses this
' class as its TrackInfo member and calls its Copy and Equals from its own Copy and Equals.
Namespace Define.Objects.Address.Parameter.ProgramKey
Public Class CJobTrackInfo

    'TrackName
    Private myTrackName As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:TrackName
    Public Property TrackName() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myTrackName)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myTrackName = Value
        End Set
    End Property

    'TrackPassword
    Private myTrackPassword As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:TrackPassword
    Public Property TrackPassword() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myTrackPassword)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myTrackPassword = Value
        End Set
    End Property

    '''Copy
    Public Function Copy() As CJobTrackInfo
        Dim obj As CJobTrackInfo = New CJobTrackInfo
        With obj
            ' Both items are assigned directly, with no Copy call on CDefineItem.
            .TrackName = Me.TrackName
            .TrackPassword = Me.TrackPassword
        End With
        Return (obj)
    End Function

    '''Equals
    Public Overloads Function Equals(ByVal objInfo As CJobTrackInfo) As Boolean
        With objInfo
            ' The name is compared before the password, so a name mismatch returns False without
            ' checking the password. Passing Nothing throws on this line.
            If Not Me.TrackName.Equals(.TrackName) Then Return (False)
            If Not Me.TrackPassword.Equals(.TrackPassword) Then Return (False)
        End With
        Return (True)
    End Function

End Class
End Namespace
