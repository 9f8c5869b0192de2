' Checks a working-day setting for one month against its definition values. It returns True only
' when Validater.ErrorLists is empty after every check. The list is cleared first. Year and Month
' are checked, then the size of the day list, then each day's Day and Enable values. Every failure
' is recorded through setErrorItem and checking continues, so several items can be reported from
' one call.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant.Fixed
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid.Check
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid


Namespace Define.Valid.DevicePermanentSetting
    ''' <summary>
    ''' 稼働日テーブル検査クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class WorkingDayInf
        Inherits CommonCheck
        ''' <summary>
        ''' 稼働日テーブル検査クラス
        ''' </summary>
        ''' <param name="objCheckObject">稼働日定義情報</param>
        ''' <param name="objDefObject">定義値情報</param>
        ''' <returns>True:OK,False:NG</returns>
        ''' <remarks></remarks>
        Public Shared Function Valids(ByVal objCheckObject As CWorkingDaySetting, ByVal objDefObject As CWorkingDayInf) As Boolean

            Dim i As Integer
            Dim objtempObject As CWorkingDaySetting
            objtempObject = objCheckObject

            ''初期化
            Validater.ErrorLists.Clear()

            ' Year and Month are checked independently, so a value that is wrong in both records
            ' two errors.
            If Not chkDefineItem(objtempObject.Year, objDefObject.Year) Then
                ''ErrorItem格納
                setErrorItem(WORKING_DAY_SETTING.Year)
            End If

            If Not chkDefineItem(objtempObject.Month, objDefObject.Month) Then
                ''ErrorItem格納
                setErrorItem(WORKING_DAY_SETTING.Month)
            End If

            ' A missing day list counts as "0" entries against ArraySize. It is accepted only if
            ' the definition allows an empty list.
            If objtempObject.WorkingDaySettingList Is Nothing Then
                If Not chkDefineItem("0", objDefObject.WorkingDaySettingList.ArraySize) Then
                    ''ErrorItem格納
                    setErrorItem(WORKING_DAY_SETTING.WorkingDaySettingList_ArraySize)
                End If
            Else
                ' Per-day checks run only when the entry count, as a string (for example "31"),
                ' passes the ArraySize check.
                If Not chkDefineItem(objtempObject.WorkingDaySettingList.Count.ToString(), objDefObject.WorkingDaySettingList.ArraySize) Then
                    ''ErrorItem格納
                    setErrorItem(WORKING_DAY_SETTING.WorkingDaySettingList_ArraySize)
                Else
                    ' All entries are checked against the one WorkingDay definition.
                    ' ErrorArrayPoint is overwritten on each failure, so it ends holding the index
                    ' of the last failing entry.
                    For i = 0 To objtempObject.WorkingDaySettingList.Count - 1 Step 1

                        Dim objTempWd As Global.DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter.CWorkingDay
                        objTempWd = objtempObject.WorkingDaySettingList.Item(i)
                        If Not chkDefineItem(objTempWd.Day, objDefObject.WorkingDaySettingList.WorkingDay.Day) Then
                            ''指定配列位置格納
                            Validater.ErrorArrayPoint = i
                            ''ErrorItem格納
                            setErrorItem(WORKING_DAY_SETTING.WorkingDaySettingList_WorkingDay_Day)
                        End If

                        If Not chkDefineItem(objTempWd.Enable, objDefObject.WorkingDaySettingList.WorkingDay.Enable) Then
                            ''指定配列位置格納
                            Validater.ErrorArrayPoint = i
                            ''ErrorItem格納
                            setErrorItem(WORKING_DAY_SETTING.WorkingDaySettingList_WorkingDay_Enable)
                        End If
                        objTempWd = Nothing

                    Next i
                End If
            End If

            objtempObject = Nothing

            ''Validate不可項目がある場合、Flagを更新。
            If Validater.ErrorLists.Count > 0 Then
                ' Since the list was cleared at the start, False here reflects only failures found
                ' during this call.
                Return False
            End If

            ''それ以外OK！は、すでにNothing初期化済み
            Return True
        End Function

    End Class
End Namespace
