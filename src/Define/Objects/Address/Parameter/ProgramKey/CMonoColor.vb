' Holds a mode item and a color item, both CDefineItem values created empty at construction. Copy
' carries both over to a new instance, and Equals requires both to match.
Namespace Define.Objects.Address.Parameter.ProgramKey
Public Class CMonoColor

    'Mode
    Private myMode As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:Mode
    Public Property Mode() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myMode)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            ' The setter accepts Nothing, and a Nothing Mode then makes Equals throw at its first
            ' check.
            Me.myMode = Value
        End Set
    End Property

    'Color
    Private myColor As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:Color
    Public Property Color() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myColor)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myColor = Value
        End Set
    End Property

    '''Copy
    Public Function Copy() As CMonoColor
        Dim obj As CMonoColor = New CMonoColor
        With obj
            ' Mode and Color are assigned directly, not duplicated through a Copy call.
            .Mode = Me.Mode
            .Color = Me.Color
        End With
        Return (obj)
    End Function

    '''Equals
    Public Overloads Function Equals(ByVal objInfo As CMonoColor) As Boolean
        With objInfo
            ' Mode is checked first, so a differing Mode returns False without comparing Color.
            If Not Me.Mode.Equals(.Mode) Then Return (False)
            If Not Me.Color.Equals(.Color) Then Return (False)
        End With
        Return (True)
    End Function

End Class
End Namespace
