' Validates an IP filtering configuration against a definition object by checking the admission
' (allow) section and then the rejection (deny) section, both with the same steps. Each field goes
' through the inherited chkDefineItem against its matching definition entry. Each failure is added
' via setErrorItem to the shared Define.Validater.ErrorLists, which is cleared on entry. The
' Boolean result only says whether that list ended up non-empty. A caller must therefore read
' ErrorLists for the details before another Valids call clears it.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Const
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects

Namespace Define.Valid.DeviceInfoDetail

    Public Class Filtering

        Inherits Define.Valid.Check.CommonCheck

        ''' <summary>
        ''' Both sections run in full even after earlier failures, so one call can collect several
        ''' errors. objCheckObject must supply Admission and Rejection, and objDefObject must supply
        ''' their definitions including the AddressRangeList entries, because all of them are
        ''' dereferenced without a null test.
        ''' </summary>
        Public Shared Function Valids(ByVal objCheckObject As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.CIPFiltering, ByVal objDefObject As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.CFiltering) As Boolean
            'エラーリスト配列クリア
            Define.Validater.ErrorLists.Clear()

            ' Separate counters are used for the admission and rejection loops, and each one is
            ' also the row index reported through ErrorArrayPoint.
            Dim iLoopCnt1 As Integer
            Dim iLoopCnt2 As Integer

            With objCheckObject
                '//////////////////////////////////////////////////
                'Admissionチェック
                '//////////////////////////////////////////////////
                With .Admission
                    '通信許可 有効/無効
                    If chkDefineItem(.Enable, objDefObject.Admission.Enable) = False Then
                        setErrorItem(Define.Constant.Fixed.FILTERING.Admission_Enable)
                    End If

                    '通信を許可するIPアドレス 許可範囲リスト
                    If .AddressRangeList Is Nothing = True Then
                        ' A missing list is checked as a count of "0", so Nothing is handled the
                        ' same as an empty list. An empty list also gives "0" and runs no rows.
                        If chkDefineItem("0", objDefObject.Admission.AddressRangeList.ArraySize) = False Then
                            setErrorItem(Define.Constant.Fixed.FILTERING.Admission_AddressRangeList_ArraySize)
                        End If
                    Else
                        Dim iDataRowCount As Integer
                        Dim mcAddressRange As CFilteringAddressRange

                        ' The row count is compared as a string. For example, three ranges give
                        ' "3", which is then checked against the ArraySize definition.
                        iDataRowCount = .AddressRangeList.Count
                        '配列数チェック
                        If chkDefineItem(iDataRowCount.ToString, objDefObject.Admission.AddressRangeList.ArraySize) = False Then
                            ' When the count is rejected, the per-row checks are skipped, so this
                            ' list reports only this one error.
                            setErrorItem(Define.Constant.Fixed.FILTERING.Admission_AddressRangeList_ArraySize)
                            'エラーの場合、以降のチェックはスキップ
                        Else
                            'データ範囲チェック
                            '行分ループ
                            For iLoopCnt1 = 0 To .AddressRangeList.Count - 1
                                ' Every row is checked against the single AddressRange definition,
                                ' so all rows share the same start and end rules.
                                mcAddressRange = .AddressRangeList(iLoopCnt1)
                                '開始IPアドレス
                                If chkDefineItem(mcAddressRange.StartAddress, objDefObject.Admission.AddressRangeList.AddressRange.StartAddress) = False Then
                                    'エラーの場合、要素数を代入
                                    Define.Validater.ErrorArrayPoint = iLoopCnt1
                                    ' ErrorArrayPoint is set just before the error is recorded and
                                    ' is never reset here, so it keeps the index of the last
                                    ' failing row. For example, it holds 2 when the third range's
                                    ' start address fails.
                                    setErrorItem(Define.Constant.Fixed.FILTERING.Admission_AddressRangeList_AddressRange_StartAddress)
                                End If

                                '終了IPアドレス
                                If chkDefineItem(mcAddressRange.EndAddress, objDefObject.Admission.AddressRangeList.AddressRange.EndAddress) = False Then
                                    'エラーの場合、要素数を代入
                                    Define.Validater.ErrorArrayPoint = iLoopCnt1
                                    ' Start and end addresses are checked independently and are
                                    ' not compared with each other, so one row can yield two
                                    ' errors that carry the same index.
                                    setErrorItem(Define.Constant.Fixed.FILTERING.Admission_AddressRangeList_AddressRange_EndAddress)
                                End If
                                mcAddressRange = Nothing
                            Next
                        End If
                    End If
                End With

                '//////////////////////////////////////////////////
                'Rejectionチェック
                '//////////////////////////////////////////////////
                With .Rejection
                    '通信拒否 有効/無効
                    If chkDefineItem(.Enable, objDefObject.Rejection.Enable) = False Then
                        ' The rejection Enable value is checked whatever the admission section
                        ' produced, since neither section depends on the other.
                        setErrorItem(Define.Constant.Fixed.FILTERING.Rejection_Enable)
                    End If

                    '通信を拒否するIPアドレス 拒否範囲リスト
                    If .AddressRangeList Is Nothing = True Then
                        ' The rejection list follows the same rules as the admission list: Nothing
                        ' counts as "0", a rejected count skips the row checks, and each failing
                        ' row's index goes to ErrorArrayPoint.
                        If chkDefineItem("0", objDefObject.Rejection.AddressRangeList.ArraySize) = False Then
                            setErrorItem(Define.Constant.Fixed.FILTERING.Rejection_AddressRangeList_ArraySize)
                        End If
                    Else
                        Dim iDataRowCount As Integer
                        Dim mcAddressRange As CFilteringAddressRange

                        iDataRowCount = .AddressRangeList.Count
                        '配列数チェック
                        If chkDefineItem(iDataRowCount.ToString, objDefObject.Rejection.AddressRangeList.ArraySize) = False Then
                            setErrorItem(Define.Constant.Fixed.FILTERING.Rejection_AddressRangeList_ArraySize)
                            'エラーの場合、以降のチェックはスキップ
                        Else
                            'データ範囲チェック
                            '行分ループ
                            For iLoopCnt2 = 0 To .AddressRangeList.Count - 1
                                ' Rejection rows use their own definition,
                                ' Rejection.AddressRangeList.AddressRange, so allow and deny
                                ' ranges can have different rules.
                                mcAddressRange = .AddressRangeList(iLoopCnt2)
                                '開始IPアドレス
                                If chkDefineItem(mcAddressRange.StartAddress, objDefObject.Rejection.AddressRangeList.AddressRange.StartAddress) = False Then
                                    'エラーの場合、要素数を代入
                                    Define.Validater.ErrorArrayPoint = iLoopCnt2
                                    setErrorItem(Define.Constant.Fixed.FILTERING.Rejection_AddressRangeList_AddressRange_StartAddress)
                                End If

                                '終了IPアドレス
                                If chkDefineItem(mcAddressRange.EndAddress, objDefObject.Rejection.AddressRangeList.AddressRange.EndAddress) = False Then
                                    'エラーの場合、要素数を代入
                                    Define.Validater.ErrorArrayPoint = iLoopCnt2
                                    setErrorItem(Define.Constant.Fixed.FILTERING.Rejection_AddressRangeList_AddressRange_EndAddress)
                                End If
                                mcAddressRange = Nothing
                            Next
                        End If
                    End If
                End With
            End With

            'エラーリストが0件でなければ、戻り値にFalseを返す
            If Define.Validater.ErrorLists.Count > 0 Then
                ' Any entry in the list, from either section, makes the result False.
                Return False
            Else
                Return True
            End If

        End Function

    End Class

End Namespace
