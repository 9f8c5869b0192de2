' Holds two CDefineItem values, Enable and No, each created fresh by the constructor and exposed
' through plain get/set properties. Copy builds a new CRemoteOn and fills both properties from
' Copy calls on the current items. Equals compares the two items pairwise, Enable first, and stops
' at the first mismatch.
Namespace Define.Objects.DevicePermanentSetting.Parameter.Fax
Public Class CRemoteOn

#Region " Field "

    Private myEnable As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Private myNo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem

#End Region

#Region " Constructor "

    ''' <summary>
    ''' Giving each field its own new item lets Copy and Equals call members on both properties
    ''' without a Nothing check, as long as no setter has stored Nothing.
    ''' </summary>
    Public Sub New()
        myEnable = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        myNo = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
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
    Public Property No() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return myNo
        End Get
        Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myNo = value
        End Set
    End Property

#End Region

#Region " Method "

    ''' <summary>
    ''' Both items are copied into the new object through their own Copy call.
    ''' </summary>
    Public Function Copy() As CRemoteOn
        Dim obj As New CRemoteOn
        With obj
            .Enable = Enable.Copy()
            .No = No.Copy()
        End With
        Return obj
    End Function


    ''' <summary>
    ''' This overloads Equals rather than overriding it, so a call made through an Object reference
    ''' runs Object.Equals instead. A Nothing argument throws when the With block reads .Enable.
    ''' </summary>
    Public Overloads Function Equals(ByVal objInfo As CRemoteOn) As Boolean
        With objInfo
            If Enable.Equals(.Enable) = False Then
                Return False
            End If
            If No.Equals(.No) = False Then
                Return False
            End If
        End With
        Return True
    End Function

#End Region

End Class
End Namespace
