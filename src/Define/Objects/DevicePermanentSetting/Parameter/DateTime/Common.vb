' Defines three date-and-time setting holders, CSummerTime, CTime and CTimeZone2, all built on one
' pattern. The constructor creates every member, Copy fills a new instance from Me, and Equals
' compares members in declaration order and returns False at the first mismatch. CTime holds a
' CTimeZone2 as its one nested object, so copying or comparing a CTime also runs CTimeZone2.Copy
' or CTimeZone2.Equals. Every CDefineItem member in the three classes is handed to the copy as it
' is, without a Copy call of its own.
Namespace Define.Objects.DevicePermanentSetting.Parameter.DateTime
    ''' <summary>
    ''' Pairs an Enable item with a Value item. Copy duplicates neither of them.
    ''' </summary>
    Public Class CSummerTime
        Private myEnable As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property Enable() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myEnable
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                myEnable = value
            End Set
        End Property

        Private myValue As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property Value() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myValue
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                myValue = value
            End Set
        End Property

        ''' <summary>
        ''' Both items are created here, so Copy and Equals can use them on a new object without a
        ''' Nothing check.
        ''' </summary>
        Public Sub New()
            myEnable = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
            myValue = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
        End Sub

        ''' <summary>
        ''' The result receives Me.Enable and Me.Value as they are, replacing the two items its own
        ''' constructor made.
        ''' </summary>
        Public Function Copy() As CSummerTime
            Dim objAns As New CSummerTime
            With objAns
                .Enable = Me.Enable
                .Value = Me.Value
            End With

            Return objAns
        End Function

        ''' <summary>
        ''' Enable is compared before Value, so a difference in Enable returns False without Value
        ''' being compared. objInfo must not be Nothing.
        ''' </summary>
        Public Function Equals(objInfo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.DateTime.CSummerTime) As Boolean
            With objInfo
                If(Not Me.Enable.Equals(.Enable))
                    Return False
                End If

                If(Not Me.Value.Equals(.Value))
                    Return False
                End If
            End With

            Return True
        End Function
    End Class

    ''' <summary>
    ''' Keeps Year through Second as six separate CDefineItem members, with the zone data in a
    ''' nested CTimeZone2. Each member is copied and compared on its own.
    ''' </summary>
    Public Class CTime
        Private myYear As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property Year() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myYear
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                myYear = value
            End Set
        End Property

        Private myMonth As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property Month() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myMonth
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                myMonth = value
            End Set
        End Property

        Private myDay As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property Day() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myDay
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                myDay = value
            End Set
        End Property

        Private myHour As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property Hour() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myHour
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                myHour = value
            End Set
        End Property

        Private myMinute As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property Minute() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myMinute
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                myMinute = value
            End Set
        End Property

        Private mySecond As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property Second() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return mySecond
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                mySecond = value
            End Set
        End Property

        ''' <summary>
        ''' Backing field for TimeZone2. It is the only member of CTime that Copy duplicates through
        ''' a Copy call.
        ''' </summary>
        Private myTimeZone2 As CTimeZone2
        Public Property TimeZone2() As CTimeZone2
            Get
                Return myTimeZone2
            End Get
            Set(value As CTimeZone2)
                myTimeZone2 = value
            End Set
        End Property

        ''' <summary>
        ''' Also creates the nested CTimeZone2, so the TimeZone2.Copy() call in Copy and the
        ''' TimeZone2.Equals call in Equals have an object to work on.
        ''' </summary>
        Public Sub New()
            myYear = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
            myMonth = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
            myDay = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
            myHour = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
            myMinute = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
            mySecond = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
            myTimeZone2 = New CTimeZone2()
        End Sub

        ''' <summary>
        ''' Builds on a new CTime and overwrites every member its constructor made from Me,
        ''' including the CTimeZone2 it created.
        ''' </summary>
        Public Function Copy() As CTime
            Dim objAns As New CTime
            With objAns
                ' The six clock fields are passed on as the same items Me holds. None of them is
                ' duplicated here.
                .Year = Me.Year
                .Month = Me.Month
                .Day = Me.Day
                .Hour = Me.Hour
                .Minute = Me.Minute
                .Second = Me.Second
                ' The zone is duplicated by CTimeZone2.Copy, which in turn passes its own three
                ' items on as they are.
                .TimeZone2 = Me.TimeZone2.Copy()
            End With

            Return objAns
        End Function

        ''' <summary>
        ''' Checks Year, Month, Day, Hour, Minute and Second in that order, then the zone, and
        ''' returns False at the first mismatch. For example, take two values that are equal in all
        ''' six clock fields but have a different TimeZone2.Minute. They pass six checks here, then
        ''' CTimeZone2.Equals fails at its third check, so this method returns False. objInfo must
        ''' not be Nothing.
        ''' </summary>
        Public Function Equals(objInfo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.DateTime.CTime) As Boolean
            With objInfo
                If(Not Me.Year.Equals(.Year))
                    Return False
                End If

                If(Not Me.Month.Equals(.Month))
                    Return False
                End If

                If(Not Me.Day.Equals(.Day))
                    Return False
                End If

                If(Not Me.Hour.Equals(.Hour))
                    Return False
                End If

                If(Not Me.Minute.Equals(.Minute))
                    Return False
                End If

                If(Not Me.Second.Equals(.Second))
                    Return False
                End If

                ' The nested comparison runs last, so it is reached only when all six clock fields
                ' matched.
                If(Not Me.TimeZone2.Equals(.TimeZone2))
                    Return False
                End If
            End With

            Return True
        End Function
    End Class

    ''' <summary>
    ''' Holds GmtDirection, Hour and Minute as three CDefineItem members. CTime uses it as its
    ''' nested zone object.
    ''' </summary>
    Public Class CTimeZone2
        Private myGmtDirection As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property GmtDirection() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myGmtDirection
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                myGmtDirection = value
            End Set
        End Property

        Private myHour As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property Hour() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myHour
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                myHour = value
            End Set
        End Property

        Private myMinute As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property Minute() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myMinute
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                myMinute = value
            End Set
        End Property

        ''' <summary>
        ''' Creates all three items, so CTime, whose constructor calls this one, gets a complete
        ''' zone object.
        ''' </summary>
        Public Sub New()
            myGmtDirection = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
            myHour = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
            myMinute = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
        End Sub

        ''' <summary>
        ''' All three items go to the result as the same values Me holds. No Copy is called on any
        ''' member here.
        ''' </summary>
        Public Function Copy() As CTimeZone2
            Dim objAns As New CTimeZone2
            With objAns
                .GmtDirection = Me.GmtDirection
                .Hour = Me.Hour
                .Minute = Me.Minute
            End With

            Return objAns
        End Function

        ''' <summary>
        ''' Compares GmtDirection first, then Hour, then Minute. The first mismatch returns False,
        ''' and objInfo must not be Nothing.
        ''' </summary>
        Public Function Equals(objInfo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.DateTime.CTimeZone2) As Boolean
            With objInfo
                If(Not Me.GmtDirection.Equals(.GmtDirection))
                    Return False
                End If

                If(Not Me.Hour.Equals(.Hour))
                    Return False
                End If

                If(Not Me.Minute.Equals(.Minute))
                    Return False
                End If
            End With

            Return True
        End Function
    End Class
End Namespace
