' Holds a lock job ID and a lock password as CDefineItem values. CJobInfo uses this class as its
' LockJobInfo member and calls its Copy and Equals from its own.
Namespace Define.Objects.Address.Parameter.ProgramKey
Public Class CLockJobInfo

    'LockJobID
    Private myLockJobID As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:LockJobID
    Public Property LockJobID() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myLockJobID)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myLockJobID = Value
        End Set
    End Property

    'LockPassword
    Private myLockPassword As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:LockPassword
    Public Property LockPassword() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myLockPassword)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myLockPassword = Value
        End Set
    End Property

    '''Copy
    Public Function Copy() As CLockJobInfo
        Dim obj As CLockJobInfo = New CLockJobInfo
        With obj
            ' Assigns both items directly; no Copy call is made on either CDefineItem.
            .LockJobID = Me.LockJobID
            .LockPassword = Me.LockPassword
        End With
        Return (obj)
    End Function

    '''Equals
    Public Overloads Function Equals(ByVal objInfo As CLockJobInfo) As Boolean
        With objInfo
            ' The ID is compared first and then the password, and the first mismatch returns
            ' False. Passing Nothing throws on this line.
            If Not Me.LockJobID.Equals(.LockJobID) Then Return (False)
            If Not Me.LockPassword.Equals(.LockPassword) Then Return (False)
        End With
        ' True only when both items compared equal.
        Return (True)
    End Function

End Class
End Namespace
