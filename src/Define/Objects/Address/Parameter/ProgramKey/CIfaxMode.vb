' Wraps one CDefineItem holding the To information. Copy assigns that item to a new instance, and
' Equals compares it through CDefineItem.Equals.
Namespace Define.Objects.Address.Parameter.ProgramKey
Public Class CIfaxMode

    'To Info
    Private myToInfo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:ToInfo
    Public Property ToInfo() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myToInfo)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myToInfo = Value
        End Set
    End Property

    '''Copy
    Public Function Copy() As CIfaxMode
        Dim obj As CIfaxMode = New CIfaxMode
        With obj
            ' The item is assigned as is, not passed through a Copy call.
            .ToInfo = Me.ToInfo
        End With
        Return (obj)
    End Function

    '''Equals
    Public Overloads Function Equals(ByVal objInfo As CIfaxMode) As Boolean
        With objInfo
            ' Passing Nothing throws here. Otherwise the result is exactly that of ToInfo.Equals.
            If Not Me.ToInfo.Equals(.ToInfo) Then Return (False)
        End With
        Return (True)
    End Function

End Class
End Namespace
