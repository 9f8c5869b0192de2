' Checks a user authentication counter record against its definition values and stops at the first
' item that fails. On failure it stores a single AUTH_COUNTER code in
' Validater.ErrorItem_AUTH_COUNTER. For list entries it also stores the entry index in
' Validater.ErrorArrayPoint, then returns False. Checks run in a fixed order: AuthNo, UserType,
' then the total, copy, print, scan/fax and total-size counter lists. Each list is checked for
' size first and then entry by entry, so the order decides which single problem is reported.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant.Fixed
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Auth
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid.Check

Namespace Define.Valid.UserAuth
    ''' <summary>
    ''' ユーザー認証カウンタテーブル検査クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class AuthCounter
        Inherits CommonCheck
        ''' <summary>
        ''' ユーザー認証カウンタテーブル検査Valid処理
        ''' </summary>
        ''' <param name="objCheckObject">ユーザー認証カウンタテーブル検査クラス</param>
        ''' <param name="objDefObject">定義値情報クラス</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Valid(ByVal objCheckObject As Global.DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.Parameter.CAuthCounter, ByVal objDefObject As Global.DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Auth.CAuthCounter) As Boolean
            ''初期設定
            Dim i As Integer
            ' Unlike the permanent-setting validators, this method does not use or clear
            ' Validater.ErrorLists. Its result comes only from the early returns.
            Dim objWk As Global.DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.Parameter.CAuthCounter
            objWk = objCheckObject

            ' Order matters here. If AuthNo and UserType are both wrong, only AuthNo is reported
            ' and UserType is never checked.
            If Not chkDefineItem(objWk.AuthNo, objDefObject.AuthNo) Then
                ''ErrorItem格納
                Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.AuthNo
                ''Validate済メソッドを抜ける
                Return False
            End If

            If Not chkDefineItem(objWk.UserType, objDefObject.UserType) Then
                ''ErrorItem格納
                Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.UserType
                ''Validate済メソッドを抜ける
                Return False
            End If

            ' A missing list is checked as a count of "0", so it passes when the definition's
            ' ArraySize accepts zero entries. The entry loop is then skipped.
            If objWk.TotalCounterList Is Nothing Then
                If Not chkDefineItem("0", objDefObject.TotalCounterList.ArraySize) Then
                    ''ErrorItem格納
                    Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.TotalCounterList_ArraySize
                    ''Validate済メソッドを抜ける
                    Return False
                End If
            Else
                ' A size mismatch returns at once, so the loop below only ever sees lists whose
                ' size was accepted.
                If Not chkDefineItem(objWk.TotalCounterList.Count.ToString(), objDefObject.TotalCounterList.ArraySize) Then
                    ''ErrorItem格納
                    Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.TotalCounterList_ArraySize
                    ''Validate済メソッドを抜ける
                    Return False
                End If

                ' For example, with two entries where entry 1 has a bad Count: entry 0 passes both
                ' checks, and entry 1 passes CounterType but fails Count. The method then stores
                ' TotalCounterList_TotalCounter_Count and ErrorArrayPoint 1 and returns False. The
                ' later lists are not examined.
                For i = 0 To objWk.TotalCounterList.Count - 1 Step 1
                    ' Every entry is checked against the same single Counter definition.
                    If Not chkDefineItem(objWk.TotalCounterList(i).CounterType, objDefObject.TotalCounterList.Counter.CounterType) Then
                        ''ErrorItem格納
                        Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.TotalCounterList_TotalCounter_CounterType
                        ''指定配列位置格納
                        Validater.ErrorArrayPoint = i
                        ''Validate済メソッドを抜ける
                        Return False
                    End If

                    If Not chkDefineItem(objWk.TotalCounterList(i).Count, objDefObject.TotalCounterList.Counter.Count) Then
                        ''ErrorItem格納
                        Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.TotalCounterList_TotalCounter_Count
                        ''指定配列位置格納
                        Validater.ErrorArrayPoint = i
                        ''Validate済メソッドを抜ける
                        Return False
                    End If
                Next i
            End If


            ' The copy counters are reached only if AuthNo, UserType and the whole total counter
            ' list passed. They follow the same size-then-entries pattern.
            If objWk.CopyCounterList Is Nothing Then
                If Not chkDefineItem("0", objDefObject.CopyCounterList.ArraySize) Then
                    ''ErrorItem格納
                    Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.CopyCounterList_ArraySize
                    ''Validate済メソッドを抜ける
                    Return False
                End If
            Else
                If Not chkDefineItem(objWk.CopyCounterList.Count.ToString(), objDefObject.CopyCounterList.ArraySize) Then
                    ''ErrorItem格納
                    Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.CopyCounterList_ArraySize
                    ''Validate済メソッドを抜ける
                    Return False
                End If

                For i = 0 To objWk.CopyCounterList.Count - 1 Step 1
                    If Not chkDefineItem(objWk.CopyCounterList(i).CounterType, objDefObject.CopyCounterList.Counter.CounterType) Then
                        ''ErrorItem格納
                        Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.CopyCounterList_CopyCounter_CounterType
                        ''指定配列位置格納
                        Validater.ErrorArrayPoint = i
                        ''Validate済メソッドを抜ける
                        Return False
                    End If

                    If Not chkDefineItem(objWk.CopyCounterList(i).Count, objDefObject.CopyCounterList.Counter.Count) Then
                        ''ErrorItem格納
                        Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.CopyCounterList_CopyCounter_Count
                        ''指定配列位置格納
                        Validater.ErrorArrayPoint = i
                        ''Validate済メソッドを抜ける
                        Return False
                    End If
                Next i
            End If

            ' The print counters are checked after the copy counters, in the same way. A failure
            ' here means every earlier check passed.
            If objWk.PrintCounterList Is Nothing Then
                If Not chkDefineItem("0", objDefObject.PrintCounterList.ArraySize) Then
                    ''ErrorItem格納
                    Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.PrintCounterList_ArraySize
                    ''Validate済メソッドを抜ける
                    Return False
                End If
            Else
                If Not chkDefineItem(objWk.PrintCounterList.Count.ToString(), objDefObject.PrintCounterList.ArraySize) Then
                    ''ErrorItem格納
                    Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.PrintCounterList_ArraySize
                    ''Validate済メソッドを抜ける
                    Return False
                End If

                For i = 0 To objWk.PrintCounterList.Count - 1 Step 1
                    If Not chkDefineItem(objWk.PrintCounterList(i).CounterType, objDefObject.PrintCounterList.Counter.CounterType) Then
                        ''ErrorItem格納
                        Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.PrintCounterList_PrintCounter_CounterType
                        ''指定配列位置格納
                        Validater.ErrorArrayPoint = i
                        ''Validate済メソッドを抜ける
                        Return False
                    End If

                    If Not chkDefineItem(objWk.PrintCounterList(i).Count, objDefObject.PrintCounterList.Counter.Count) Then
                        ''ErrorItem格納
                        Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.PrintCounterList_PrintCounter_Count
                        ''指定配列位置格納
                        Validater.ErrorArrayPoint = i
                        ''Validate済メソッドを抜ける
                        Return False
                    End If
                Next i
            End If

            ' The scan/fax counters are checked in the same way, fourth among the lists.
            If objWk.ScanFaxCounterList Is Nothing Then
                If Not chkDefineItem("0", objDefObject.ScanFaxCounterList.ArraySize) Then
                    ''ErrorItem格納
                    Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.ScanFaxCounterList_ArraySize
                    ''Validate済メソッドを抜ける
                    Return False
                End If
            Else
                If Not chkDefineItem(objWk.ScanFaxCounterList.Count.ToString(), objDefObject.ScanFaxCounterList.ArraySize) Then
                    ''ErrorItem格納
                    Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.ScanFaxCounterList_ArraySize
                    ''Validate済メソッドを抜ける
                    Return False
                End If

                For i = 0 To objWk.ScanFaxCounterList.Count - 1 Step 1
                    If Not chkDefineItem(objWk.ScanFaxCounterList(i).CounterType, objDefObject.ScanFaxCounterList.Counter.CounterType) Then
                        ''ErrorItem格納
                        Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.ScanFaxCounterList_ScanFaxCounter_CounterType
                        ''指定配列位置格納
                        Validater.ErrorArrayPoint = i
                        ''Validate済メソッドを抜ける
                        Return False
                    End If

                    If Not chkDefineItem(objWk.ScanFaxCounterList(i).Count, objDefObject.ScanFaxCounterList.Counter.Count) Then
                        ''ErrorItem格納
                        Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.ScanFaxCounterList_ScanFaxCounter_Count
                        ''指定配列位置格納
                        Validater.ErrorArrayPoint = i
                        ''Validate済メソッドを抜ける
                        Return False
                    End If
                Next i
            End If

            ' The size counter list uses its own SizeCounter definition and checks SizeCode in
            ' place of CounterType.
            If objWk.TotalSizeCounterList Is Nothing Then
                If Not chkDefineItem("0", objDefObject.TotalSizeCounterList.ArraySize) Then
                    ''ErrorItem格納
                    Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.TotalSizeCounterList_ArraySize
                    ''Validate済メソッドを抜ける
                    Return False
                End If
            Else
                If Not chkDefineItem(objWk.TotalSizeCounterList.Count.ToString(), objDefObject.TotalSizeCounterList.ArraySize) Then
                    ''ErrorItem格納
                    Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.TotalSizeCounterList_ArraySize
                    ''Validate済メソッドを抜ける
                    Return False
                End If

                For i = 0 To objWk.TotalSizeCounterList.Count - 1 Step 1
                    ' The first failing field of the first failing entry decides the reported code
                    ' and index. SizeCode is checked before Count.
                    If Not chkDefineItem(objWk.TotalSizeCounterList(i).SizeCode, objDefObject.TotalSizeCounterList.SizeCounter.SizeCode) Then
                        ''ErrorItem格納
                        Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.TotalSizeCounterList_TotalSizeCounter_SizeCode
                        ''指定配列位置格納
                        Validater.ErrorArrayPoint = i
                        ''Validate済メソッドを抜ける
                        Return False
                    End If

                    If Not chkDefineItem(objWk.TotalSizeCounterList(i).Count, objDefObject.TotalSizeCounterList.SizeCounter.Count) Then
                        ''ErrorItem格納
                        Validater.ErrorItem_AUTH_COUNTER = AUTH_COUNTER.TotalSizeCounterList_TotalSizeCounter_Count
                        ''指定配列位置格納
                        Validater.ErrorArrayPoint = i
                        ''Validate済メソッドを抜ける
                        Return False
                    End If
                Next i
            End If
            objWk = Nothing

            ' True is reached only after all five lists pass. Nothing is written to Validater on
            ' success, so the error fields keep whatever values they already held.
            Return True
        End Function
    End Class
End Namespace
