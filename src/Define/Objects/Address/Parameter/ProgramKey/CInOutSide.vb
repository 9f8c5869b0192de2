' Pairs an enable item with a side item, both CDefineItem values created empty at construction.
' Copy assigns both to a new instance, and Equals requires both to match.
Namespace Define.Objects.Address.Parameter.ProgramKey
Public Class CInOutSide

    'Enable
    Private myEnable As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:Enable
    Public Property Enable() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myEnable)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myEnable = Value
        End Set
    End Property

    'Side
    Private mySide As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:Side
    Public Property Side() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.mySide)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.mySide = Value
        End Set
    End Property

    '''Copy
    Public Function Copy() As CInOutSide
        Dim obj As CInOutSide = New CInOutSide
        With obj
            ' Both items are assigned directly, with no Copy call on either one.
            .Enable = Me.Enable
            .Side = Me.Side
        End With
        Return (obj)
    End Function

    '''Equals
    Public Overloads Function Equals(ByVal objInfo As CInOutSide) As Boolean
        With objInfo
            ' Enable is checked first, so when it differs, Side is never compared. Passing Nothing
            ' throws on this line.
            If Not Me.Enable.Equals(.Enable) Then Return (False)
            If Not Me.Side.Equals(.Side) Then Return (False)
        End With
        Return (True)
    End Function

End Class
End Namespace
