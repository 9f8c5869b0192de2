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

