' Holds device system parameters as plain data objects: a date-and-time group with a nested
' time-zone offset, and a user-contact group, each leaf value kept as a
' Defines.Parameter.CDefineItem. Each class pairs Copy, which builds a new instance and fills it
' member by member, with a typed Equals that compares members in declaration order and stops at
' the first mismatch. CTime owns a CTimeZone2 and hands both copying and comparing of it to that
' object's own Copy and Equals, so the time-zone fields take part in every CTime result. Nothing
' is validated here; items are stored and returned as given.
Namespace Define.Objects.DeviceInfoDetail.Parameter.System
    ''' <summary>
    ''' System/Time情報のデータクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CTime
        ''' <summary>
        ''' Every field starts as a new item rather than Nothing, because Copy and Equals call
        ''' members on each property without checking; a setter given Nothing makes those calls
        ''' raise NullReferenceException.
        ''' </summary>
        Private myYear As New Defines.Parameter.CDefineItem
        Private myMonth As New Defines.Parameter.CDefineItem
        Private myDay As New Defines.Parameter.CDefineItem
        Private myHour As New Defines.Parameter.CDefineItem
        Private myMinute As New Defines.Parameter.CDefineItem
        Private mySecond As New Defines.Parameter.CDefineItem
        ''' <summary>
        ''' The time-zone part is a separate object so CTime can pass copying and comparing of the
        ''' offset to CTimeZone2.
        ''' </summary>
        Private myTimeZone2 As New CTimeZone2

        ''' <summary>
        ''' 年
        ''' </summary>
        Public Property Year() As Defines.Parameter.CDefineItem
            Get
                Return Me.myYear
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myYear = value
            End Set
        End Property
        ''' <summary>
        ''' 月
        ''' </summary>
        Public Property Month() As Defines.Parameter.CDefineItem
            Get
                Return Me.myMonth
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myMonth = value
            End Set
        End Property
        ''' <summary>
        ''' 日
        ''' </summary>
        Public Property Day() As Defines.Parameter.CDefineItem
            Get
                Return Me.myDay
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myDay = value
            End Set
        End Property
        ''' <summary>
        ''' 時
        ''' </summary>
        Public Property Hour() As Defines.Parameter.CDefineItem
            Get
                Return Me.myHour
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myHour = value
            End Set
        End Property
        ''' <summary>
        ''' 分
        ''' </summary>
        Public Property Minute() As Defines.Parameter.CDefineItem
            Get
                Return Me.myMinute
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myMinute = value
            End Set
        End Property
        ''' <summary>
        ''' 秒
        ''' </summary>
        Public Property Second() As Defines.Parameter.CDefineItem
            Get
                Return Me.mySecond
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.mySecond = value
            End Set
        End Property
        ''' <summary>
        ''' TimeZone2
        ''' </summary>
        Public Property TimeZone2() As CTimeZone2
            Get
                Return Me.myTimeZone2
            End Get
            Set(value As CTimeZone2)
                Me.myTimeZone2 = value
            End Set
        End Property

        ''' <summary>
        ''' データの複製を作成する
        ''' </summary>
        ''' <returns>複製されたデータ</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CTime
            ' Starts from a fresh CTime, whose default items and time zone are then replaced by
            ' the values below.
            Dim objNewData As New CTime
            With objNewData
                ' The six date and time items are assigned as they are, without calling their own
                ' Copy, so whatever assignment of a CDefineItem gives applies to the new object.
                .Year = Me.Year
                .Month = Me.Month
                .Day = Me.Day
                .Hour = Me.Hour
                .Minute = Me.Minute
                .Second = Me.Second
                ' Only the time zone is duplicated through its Copy, so the result holds its own
                ' CTimeZone2, and replacing a member of the copy's zone leaves this object's zone
                ' untouched.
                .TimeZone2 = Me.TimeZone2.Copy
            End With
            Return objNewData
        End Function

        ''' <summary>
        ''' 同じデータの内容かを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True:同じ内容、False:内容が異なる</returns>
        Public Function Equals(ByVal objInfo As CTime) As Boolean

            ' Compares Year, Month, Day, Hour, Minute, Second, then TimeZone2, returning False at
            ' the first item whose Equals fails, so later items are not examined; objInfo must not
            ' be Nothing, since reading its members would raise NullReferenceException. It is not
            ' an override of Object.Equals, so code calling Object.Equals does not reach it.
            With objInfo
                'Yearの比較
                If Not (Me.Year.Equals(.Year)) Then
                    Return False
                End If
                'Monthの比較
                If Not (Me.Month.Equals(.Month)) Then
                    Return False
                End If
                'Dayの比較
                If Not (Me.Day.Equals(.Day)) Then
                    Return False
                End If
                'Hourの比較
                If Not (Me.Hour.Equals(.Hour)) Then
                    Return False
                End If
                'Minuteの比較
                If Not (Me.Minute.Equals(.Minute)) Then
                    Return False
                End If
                'Secondの比較
                If Not (Me.Second.Equals(.Second)) Then
                    Return False
                End If
                'TimeZone2の比較
                If Not (Me.TimeZone2.Equals(.TimeZone2)) Then
                    ' Example: two CTime objects alike in all six date items but with zone Hour
                    ' values that differ pass every earlier check, then CTimeZone2.Equals returns
                    ' False at its Hour step and that False is returned here.
                    Return False
                End If
            End With
            ' Reached only when all seven comparisons succeed.
            Return True
        End Function

    End Class

    ''' <summary>
    ''' System/TimeZone2情報のデータクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CTimeZone2
        ''' <summary>
        ''' Offset parts: a direction item relative to GMT plus hour and minute items; all start as
        ''' new items so Copy and Equals can call them without null checks.
        ''' </summary>
        Private myGmtDirection As New Defines.Parameter.CDefineItem
        Private myHour As New Defines.Parameter.CDefineItem
        Private myMinute As New Defines.Parameter.CDefineItem

        ''' <summary>
        ''' GMT方向
        ''' </summary>
        Public Property GmtDirection() As Defines.Parameter.CDefineItem
            Get
                Return Me.myGmtDirection
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myGmtDirection = value
            End Set
        End Property
        ''' <summary>
        ''' 時間
        ''' </summary>
        Public Property Hour() As Defines.Parameter.CDefineItem
            Get
                Return Me.myHour
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myHour = value
            End Set
        End Property
        ''' <summary>
        ''' 分
        ''' </summary>
        Public Property Minute() As Defines.Parameter.CDefineItem
            Get
                Return Me.myMinute
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myMinute = value
            End Set
        End Property

        ''' <summary>
        ''' データの複製を作成する
        ''' </summary>
        ''' <returns>複製されたデータ</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CTimeZone2
            ' Builds a new CTimeZone2 and assigns the three items directly; there is no nested
            ' object here, so this is the full depth CTime.Copy reaches for the time zone.
            Dim objNewData As New CTimeZone2
            With objNewData
                .GmtDirection = Me.GmtDirection
                .Hour = Me.Hour
                .Minute = Me.Minute
            End With
            Return objNewData
        End Function

        ''' <summary>
        ''' 同じデータの内容かを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True:同じ内容、False:内容が異なる</returns>
        Public Function Equals(ByVal objInfo As CTimeZone2) As Boolean

            ' Checks GmtDirection, Hour and Minute in that order and stops at the first mismatch;
            ' a Nothing objInfo raises NullReferenceException on the first member access.
            With objInfo
                'GmtDirectionの比較
                If Not (Me.GmtDirection.Equals(.GmtDirection)) Then
                    Return False
                End If
                'Hourの比較
                If Not (Me.Hour.Equals(.Hour)) Then
                    Return False
                End If
                'Minuteの比較
                If Not (Me.Minute.Equals(.Minute)) Then
                    Return False
                End If
            End With
            ' All three offset items matched, so the zones count as equal.
            Return True
        End Function

    End Class

    ''' <summary>
    ''' System/UserContact情報のデータクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CUserContact
        ''' <summary>
        ''' Four contact items, each created up front so Copy and Equals never meet Nothing unless a
        ''' caller sets one.
        ''' </summary>
        Private myContact As New Defines.Parameter.CDefineItem
        Private myName As New Defines.Parameter.CDefineItem
        Private myLocation As New Defines.Parameter.CDefineItem
        Private myInternalNumber As New Defines.Parameter.CDefineItem

        ''' <summary>
        ''' User Contact
        ''' </summary>
        Public Property Contact() As Defines.Parameter.CDefineItem
            Get
                Return Me.myContact
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myContact = value
            End Set
        End Property
        ''' <summary>
        ''' Name
        ''' </summary>
        Public Property Name() As Defines.Parameter.CDefineItem
            Get
                Return Me.myName
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myName = value
            End Set
        End Property
        ''' <summary>
        ''' Location
        ''' </summary>
        Public Property Location() As Defines.Parameter.CDefineItem
            Get
                Return Me.myLocation
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myLocation = value
            End Set
        End Property
        ''' <summary>
        ''' Internal Number
        ''' </summary>
        Public Property InternalNumber() As Defines.Parameter.CDefineItem
            Get
                Return Me.myInternalNumber
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myInternalNumber = value
            End Set
        End Property

        ''' <summary>
        ''' データの複製を作成する
        ''' </summary>
        ''' <returns>複製されたデータ</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CUserContact
            ' Unlike CTime, this class has no nested object, so every member is assigned directly
            ' and none goes through a Copy call.
            Dim objNewData As New CUserContact
            With objNewData
                .Contact = Me.Contact
                .Name = Me.Name
                .Location = Me.Location
                .InternalNumber = Me.InternalNumber
            End With
            Return objNewData
        End Function

        ''' <summary>
        ''' 同じデータの内容かを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True:同じ内容、False:内容が異なる</returns>
        Public Function Equals(ByVal objInfo As CUserContact) As Boolean

            ' Compares Contact, Name, Location and InternalNumber in order, returning False on the
            ' first difference; for example, contacts differing only in InternalNumber pass three
            ' checks and fail at the fourth.
            With objInfo
                'Contactの比較
                If Not (Me.Contact.Equals(.Contact)) Then
                    Return False
                End If
                'Nameの比較
                If Not (Me.Name.Equals(.Name)) Then
                    Return False
                End If
                'Locationの比較
                If Not (Me.Location.Equals(.Location)) Then
                    Return False
                End If
                'InternalNumberの比較
                If Not (Me.InternalNumber.Equals(.InternalNumber)) Then
                    Return False
                End If
            End With
            ' True only after every item's Equals has succeeded.
            Return True
        End Function

    End Class

End Namespace
