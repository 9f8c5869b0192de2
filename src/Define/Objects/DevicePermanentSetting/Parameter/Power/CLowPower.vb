' Wraps a single CDefineItem, Value, created by the constructor and exposed through a get/set
' property. Copy hands the new object the same item, and Equals defers to that item's Equals.
Namespace Define.Objects.DevicePermanentSetting.Parameter.Power
Public Class CLowPower

#Region " Field "

    Private myValue As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem

#End Region

#Region " Constructor "

    Public Sub New()
        myValue = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    End Sub

#End Region

#Region " Property "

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
    ''' The item made by the new object's constructor is replaced by the current Value instance
    ''' itself, not by a copy of it.
    ''' </summary>
    Public Function Copy() As CLowPower
        Dim obj As New CLowPower
        With obj
            .Value = Value
        End With
        Return obj
    End Function


    ''' <summary>
    ''' The result is exactly Value.Equals on the two items. A Nothing argument throws when .Value
    ''' is read.
    ''' </summary>
    Public Overloads Function Equals(ByVal objInfo As CLowPower) As Boolean
        With objInfo
            If Value.Equals(.Value) = False Then
                Return False
            End If
        End With
        Return True
    End Function

#End Region

End Class
End Namespace
