' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth): the
' users and account tracks registered on a device, each with its edit state, settings and counters.
Imports DRADEVIO.Stubs

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth

    ' What users and tracks share: the edit state and the pending counter clear.
    <Serializable()>
    Public MustInherit Class CEntry
        Public Property EditFlag As Common.CEnumDefine.EEditFlag

        ' Whether the entry's counters are to be cleared when it is written.
        Public Property ExecuteCounterClear As String = "false"

        Public Property IsExecuteCounterClear As Boolean
            Get
                Return IsOn(ExecuteCounterClear)
            End Get
            Set(ByVal value As Boolean)
                ExecuteCounterClear = OnText(value)
            End Set
        End Property

        Public ReadOnly Property IsDeleted As Boolean
            Get
                Return EditFlag = Common.CEnumDefine.EEditFlag.Delete OrElse EditFlag = Common.CEnumDefine.EEditFlag.Deleted OrElse EditFlag = Common.CEnumDefine.EEditFlag.Removed
            End Get
        End Property

        Public ReadOnly Property IsError As Boolean
            Get
                Return IsErrorFlag(EditFlag)
            End Get
        End Property

        ' Present in the list (not deleted), valid or not.
        Public ReadOnly Property IsExist As Boolean
            Get
                Return Not IsDeleted
            End Get
        End Property

        ' A valid registered entry.
        Public ReadOnly Property IsEntry As Boolean
            Get
                Return Not IsDeleted AndAlso Not IsError
            End Get
        End Property
    End Class

    <Serializable()>
    Public Class CUserInfo
        Inherits CEntry
        Public Property AuthUserSetting As Parameter.CAuthUserSetting = New Parameter.CAuthUserSetting
        Public Property AuthCounter As Parameter.CAuthCounter = New Parameter.CAuthCounter

        ' Back to a new user's values.
        Public Sub SetDefault()
            EditFlag = Common.CEnumDefine.EEditFlag.None
            IsExecuteCounterClear = False
            AuthUserSetting = New Parameter.CAuthUserSetting
            AuthCounter = New Parameter.CAuthCounter
        End Sub

        Public Function Copy() As CUserInfo
            Return DeepCopy(Me)
        End Function

        ' Same settings and counters (the edit state is not compared).
        Public Overloads Function Equals(ByVal other As CUserInfo) As Boolean
            If other Is Nothing Then Return False
            Dim mine As CUserInfo = Copy()
            mine.EditFlag = other.EditFlag
            Return SameData(mine, other)
        End Function
    End Class

    <Serializable()>
    Public Class CTrackInfo
        Inherits CEntry
        Public Property TrackSetting As Parameter.CTrackSetting = New Parameter.CTrackSetting
        Public Property TrackCounter As Parameter.CTrackCounter = New Parameter.CTrackCounter

        ' Back to a new track's values.
        Public Sub SetDefault()
            EditFlag = Common.CEnumDefine.EEditFlag.None
            IsExecuteCounterClear = False
            TrackSetting = New Parameter.CTrackSetting
            TrackCounter = New Parameter.CTrackCounter
        End Sub

        Public Function Copy() As CTrackInfo
            Return DeepCopy(Me)
        End Function

        ' Same settings and counters (the edit state is not compared).
        Public Overloads Function Equals(ByVal other As CTrackInfo) As Boolean
            If other Is Nothing Then Return False
            Dim mine As CTrackInfo = Copy()
            mine.EditFlag = other.EditFlag
            Return SameData(mine, other)
        End Function
    End Class

    ' A list of users or tracks; entries marked deleted stay in it until written.
    <Serializable()>
    Public Class CEntryCollection(Of T As CEntry)
        Inherits List(Of T)

        ' Entries that are not marked deleted.
        Public Function GetEntryCount() As Integer
            Dim n As Integer = 0
            For Each item As CEntry In Me
                If item IsNot Nothing AndAlso item.IsExist Then n += 1
            Next
            Return n
        End Function

        ' Some entry was added, changed or deleted.
        Public Function IsEdited() As Boolean
            For Each item As CEntry In Me
                If item IsNot Nothing AndAlso IsEditedFlag(item.EditFlag) Then Return True
            Next
            Return False
        End Function

        ' Some entry failed its check.
        Public Function IsError() As Boolean
            For Each item As CEntry In Me
                If item IsNot Nothing AndAlso item.IsError Then Return True
            Next
            Return False
        End Function
    End Class

    <Serializable()>
    Public Class CUserInfoCollection
        Inherits CEntryCollection(Of CUserInfo)

        Public Function Copy() As CUserInfoCollection
            Return DeepCopy(Me)
        End Function
    End Class

    <Serializable()>
    Public Class CTrackInfoCollection
        Inherits CEntryCollection(Of CTrackInfo)

        Public Function Copy() As CTrackInfoCollection
            Return DeepCopy(Me)
        End Function
    End Class
End Namespace
