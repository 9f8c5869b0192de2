' Pairs a Year item and a Month item with a CWorkingDaySettingList. Copy builds a new instance,
' passing Year and Month across as the same values and duplicating the list through its own Copy.
' Equals compares Year, then Month, then the list, and returns False at the first difference.
Namespace Define.Objects.DevicePermanentSetting
    Public Class CWorkingDayInf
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

        Private myWorkingDaySettingList As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.WorkingDayInf.CWorkingDaySettingList
        Public Property WorkingDaySettingList() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.WorkingDayInf.CWorkingDaySettingList
            Get
                Return myWorkingDaySettingList
            End Get
            Set(value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.WorkingDayInf.CWorkingDaySettingList)
                myWorkingDaySettingList = value
            End Set
        End Property

        ''' <summary>
        ''' Creates all three members, so Copy and Equals can call methods on them without a Nothing
        ''' check.
        ''' </summary>
        Public Sub New()
            myYear = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
            myMonth = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem()
            myWorkingDaySettingList = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.WorkingDayInf.CWorkingDaySettingList()
        End Sub

        ''' <summary>
        ''' Only the setting list is duplicated. Year and Month go to the result as the same values
        ''' Me holds, replacing the items the constructor made.
        ''' </summary>
        Public Function Copy() As CWorkingDayInf
            Dim objAns As New CWorkingDayInf
            With objAns
                .Year = Me.Year
                .Month = Me.Month
                .WorkingDaySettingList = Me.WorkingDaySettingList.Copy()
            End With

            Return objAns
        End Function

        ''' <summary>
        ''' For example, two objects with the same Year but a different Month return False at the
        ''' second check, and the setting list is never compared. objInfo must not be Nothing.
        ''' </summary>
        Public Function Equals(objInfo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.CWorkingDayInf) As Boolean
            With objInfo
                If(Not Me.Year.Equals(.Year))
                    Return False
                End If

                If(Not Me.Month.Equals(.Month))
                    Return False
                End If

                If(Not Me.WorkingDaySettingList.Equals(.WorkingDaySettingList))
                    Return False
                End If
            End With

            ' Reached only when Year, Month and the setting list all compared equal.
            Return True
        End Function
    End Class
End Namespace
