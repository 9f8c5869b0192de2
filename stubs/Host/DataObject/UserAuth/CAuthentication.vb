' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device): a device's user
' authentication and account track data (settings, users, tracks, capacity).
Namespace DRADEVIO.bt.psa.v2.DataObject.Device

    <Serializable()>
    Public Class CAuthentication
        Public Property AuthSetting As UserAuth.CAuthSetting = New UserAuth.CAuthSetting
        Public Property UserCollection As UserAuth.CUserInfoCollection = New UserAuth.CUserInfoCollection
        Public Property TrackCollection As UserAuth.CTrackInfoCollection = New UserAuth.CTrackInfoCollection
        Public Property AuthCapability As UserAuth.CAuthCapability = New UserAuth.CAuthCapability

        Public Function Copy() As CAuthentication
            Return DRADEVIO.Stubs.DeepCopy(Me)
        End Function

        ' How many of the device's entries users may have: all of them without tracks, the assigned part with both.
        Public Function GetUserMaxEntryCount() As Integer
            With AuthSetting
                If .AuthMode.AuthType = "None" Then Return 0
                If .TrackMode.TrackType = "None" Then Return CInt(AuthCapability.MaxEntry)
                Return CInt(.AuthMode.AssignedAuthUser)
            End With
        End Function

        ' How many of the device's entries tracks may have: the rest of the entries.
        Public Function GetTrackMaxEntryCount() As Integer
            With AuthSetting
                If .TrackMode.TrackType = "None" Then Return 0
                If .AuthMode.AuthType = "None" Then Return CInt(AuthCapability.MaxEntry)
                Return CInt(AuthCapability.MaxEntry) - CInt(.AuthMode.AssignedAuthUser)
            End With
        End Function

        ' Keeps the number of entries assigned to users within [min, max].
        Public Sub UpdateAssignedAuthUserCount(ByVal min As Integer, ByVal max As Integer)
            Dim n As Integer = 0
            Integer.TryParse(AuthSetting.AuthMode.AssignedAuthUser, n)
            AuthSetting.AuthMode.AssignedAuthUser = Math.Min(Math.Max(n, min), max).ToString()
        End Sub
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth

    ' How many users and tracks (together) the device can hold.
    <Serializable()>
    Public Class CAuthCapability
        Public Property MaxEntry As String = "1000"
    End Class
End Namespace
