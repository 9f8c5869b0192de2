' Groups the weekly timer settings: one CDefineItem, Enable, and four nested WeeklyTimer parameter
' objects. The constructor creates every member, Copy rebuilds the object on a new CWeeklyTimer,
' and Equals compares the five members in declaration order, stopping at the first difference.
' Copy treats the members unevenly. The four nested objects are duplicated through their own Copy
' methods, while Enable is handed to the copy as the same value.
Namespace Define.Objects.DevicePermanentSetting
    Public Class CWeeklyTimer
        ''' <summary>
        ''' Backing field for Enable. It is the only member that Copy passes on without calling a
        ''' Copy of its own.
        ''' </summary>
        Private myEnable As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Public Property Enable() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myEnable
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                myEnable = value
            End Set
        End Property

        ''' <summary>
        ''' Backing field for the setting list. This class only stores it, duplicates it through
        ''' CWeeklyTimerSettingList.Copy and compares it through that type's Equals.
        ''' </summary>
        Private myWeeklyTimerSettingList As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer.CWeeklyTimerSettingList
        Public Property WeeklyTimerSettingList() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer.CWeeklyTimerSettingList
            Get
                Return myWeeklyTimerSettingList
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer.CWeeklyTimerSettingList)
                myWeeklyTimerSettingList = value
            End Set
        End Property

        Private myLunchTime As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer.CLunchTime
        Public Property LunchTime() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer.CLunchTime
            Get
                Return myLunchTime
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer.CLunchTime)
                myLunchTime = value
            End Set
        End Property

        Private myOverTime As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer.COverTime
        Public Property OverTime() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer.COverTime
            Get
                Return myOverTime
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer.COverTime)
                myOverTime = value
            End Set
        End Property

        Private myPermission As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer.CPermission
        Public Property Permission() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer.CPermission
            Get
                Return myPermission
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer.CPermission)
                myPermission = value
            End Set
        End Property

        ''' <summary>
        ''' All five members are created here. Copy and Equals call methods on each member of Me
        ''' without a Nothing check, so they work on a new object straight away.
        ''' </summary>
        Public Sub New()
            myEnable = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
            myWeeklyTimerSettingList = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer.CWeeklyTimerSettingList()
            myLunchTime = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer.CLunchTime()
            myOverTime = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer.COverTime()
            myPermission = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer.CPermission()
        End Sub

        ''' <summary>
        ''' Returns a new CWeeklyTimer in which every member its constructor made has been replaced
        ''' from Me.
        ''' </summary>
        Public Function Copy() As CWeeklyTimer
            Dim objAns As New CWeeklyTimer
            With objAns
                ' Enable is assigned without a Copy call, so the copy receives exactly what
                ' Me.Enable returns rather than a duplicate.
                .Enable = Me.Enable
                .WeeklyTimerSettingList = Me.WeeklyTimerSettingList.Copy()
                .LunchTime = Me.LunchTime.Copy()
                .OverTime = Me.OverTime.Copy()
                .Permission = Me.Permission.Copy()
            End With

            Return objAns
        End Function

        ''' <summary>
        ''' Enable is checked first, so objects that differ in Enable return False before the
        ''' setting list is compared at all. When Enable matches, the setting list, LunchTime,
        ''' OverTime and Permission follow in that order. objInfo must not be Nothing, since its
        ''' members are read directly inside the With block.
        ''' </summary>
        Public Function Equals(objInfo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.CWeeklyTimer) As Boolean
            With objInfo
                If(Not Me.Enable.Equals(.Enable))
                    Return False
                End If

                If(Not Me.WeeklyTimerSettingList.Equals(.WeeklyTimerSettingList))
                    Return False
                End If

                If(Not Me.LunchTime.Equals(.LunchTime))
                    Return False
                End If

                If(Not Me.OverTime.Equals(.OverTime))
                    Return False
                End If

                If(Not Me.Permission.Equals(.Permission))
                    Return False
                End If
            End With

            ' Reached only after all five comparisons returned True.
            Return True
        End Function
    End Class
End Namespace
