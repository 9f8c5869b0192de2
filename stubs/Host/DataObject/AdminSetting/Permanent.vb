' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject): the permanent settings
' (scan, power, weekly timer, working days, fax, admin, security, date and time). Values are text, as
' the device gives them; flags are "True"/"False" with an Is... Boolean view.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent
    <Serializable()> Public Class CScan
        Public Property ContentSettingList As New CContentSettingCollection
        Public Property SubjectSettingList As New CSubjectSettingCollection
        Public Property PrefixSettingList As New CPrefixSettingCollection
        Public Property SuffixSettingList As New CSuffixSettingCollection
        Public Property ScanFunction As New CScanFunction
        Public Property ScanDefault As New CScanDefault
        Public Property CompressMono As String = ""
        Public Property CompressJpeg As String = ""

        Public Function Copy() As CScan
            Return DRADEVIO.Stubs.DeepCopy(Me)
        End Function
    End Class

    <Serializable()> Public Class CPower
        Public Property SavePowerKey As String = ""
        Public Property LowPower As New CLowPower
        Public Property SleepMode As New CSleepMode
    End Class

    <Serializable()> Public Class CWeeklyTimer
        Public Property Enable As String = Boolean.FalseString
        Public Property IsEnable As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Enable)
            End Get
            Set(ByVal value As Boolean)
                Enable = value.ToString()
            End Set
        End Property
        Public Property WeeklyTimerSettingList As New CWeeklyTimerSettingCollection
        Public Property LunchTime As New CLunchTime
        Public Property OverTime As New COverTime

        Public Function Copy() As CWeeklyTimer
            Return DRADEVIO.Stubs.DeepCopy(Me)
        End Function
    End Class

    <Serializable()> Public Class CWorkingDaySetting
        Public Property Year As String = ""
        Public Property Month As String = ""
        Public Property WorkingDaySettingList As New CWorkingDaySettingCollection
    End Class

    <Serializable()> Public Class CAdmin
        Public Property Name As String = ""
        Public Property InternalTelephone As String = ""
        Public Property Address As String = ""
    End Class

    <Serializable()> Public Class CSecurity
        ''' <summary>"None" (normal) or "High" (strict).</summary>
        Public Property SecurityLevel As String = "None"
        ''' <summary>"None", "Level1" or "Level12".</summary>
        Public Property AdminSettingLevel As String = "None"
        Public Property IsPasswordAgreement As Boolean

        Public ReadOnly Property IsSerurityLevelHigh As Boolean
            Get
                Return SecurityLevel = "High"
            End Get
        End Property
    End Class

    <Serializable()> Public Class CDateTimeSetting
        Public Property ComDateTime As New Common.CCommonTime
        Public Property SummerTime As New CSummerTime
    End Class
End Namespace
