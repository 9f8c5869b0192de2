' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject): the device's permanent
' settings (scan, power, weekly timer, working days, fax, admin, security).
Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting
    <Serializable()> Public Class CDevicePermanentSetting
        Public Property Scan As New Permanent.CScan
        Public Property Power As New Permanent.CPower
        Public Property WeeklyTimer As New Permanent.CWeeklyTimer
        Public Property WorkingDaySetting As New Permanent.CWorkingDaySetting
        Public Property Fax As New Permanent.CPermanentFax
        Public Property Admin As New Permanent.CAdmin
        Public Property Security As New Permanent.CSecurity
    End Class
End Namespace

Namespace DRADEVIO.Stubs
    ' Stand-in helper (not part of the real host): the data model keeps flags as "True"/"False" text.
    Friend Module StubFlag
        Friend Function IsTrue(ByVal value As String) As Boolean
            Return String.Equals(value, Boolean.TrueString, StringComparison.OrdinalIgnoreCase)
        End Function
    End Module
End Namespace
