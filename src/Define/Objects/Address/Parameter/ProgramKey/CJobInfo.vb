' Describes a job. Its type, name, box ID, password and proof-print settings are CDefineItem
' values, and nested objects hold the box attributes, the box job ID list, the tracking details
' and the lock details. Copy uses two approaches: CDefineItem members are assigned directly, while
' the four nested objects are duplicated through their own Copy methods. Equals compares the nine
' members in declaration order and stops at the first mismatch. CJobTrackInfo and CLockJobInfo
' follow the same Copy and Equals pattern, so calls here cascade down into them.
Namespace Define.Objects.Address.Parameter.ProgramKey
Public Class CJobInfo

    'JobType
    Private myJobType As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:JobType
    Public Property JobType() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myJobType)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myJobType = Value
        End Set
    End Property

    'JobName
    Private myJobName As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:JobName
    Public Property JobName() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myJobName)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myJobName = Value
        End Set
    End Property

    'BoxID
    Private myBoxID As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:BoxID
    Public Property BoxID() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myBoxID)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myBoxID = Value
        End Set
    End Property

    'BoxAttribute
    Private myBoxAttribute As CBoxAttribute = New CBoxAttribute
    '''Property:BoxAttribute
    Public Property BoxAttribute() As CBoxAttribute
        Get
            ' BoxAttribute is a nested object, not a CDefineItem, and is handled through its own
            ' Copy and Equals.
            Return (Me.myBoxAttribute)
        End Get
        Set(ByVal Value As CBoxAttribute)
            Me.myBoxAttribute = Value
        End Set
    End Property

    'Password
    Private myPassword As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:Password
    Public Property Password() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myPassword)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myPassword = Value
        End Set
    End Property

    'BoxJobIDList
    Private myBoxJobIDList As CBoxJobIDList = New CBoxJobIDList
    '''Property:BoxJobIDList
    Public Property BoxJobIDList() As CBoxJobIDList
        Get
            Return (Me.myBoxJobIDList)
        End Get
        Set(ByVal Value As CBoxJobIDList)
            ' Setting the list to Nothing makes Copy throw at BoxJobIDList.Copy and Equals throw
            ' at its comparison.
            Me.myBoxJobIDList = Value
        End Set
    End Property

    'ProofPrint
    Private myProofPrint As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:ProofPrint
    Public Property ProofPrint() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myProofPrint)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myProofPrint = Value
        End Set
    End Property

    'TrackInfo
    Private myTrackInfo As CJobTrackInfo = New CJobTrackInfo
    '''Property:TrackInfo
    Public Property TrackInfo() As CJobTrackInfo
        Get
            Return (Me.myTrackInfo)
        End Get
        Set(ByVal Value As CJobTrackInfo)
            Me.myTrackInfo = Value
        End Set
    End Property

    'LockJobInfo
    Private myLockJobInfo As CLockJobInfo = New CLockJobInfo
    '''Property:LockJobInfo
    Public Property LockJobInfo() As CLockJobInfo
        Get
            Return (Me.myLockJobInfo)
        End Get
        Set(ByVal Value As CLockJobInfo)
            Me.myLockJobInfo = Value
        End Set
    End Property

    '''Copy
    Public Function Copy() As CJobInfo
        ' Every default member of the new instance is replaced below.
        Dim obj As CJobInfo = New CJobInfo
        With obj
            ' The CDefineItem members are assigned directly, without a Copy call.
            .JobType = Me.JobType
            .JobName = Me.JobName
            .BoxID = Me.BoxID
            ' Nested objects go through their own Copy, interleaved with the direct assignments in
            ' declaration order; each assignment stands alone, so the order does not change the
            ' result.
            .BoxAttribute = Me.BoxAttribute.Copy
            .Password = Me.Password
            .BoxJobIDList = Me.BoxJobIDList.Copy
            .ProofPrint = Me.ProofPrint
            ' CJobTrackInfo.Copy and CLockJobInfo.Copy in turn assign their two CDefineItem
            ' members directly.
            .TrackInfo = Me.TrackInfo.Copy
            .LockJobInfo = Me.LockJobInfo.Copy
        End With
        Return (obj)
    End Function

    '''Equals
    Public Overloads Function Equals(ByVal objInfo As CJobInfo) As Boolean
        ' Passing Nothing throws on the first member access here.
        With objInfo
            If Not Me.JobType.Equals(.JobType) Then Return (False)
            If Not Me.JobName.Equals(.JobName) Then Return (False)
            If Not Me.BoxID.Equals(.BoxID) Then Return (False)
            ' Compared through CBoxAttribute.Equals, so that method's rules decide this step.
            If Not Me.BoxAttribute.Equals(.BoxAttribute) Then Return (False)
            If Not Me.Password.Equals(.Password) Then Return (False)
            If Not Me.BoxJobIDList.Equals(.BoxJobIDList) Then Return (False)
            If Not Me.ProofPrint.Equals(.ProofPrint) Then Return (False)
            ' Descends into CJobTrackInfo.Equals, which checks the name and then the password. For
            ' example, two jobs equal in the first seven members but with different track
            ' passwords pass seven checks, and then this line returns False.
            If Not Me.TrackInfo.Equals(.TrackInfo) Then Return (False)
            If Not Me.LockJobInfo.Equals(.LockJobInfo) Then Return (False)
        End With
        ' Reached only when all nine members compared equal.
        Return (True)
    End Function

End Class
End Namespace
