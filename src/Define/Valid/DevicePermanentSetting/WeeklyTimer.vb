' Checks a weekly timer setting against its definition values and returns True when every item
' passes, False otherwise. The method first clears Validater.ErrorLists. It then checks three
' sections in order: the timer list, the lunch time and the overtime. Each item that chkDefineItem
' rejects is passed to setErrorItem, and checking goes on, so one call can report several
' failures. For list entries, the failing index is put in Validater.ErrorArrayPoint just before
' setErrorItem is called. The result depends only on whether Validater.ErrorLists holds any
' entries after the last check.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant.Fixed
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid.Check
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid


Namespace Define.Valid.DevicePermanentSetting
    ''' <summary>
    ''' 装置パーマネント設定テーブル検査クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class WeeklyTimer
        Inherits CommonCheck
        ''' <summary>
        ''' 装置パーマネント設定テーブル検査クラス
        ''' </summary>
        ''' <param name="objCheckObject">装置パーマネント設定テーブル定義情報</param>
        ''' <param name="objDefObject">定義値情報</param>
        ''' <returns>True:OK,False:NG</returns>
        ''' <remarks></remarks>
        Public Shared Function Valids(ByVal objCheckObject As Global.DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.CWeeklyTimer, ByVal objDefObject As Global.DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.CWeeklyTimer) As Boolean

            Dim i As Integer
            Dim objtempObject As Global.DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.CWeeklyTimer
            objtempObject = objCheckObject

            ''初期化
            Validater.ErrorLists.Clear()

            '''*********************
            ''' WeeklyTimer
            '''*********************
            If Not chkDefineItem(objtempObject.Enable, objDefObject.Enable) Then
                ''ErrorItem格納
                setErrorItem(WEEKLY_TIMER.Enable)
            End If

            ' A missing list is treated as a count of "0", so it passes only when the ArraySize
            ' definition accepts zero entries.
            If objtempObject.WeeklyTimerSettingList Is Nothing Then
                If Not chkDefineItem("0", objDefObject.WeeklyTimerSettingList.ArraySize) Then
                    ''ErrorItem格納
                    setErrorItem(WEEKLY_TIMER.WeeklyTimerSettingList_ArraySize)
                End If
            Else
                ' The entry count is compared as a string, so a list of 7 entries sends "7"
                ' against ArraySize. The entries themselves are checked only in the Else branch,
                ' which means only when the size was accepted.
                If Not chkDefineItem(objtempObject.WeeklyTimerSettingList.Count.ToString(), objDefObject.WeeklyTimerSettingList.ArraySize) Then
                    ''ErrorItem格納
                    setErrorItem(WEEKLY_TIMER.WeeklyTimerSettingList_ArraySize)
                Else
                    ' The definition has one WeeklyTimerSetting, and every entry is checked
                    ' against it. A failing entry does not stop the loop, so later entries are
                    ' still examined.
                    For i = 0 To objtempObject.WeeklyTimerSettingList.Count - 1 Step 1

                        Dim objTempWs As Global.DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter.CWeeklyTimerSetting
                        objTempWs = objtempObject.WeeklyTimerSettingList.Item(i)
                        ' ErrorArrayPoint is a single value that each failure overwrites. If
                        ' entries 1 and 4 both fail, it ends at 4.
                        If Not chkDefineItem(objTempWs.Enable, objDefObject.WeeklyTimerSettingList.WeeklyTimerSetting.Enable) Then
                            ''指定配列位置格納
                            Validater.ErrorArrayPoint = i
                            ''ErrorItem格納
                            setErrorItem(WEEKLY_TIMER.WeeklyTimerSettingList_WeeklyTimerSetting_Enable)
                        End If

                        If Not chkDefineItem(objTempWs.Week, objDefObject.WeeklyTimerSettingList.WeeklyTimerSetting.Week) Then
                            ''指定配列位置格納
                            Validater.ErrorArrayPoint = i
                            ''ErrorItem格納
                            setErrorItem(WEEKLY_TIMER.WeeklyTimerSettingList_WeeklyTimerSetting_Week)
                        End If

                        ' OnTime and OffTime are each checked hour first, then minute, against
                        ' their own definitions. Both must be non-Nothing, because their members
                        ' are read without a check.
                        Dim objTimeAccessValue As CCommonTimeAccessValue
                        objTimeAccessValue = objTempWs.OnTime
                        If Not chkDefineItem(objTimeAccessValue.Hour, objDefObject.WeeklyTimerSettingList.WeeklyTimerSetting.OnTime.Hour) Then
                            ''指定配列位置格納
                            Validater.ErrorArrayPoint = i
                            ''ErrorItem格納
                            setErrorItem(WEEKLY_TIMER.WeeklyTimerSettingList_WeeklyTimerSetting_OnTime_Hour)
                        End If

                        If Not chkDefineItem(objTimeAccessValue.Minute, objDefObject.WeeklyTimerSettingList.WeeklyTimerSetting.OnTime.Minute) Then
                            ''指定配列位置格納
                            Validater.ErrorArrayPoint = i
                            ''ErrorItem格納
                            setErrorItem(WEEKLY_TIMER.WeeklyTimerSettingList_WeeklyTimerSetting_OnTime_Minute)
                        End If
                        ' Clearing the local reference leaves the entry unchanged. The variable is
                        ' reused for OffTime just below.
                        objTimeAccessValue = Nothing

                        objTimeAccessValue = objTempWs.OffTime
                        If Not chkDefineItem(objTimeAccessValue.Hour, objDefObject.WeeklyTimerSettingList.WeeklyTimerSetting.OffTime.Hour) Then
                            ''指定配列位置格納
                            Validater.ErrorArrayPoint = i
                            ''ErrorItem格納
                            setErrorItem(WEEKLY_TIMER.WeeklyTimerSettingList_WeeklyTimerSetting_OffTime_Hour)
                        End If

                        If Not chkDefineItem(objTimeAccessValue.Minute, objDefObject.WeeklyTimerSettingList.WeeklyTimerSetting.OffTime.Minute) Then
                            ''指定配列位置格納
                            Validater.ErrorArrayPoint = i
                            ''ErrorItem格納
                            setErrorItem(WEEKLY_TIMER.WeeklyTimerSettingList_WeeklyTimerSetting_OffTime_Minute)
                        End If
                        objTimeAccessValue = Nothing

                        objTempWs = Nothing

                    Next i
                End If
            End If

            '''*********************
            ''' LunchTime
            '''*********************
            Dim objLunchTime As Global.DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter.CLunchTime
            ' LunchTime is a single object, not a list, so these checks do not assign
            ' ErrorArrayPoint. It must be non-Nothing, because its members are read directly.
            objLunchTime = objtempObject.LunchTime

            If Not chkDefineItem(objLunchTime.Enable, objDefObject.LunchTime.Enable) Then
                ''ErrorItem格納
                setErrorItem(WEEKLY_TIMER.LunchTime_Enable)
            End If

            Dim objTimeAccessValueLt As CCommonTimeAccessValue
            objTimeAccessValueLt = objLunchTime.OnTime
            If Not chkDefineItem(objTimeAccessValueLt.Hour, objDefObject.LunchTime.OnTime.Hour) Then
                ''ErrorItem格納
                setErrorItem(WEEKLY_TIMER.LunchTime_OnTime_Hour)
            End If

            If Not chkDefineItem(objTimeAccessValueLt.Minute, objDefObject.LunchTime.OnTime.Minute) Then
                ''ErrorItem格納
                setErrorItem(WEEKLY_TIMER.LunchTime_OnTime_Minute)
            End If
            objTimeAccessValueLt = Nothing

            objTimeAccessValueLt = objLunchTime.OffTime
            If Not chkDefineItem(objTimeAccessValueLt.Hour, objDefObject.LunchTime.OffTime.Hour) Then
                ''ErrorItem格納
                setErrorItem(WEEKLY_TIMER.LunchTime_OffTime_Hour)
            End If

            If Not chkDefineItem(objTimeAccessValueLt.Minute, objDefObject.LunchTime.OffTime.Minute) Then
                ''ErrorItem格納
                setErrorItem(WEEKLY_TIMER.LunchTime_OffTime_Minute)
            End If
            objTimeAccessValueLt = Nothing

            objLunchTime = Nothing


            '''*********************
            ''' OverTime
            '''*********************
            Dim objOverTime As Global.DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter.COverTime
            ' OverTime is read the same way as LunchTime and must also be non-Nothing.
            objOverTime = objtempObject.OverTime

            If Not chkDefineItem(objOverTime.Enable, objDefObject.OverTime.Enable) Then
                ''ErrorItem格納
                setErrorItem(WEEKLY_TIMER.OverTime_Enable)
            End If

            ' The password is checked only when IsPasswordEnable is True. Otherwise any value in
            ' Password is ignored and cannot cause a failure.
            If objOverTime.IsPasswordEnable Then
                If Not chkDefineItem(objOverTime.Password, objDefObject.OverTime.Password) Then
                    ''ErrorItem格納
                    setErrorItem(WEEKLY_TIMER.OverTime_Password)
                End If
            End If
            objOverTime = Nothing

            objtempObject = Nothing

            ''Validate不可項目がある場合、Flagを更新。
            If Validater.ErrorLists.Count > 0 Then
                ' Because the list was cleared at the start, any entry here comes from this call's
                ' own checks. One failure anywhere in the three sections is enough to return
                ' False.
                Return False
            End If

            ''それ以外OK！は、すでにNothing初期化済み
            Return True
        End Function

    End Class


End Namespace
