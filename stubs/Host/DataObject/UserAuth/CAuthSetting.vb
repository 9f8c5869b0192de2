' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth): the
' device's authentication settings (authentication mode, account track mode, public user).
Namespace DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth

    <Serializable()>
    Public Class CAuthSetting

        ' Simplified mode, derived from AuthMode.AuthType and TrackMode.TrackType.
        Public Enum EAuthModeSimple
            None
            TrackAccount
            TrackPasswordOnly
            UserAuth
            UserAuthAndTrack
            NoSetting
            AuthModeSimple_None = None
            AuthModeSimple_TrackAccount = TrackAccount
            AuthModeSimple_TrackPasswordOnly = TrackPasswordOnly
            AuthModeSimple_UserAuth = UserAuth
            AuthModeSimple_UserAuthAndTrack = UserAuthAndTrack
            AuthModeSimple_Max = NoSetting
            MFP
            LocalDevice
            LocalDAP
            NetworkDAP
            CardAuth
            ' User authentication with account tracks: UserAuthAndTrack, Both.
            Both = UserAuthAndTrack
        End Enum

        Public Property EditFlag As Common.CEnumDefine.EEditFlag
        Public Property CommonMode As Parameter.CCommonMode = New Parameter.CCommonMode
        Public Property AuthMode As Parameter.CAuthMode = New Parameter.CAuthMode
        Public Property TrackMode As Parameter.CTrackMode = New Parameter.CTrackMode
        Public Property PublicUserSetting As Parameter.CAuthUserSetting = New Parameter.CAuthUserSetting

        Public ReadOnly Property SimpleAuthenticateMode As EAuthModeSimple
            Get
                Dim auth As String = AuthMode.AuthType, track As String = TrackMode.TrackType
                If auth = "None" Then
                    Select Case track
                        Case "None" : Return EAuthModeSimple.None
                        Case "AccountPassword" : Return EAuthModeSimple.TrackAccount
                        Case "Password" : Return EAuthModeSimple.TrackPasswordOnly
                    End Select
                ElseIf auth = "Device" OrElse auth = "Server" Then
                    If track = "None" Then Return EAuthModeSimple.UserAuth
                    If track = "OnWithUserAuthentication" OrElse track = "AccountPassword" OrElse track = "Password" Then Return EAuthModeSimple.UserAuthAndTrack
                End If
                Return EAuthModeSimple.NoSetting
            End Get
        End Property

        Public ReadOnly Property IsTrackWithAuthentication As Boolean
            Get
                Return TrackMode.IsWithUserAuthentication
            End Get
        End Property

        Public ReadOnly Property IsEdited As Boolean
            Get
                Return DRADEVIO.Stubs.IsEditedFlag(EditFlag)
            End Get
        End Property

        Public ReadOnly Property IsError As Boolean
            Get
                Return DRADEVIO.Stubs.IsErrorFlag(EditFlag)
            End Get
        End Property

        ' Same authentication type and track type.
        Public Function IsSameAuthMode(ByVal other As CAuthSetting) As Boolean
            Return AuthMode.AuthType = other.AuthMode.AuthType AndAlso TrackMode.TrackType = other.TrackMode.TrackType
        End Function

        Public Function Copy() As CAuthSetting
            Return DRADEVIO.Stubs.DeepCopy(Me)
        End Function

        ' Same settings (the edit state is not compared).
        Public Overloads Function Equals(ByVal other As CAuthSetting) As Boolean
            If other Is Nothing Then Return False
            Dim mine As CAuthSetting = Copy()
            mine.EditFlag = other.EditFlag
            Return DRADEVIO.Stubs.SameData(mine, other)
        End Function
    End Class
End Namespace
