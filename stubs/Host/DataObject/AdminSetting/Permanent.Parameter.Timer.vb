' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject): the power settings'
' parts: low power and sleep mode, the weekly timer (one on/off time per weekday, lunch break, overtime
' password), the working-day calendar and the summer time setting.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter
    <Serializable()> Public Class CLowPower
        Public Property Value As String = ""
        ''' <summary>The value as shown (minutes).</summary>
        Public Function DispValue() As String
            Return Value
        End Function
    End Class

    <Serializable()> Public Class CSleepMode
        Public Property Enable As String = Boolean.FalseString
        Public Property IsEnable As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Enable)
            End Get
            Set(ByVal value As Boolean)
                Enable = value.ToString()
            End Set
        End Property
        Public Property Value As String = ""
        ''' <summary>The value as shown (minutes).</summary>
        Public Function DispValue() As String
            Return Value
        End Function
    End Class

    ''' <summary>One weekday's timer: Week is "Sun" .. "Sat".</summary>
    <Serializable()> Public Class CWeeklyTimerSetting
        Public Property Enable As String = Boolean.FalseString
        Public Property IsEnable As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Enable)
            End Get
            Set(ByVal value As Boolean)
                Enable = value.ToString()
            End Set
        End Property
        Public Property Week As String = ""
        Public Property OnTime As New CCommonTimeAccessValue
        Public Property OffTime As New CCommonTimeAccessValue

        Public Function Copy() As CWeeklyTimerSetting
            Return DRADEVIO.Stubs.DeepCopy(Me)
        End Function
    End Class

    <Serializable()> Public Class CWeeklyTimerSettingCollection
        Inherits List(Of CWeeklyTimerSetting)

        ''' <summary>The first entry for the weekday ("Mon" ...), or Nothing.</summary>
        Public Function GetItemByWeek(ByVal week As String) As CWeeklyTimerSetting
            Return Me.FirstOrDefault(Function(s) s.Week = week)
        End Function
    End Class

    <Serializable()> Public Class CLunchTime
        Public Property Enable As String = Boolean.FalseString
        Public Property IsEnable As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Enable)
            End Get
            Set(ByVal value As Boolean)
                Enable = value.ToString()
            End Set
        End Property
        Public Property OnTime As New CCommonTimeAccessValue
        Public Property OffTime As New CCommonTimeAccessValue

        Public Function Copy() As CLunchTime
            Return DRADEVIO.Stubs.DeepCopy(Me)
        End Function
    End Class

    <Serializable()> Public Class COverTime
        Public Property Enable As String = Boolean.FalseString
        Public Property IsEnable As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Enable)
            End Get
            Set(ByVal value As Boolean)
                Enable = value.ToString()
            End Set
        End Property
        Public Property IsPasswordEnable As Boolean
        Public Property Password As String = ""

        Public Function Copy() As COverTime
            Return DRADEVIO.Stubs.DeepCopy(Me)
        End Function
    End Class

    ''' <summary>One calendar day and whether the device runs on it.</summary>
    <Serializable()> Public Class CWorkingDay
        Public Property Year As String = ""
        Public Property Month As String = ""
        Public Property Day As String = ""
        Public Property Enable As String = Boolean.FalseString
        Public Property IsEnable As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Enable)
            End Get
            Set(ByVal value As Boolean)
                Enable = value.ToString()
            End Set
        End Property
    End Class

    <Serializable()> Public Class CWorkingDaySettingCollection
        Inherits List(Of CWorkingDay)

        ''' <summary>Equal when both hold the same days, in the same order, with the same state.</summary>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            Dim other = TryCast(obj, CWorkingDaySettingCollection)
            If other Is Nothing OrElse other.Count <> Count Then Return False
            For i As Integer = 0 To Count - 1
                Dim a = Me(i), b = other(i)
                If a.Year <> b.Year OrElse a.Month <> b.Month OrElse a.Day <> b.Day OrElse a.IsEnable <> b.IsEnable Then Return False
            Next
            Return True
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return Count
        End Function
    End Class

    <Serializable()> Public Class CSummerTime
        Public Property Enable As String = Boolean.FalseString
        Public Property Value As String = ""
    End Class
End Namespace
