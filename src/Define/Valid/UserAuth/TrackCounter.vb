' Validates a track counter parameter object against its definition object. Each field goes
' through the inherited chkDefineItem, in a fixed order: track type, track ID, then the total,
' copy, print, scan/fax and size counter lists. At the first failure, ErrorItem_TRACK_COUNTER is
' set to the failing field and False is returned. For failures inside a list, ErrorArrayPoint is
' also set to the element's index. Every list follows the same pattern: its element count is
' checked against the definition's ArraySize, then each element's two fields are checked against
' the single element definition.
Option Strict On
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Auth
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid.Check

Namespace Define.Valid.UserAuth

    ''' <summary>
    ''' The error state written here is not returned by Valid, so a caller must read
    ''' ErrorItem_TRACK_COUNTER, and for element failures ErrorArrayPoint, after a False result to
    ''' learn what was rejected.
    ''' </summary>
    Public Class TrackCounter
        Inherits Valid.Check.CommonCheck


#Region "認証"
        ''' <summary>
        ''' Returns True only when every check passes. Later fields are never examined once an
        ''' earlier one fails, so only the first failure is reported.
        ''' </summary>
        Public Shared Function Valid(ByVal objCheckObject As Parameter.CTrackCounter, ByVal objDefObject As Objects.Auth.CTrackCounter) As Boolean
            With objCheckObject

                ' トラック種別
                If Not chkDefineItem(.TrackType, objDefObject.TrackType) Then
                    ' Each failure branch records its own Fixed.TRACK_COUNTER value, which is the
                    ' only way the caller can tell which check failed.
                    ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.TrackType
                    Return False
                End If
                ' トラックID
                If Not chkDefineItem(.TrackID, objDefObject.TrackID) Then
                    ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.TrackID
                    Return False
                End If


                ' A missing list is validated as if it had zero elements, so the ArraySize
                ' definition decides whether an absent list is allowed.
                If .TotalCounterList Is Nothing Then
                    If Not chkDefineItem("0", objDefObject.TotalCounterList.ArraySize) Then
                        ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.TotalCounterList_ArraySize
                        Return False
                    End If
                Else
                    ' The count is passed as text because chkDefineItem takes the item value as a
                    ' string; a list holding 3 counters is validated as "3" against ArraySize.
                    If Not chkDefineItem(.TotalCounterList.Count.ToString(), objDefObject.TotalCounterList.ArraySize) Then
                        ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.TotalCounterList_ArraySize
                        Return False
                    End If

                    ' Every element is checked against the same per-element definition
                    ' (TotalCounterList.Counter). The loop stops at the first element whose type
                    ' or count is rejected.
                    For i As Integer = 0 To .TotalCounterList.Count - 1
                        ' 種別
                        If Not chkDefineItem(.TotalCounterList(i).CounterType, _
                                             objDefObject.TotalCounterList.Counter.CounterType) Then
                            ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.TotalCounterList_TotalCounter_CounterType
                            ' The zero-based position of the rejected element; if the third
                            ' counter fails, ErrorArrayPoint becomes 2. It is written only on
                            ' element failures, not on size or scalar failures.
                            ErrorArrayPoint = i
                            Return False
                        End If
                        ' カウント
                        If Not chkDefineItem(.TotalCounterList(i).Count, _
                                             objDefObject.TotalCounterList.Counter.Count) Then
                            ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.TotalCounterList_TotalCounter_Count
                            ErrorArrayPoint = i
                            Return False
                        End If

                    Next
                End If

                ' The copy counter list uses the same null-as-zero, size-then-elements pattern as
                ' the total counter list.
                If .CopyCounterList Is Nothing Then
                    If Not chkDefineItem("0", objDefObject.CopyCounterList.ArraySize) Then
                        ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.CopyCounterList_ArraySize
                        Return False
                    End If
                Else
                    If Not chkDefineItem(.CopyCounterList.Count.ToString(), objDefObject.CopyCounterList.ArraySize) Then
                        ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.CopyCounterList_ArraySize
                        Return False
                    End If

                    ' Copy counter elements are checked against CopyCounterList.Counter, and
                    ' failures are reported with the CopyCounter error items.
                    For i As Integer = 0 To .CopyCounterList.Count - 1
                        ' 種別
                        If Not chkDefineItem(.CopyCounterList(i).CounterType, _
                                             objDefObject.CopyCounterList.Counter.CounterType) Then
                            ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.CopyCounterList_CopyCounter_CounterType
                            ErrorArrayPoint = i
                            Return False
                        End If
                        ' カウント
                        If Not chkDefineItem(.CopyCounterList(i).Count, _
                                             objDefObject.CopyCounterList.Counter.Count) Then
                            ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.CopyCounterList_CopyCounter_Count
                            ErrorArrayPoint = i
                            Return False
                        End If

                    Next
                End If
                ' The print counter list repeats the same pattern, with its own ArraySize and
                ' error items.
                If .PrintCounterList Is Nothing Then
                    If Not chkDefineItem("0", objDefObject.PrintCounterList.ArraySize) Then
                        ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.PrintCounterList_ArraySize
                        Return False
                    End If
                Else
                    If Not chkDefineItem(.PrintCounterList.Count.ToString(), objDefObject.PrintCounterList.ArraySize) Then
                        ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.PrintCounterList_ArraySize
                        Return False
                    End If

                    ' As above, the loop ends at the first rejected element, and that element's
                    ' index is reported.
                    For i As Integer = 0 To .PrintCounterList.Count - 1
                        ' 種別
                        If Not chkDefineItem(.PrintCounterList(i).CounterType, _
                                             objDefObject.PrintCounterList.Counter.CounterType) Then
                            ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.PrintCounterList_PrintCounter_CounterType
                            ErrorArrayPoint = i
                            Return False
                        End If
                        ' カウント
                        If Not chkDefineItem(.PrintCounterList(i).Count, _
                                             objDefObject.PrintCounterList.Counter.Count) Then
                            ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.PrintCounterList_PrintCounter_Count
                            ErrorArrayPoint = i
                            Return False
                        End If

                    Next
                End If
                ' The scan/fax counter list repeats the pattern a fourth time.
                If .ScanFaxCounterList Is Nothing Then
                    If Not chkDefineItem("0", objDefObject.ScanFaxCounterList.ArraySize) Then
                        ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.ScanFaxCounterList_ArraySize
                        Return False
                    End If
                Else
                    If Not chkDefineItem(.ScanFaxCounterList.Count.ToString(), objDefObject.ScanFaxCounterList.ArraySize) Then
                        ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.ScanFaxCounterList_ArraySize
                        Return False
                    End If

                    ' Scan/fax elements use ScanFaxCounterList.Counter as their definition.
                    For i As Integer = 0 To .ScanFaxCounterList.Count - 1
                        ' 種別
                        If Not chkDefineItem(.ScanFaxCounterList(i).CounterType, _
                                             objDefObject.ScanFaxCounterList.Counter.CounterType) Then
                            ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.ScanFaxCounterList_ScanFaxCounter_CounterType
                            ErrorArrayPoint = i
                            Return False
                        End If
                        ' カウント
                        If Not chkDefineItem(.ScanFaxCounterList(i).Count, _
                                             objDefObject.ScanFaxCounterList.Counter.Count) Then
                            ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.ScanFaxCounterList_ScanFaxCounter_Count
                            ErrorArrayPoint = i
                            Return False
                        End If

                    Next
                End If

                ' The size counter list keeps the same size check, but its elements are described
                ' by SizeCounter instead of Counter.
                If .TotalSizeCounterList Is Nothing Then
                    If Not chkDefineItem("0", objDefObject.TotalSizeCounterList.ArraySize) Then
                        ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.TotalSizeCounterList_ArraySize
                        Return False
                    End If
                Else
                    If Not chkDefineItem(.TotalSizeCounterList.Count.ToString(), objDefObject.TotalSizeCounterList.ArraySize) Then
                        ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.TotalSizeCounterList_ArraySize
                        Return False
                    End If

                    ' Here each element is validated by its SizeCode rather than a CounterType,
                    ' followed by its Count.
                    For i As Integer = 0 To .TotalSizeCounterList.Count - 1
                        ' サイズ
                        If Not chkDefineItem(.TotalSizeCounterList(i).SizeCode, _
                                             objDefObject.TotalSizeCounterList.SizeCounter.SizeCode) Then
                            ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.TotalSizeCounterList_TotalSizeCounter_SizeCode
                            ErrorArrayPoint = i
                            Return False
                        End If
                        ' カウント
                        If Not chkDefineItem(.TotalSizeCounterList(i).Count, _
                                             objDefObject.TotalSizeCounterList.SizeCounter.Count) Then
                            ' The same index reporting applies, so the caller can locate the size
                            ' entry whose count was rejected.
                            ErrorItem_TRACK_COUNTER = Fixed.TRACK_COUNTER.TotalSizeCounterList_TotalSizeCounter_Count
                            ErrorArrayPoint = i
                            Return False
                        End If

                    Next
                End If

            End With
            ' Reached only after every scalar field, every list size and every list element has
            ' passed.
            Return True
        End Function
#End Region

    End Class

End Namespace
