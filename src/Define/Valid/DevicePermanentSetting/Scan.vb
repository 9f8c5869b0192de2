' Checks a scan permanent-settings object against a definition object of the same shape, field by
' field, by passing each value and its definition entry to chkDefineItem. Two entry points walk
' the same fields in the same order: the four lists (content, subject, prefix, suffix), then the
' real TWAIN panel-lock timeout, then the e-mail subject and content numbers, then the two
' compression settings. Valids checks everything, calls setErrorItem for each failure, and judges
' the result by whether ErrorLists is empty afterwards. Valid stops at the first failure and
' leaves its identifier in ErrorItem_SCAN. Both report list positions through ErrorArrayPoint.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting

Namespace Define.Valid.DevicePermanentSetting
''' <summary>
''' Scan has no instance state. Both functions are Shared and read or write ErrorLists,
''' ErrorArrayPoint and ErrorItem_SCAN, which are reached unqualified, so a call's outcome is read
''' from those members rather than from the Scan object.
''' </summary>
Public Class Scan
    Inherits Check.CommonCheck
    ''' <summary>
    ''' Returns True only when no check failed during this call. A failure does not stop the walk,
    ''' so a single call can report several errors, including several for one list element.
    ''' </summary>
    Public Shared Function Valids(ByVal objCheckObject As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.CScan, ByVal objDefObject As Objects.DevicePermanentSetting.CScan) As Boolean

        ' There is one loop counter per list section, and each is used only in its own For loop.
        Dim i, ii, iii, iiii As Integer

        ' 返すエラーリストの初期化
        ErrorLists.Clear()

        ' Inside this With, leading-dot members belong to the settings being checked, while the
        ' definition side is always written out in full through objDefObject. objDefObject, its
        ' nested info objects, and the ScanFunction and ScanDefault members are used without a
        ' Nothing test, so a Nothing there raises NullReferenceException instead of producing an
        ' error item.
        With objCheckObject

            ' A missing list is treated as an empty one: "0" is tested against the defined
            ' ArraySize. A definition that accepts zero entries therefore also accepts Nothing.
            If IsNothing(.ContentSettingList) Then
                If Not chkDefineItem("0", objDefObject.ContentInfoList.ArraySize) Then
                    setErrorItem(Fixed.SCAN.ContentInfoList_ArraySize)
                End If
            Else
                ' The count is passed as text; for example, three entries are tested as "3"
                ' against ArraySize. If the size check fails, no element is examined, so a list of
                ' the wrong length produces one ArraySize error and no element errors. A count of
                ' 0 that passes leads to For 0 To -1, which runs no iterations.
                If Not chkDefineItem(.ContentSettingList.Count.ToString, objDefObject.ContentInfoList.ArraySize) Then
                    setErrorItem(Fixed.SCAN.ContentInfoList_ArraySize)
                Else
                    ' Every position is tested against the single ContentInfo definition, so all
                    ' elements share the same rules for ContentNo, Entry and Content.
                    For i = 0 To .ContentSettingList.Count - 1
                        With .ContentSettingList(i)
                            ' The three checks are independent. An element whose ContentNo and
                            ' Content both fail yields two errors, each set with ErrorArrayPoint
                            ' equal to the element's zero-based position i just before
                            ' setErrorItem is called.
                            If Not chkDefineItem(.ContentNo, objDefObject.ContentInfoList.ContentInfo.ContentNo) Then
                                ErrorArrayPoint = i
                                setErrorItem(Fixed.SCAN.ContentInfoList_ContentInfo_ContentNo)
                            End If
                            If Not chkDefineItem(.Entry, objDefObject.ContentInfoList.ContentInfo.Entry) Then
                                ErrorArrayPoint = i
                                setErrorItem(Fixed.SCAN.ContentInfoList_ContentInfo_Entry)
                            End If
                            If Not chkDefineItem(.Content, objDefObject.ContentInfoList.ContentInfo.Content) Then
                                ErrorArrayPoint = i
                                setErrorItem(Fixed.SCAN.ContentInfoList_ContentInfo_Content)
                            End If
                        End With
                    Next
                End If
            End If

            ' The subject list follows the same rules as the content list: a Nothing list is
            ' tested as "0", and a size mismatch skips the element checks.
            If IsNothing(.SubjectSettingList) Then
                If Not chkDefineItem("0", objDefObject.SubjectInfoList.ArraySize) Then
                    setErrorItem(Fixed.SCAN.SubjectInfoList_ArraySize)
                End If
            Else
                If Not chkDefineItem(.SubjectSettingList.Count.ToString, objDefObject.SubjectInfoList.ArraySize) Then
                    setErrorItem(Fixed.SCAN.SubjectInfoList_ArraySize)
                Else
                    ' Each subject element is tested against the one SubjectInfo definition for
                    ' SubjectNo, Entry and SubjectTitle, and each failing field adds its own
                    ' error.
                    For ii = 0 To .SubjectSettingList.Count - 1
                        With .SubjectSettingList(ii)
                            If Not chkDefineItem(.SubjectNo, objDefObject.SubjectInfoList.SubjectInfo.SubjectNo) Then
                                setErrorItem(Fixed.SCAN.SubjectInfoList_SubjectInfo_SubjectNo)
                            End If
                            If Not chkDefineItem(.Entry, objDefObject.SubjectInfoList.SubjectInfo.Entry) Then
                                setErrorItem(Fixed.SCAN.SubjectInfoList_SubjectInfo_Entry)
                            End If
                            If Not chkDefineItem(.SubjectTitle, objDefObject.SubjectInfoList.SubjectInfo.SubjectTitle) Then
                                setErrorItem(Fixed.SCAN.SubjectInfoList_SubjectInfo_SubjectTitle)
                            End If
                        End With
                    Next
                End If
            End If

            ' The prefix list uses the same size-then-elements order, with "0" standing for a
            ' Nothing list.
            If IsNothing(.PrefixSettingList) Then
                If Not chkDefineItem("0", objDefObject.PrefixInfoList.ArraySize) Then
                    setErrorItem(Fixed.SCAN.PrefixInfoList_ArraySize)
                End If
            Else
                If Not chkDefineItem(.PrefixSettingList.Count.ToString, objDefObject.PrefixInfoList.ArraySize) Then
                    setErrorItem(Fixed.SCAN.PrefixInfoList_ArraySize)
                Else
                    ' Each prefix element is tested for Index and Prefix. ErrorArrayPoint receives
                    ' the zero-based position iii before each failing field is recorded.
                    For iii = 0 To .PrefixSettingList.Count - 1
                        With .PrefixSettingList(iii)
                            If Not chkDefineItem(.Index, objDefObject.PrefixInfoList.PrefixInfo.Index) Then
                                ErrorArrayPoint = iii
                                setErrorItem(Fixed.SCAN.PrefixInfoList_PrefixInfo_Index)
                            End If
                            If Not chkDefineItem(.Prefix, objDefObject.PrefixInfoList.PrefixInfo.Prefix) Then
                                ErrorArrayPoint = iii
                                setErrorItem(Fixed.SCAN.PrefixInfoList_PrefixInfo_Prefix)
                            End If
                        End With
                    Next
                End If
            End If

            ' The suffix list mirrors the prefix section exactly, using SuffixInfo for the
            ' definitions.
            If IsNothing(.SuffixSettingList) Then
                If Not chkDefineItem("0", objDefObject.SuffixInfoList.ArraySize) Then
                    setErrorItem(Fixed.SCAN.SuffixInfoList_ArraySize)
                End If
            Else
                If Not chkDefineItem(.SuffixSettingList.Count.ToString, objDefObject.SuffixInfoList.ArraySize) Then
                    setErrorItem(Fixed.SCAN.SuffixInfoList_ArraySize)
                Else
                    ' Each suffix element is tested for Index and Suffix, and ErrorArrayPoint is
                    ' set to iiii before each error is recorded.
                    For iiii = 0 To .SuffixSettingList.Count - 1
                        With .SuffixSettingList(iiii)
                            If Not chkDefineItem(.Index, objDefObject.SuffixInfoList.SuffixInfo.Index) Then
                                ErrorArrayPoint = iiii
                                setErrorItem(Fixed.SCAN.SuffixInfoList_SuffixInfo_Index)
                            End If
                            If Not chkDefineItem(.Suffix, objDefObject.SuffixInfoList.SuffixInfo.Suffix) Then
                                ErrorArrayPoint = iiii
                                setErrorItem(Fixed.SCAN.SuffixInfoList_SuffixInfo_Suffix)
                            End If
                        End With
                    Next
                End If
            End If

            ' Only PanelLockTimeOut is checked under RealTwainDefault. The definition side reaches
            ' it through FunctionInfo, whereas the checked side uses ScanFunction, so the two
            ' object trees name this branch differently.
            With .ScanFunction
                With .RealTwainDefault
                    If Not chkDefineItem(.PanelLockTimeOut, objDefObject.FunctionInfo.RealTwainDefault.PanelLockTimeOut) Then
                        setErrorItem(Fixed.SCAN.Function_RealTwainDefault_PanelLockTimeOut)
                    End If

                End With
            End With

            ' The e-mail defaults' SubjectNo and ContentNo are checked only against their own
            ' definition entries. They are not compared here with the subject or content lists
            ' checked above.
            With .ScanDefault
                With .SendDetailMode
                    With .Email
                        If Not chkDefineItem(.SubjectNo, objDefObject.ScanDefault.SendDetailMode.Email.SubjectNo) Then
                            setErrorItem(Fixed.SCAN.ScanDefault_SendDetailMode_Email_SubjectNo)
                        End If
                        If Not chkDefineItem(.ContentNo, objDefObject.ScanDefault.SendDetailMode.Email.ContentNo) Then
                            setErrorItem(Fixed.SCAN.ScanDefault_SendDetailMode_Email_ContentNo)
                        End If
                    End With
                End With
            End With

            ' The two top-level compression settings are checked last and do not touch
            ' ErrorArrayPoint.
            If Not chkDefineItem(.CompressMono, objDefObject.CompressMono) Then
                setErrorItem(Fixed.SCAN.CompressMono)
            End If
            If Not chkDefineItem(.CompressJpeg, objDefObject.CompressJpeg) Then
                setErrorItem(Fixed.SCAN.CompressJpeg)
            End If

        End With

        ' Because ErrorLists was cleared at the start, this count reflects only the failures found
        ' in this call.
        If ErrorLists.Count > 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Runs the same checks in the same order but returns False at the first failure, with that
    ''' field's identifier in ErrorItem_SCAN. It neither clears nor adds to ErrorLists. Order
    ''' decides what is reported: if both the content list size and CompressJpeg are wrong, only
    ''' ContentInfoList_ArraySize is reported.
    ''' </summary>
    Public Shared Function Valid(ByVal objCheckObject As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.CScan, ByVal objDefObject As Objects.DevicePermanentSetting.CScan) As Boolean

        ' These loop counters play the same role as in Valids, one per list section.
        Dim i, ii, iii, iiii As Integer

        With objCheckObject

            ' As in Valids, a Nothing list is tested as a count of "0" against the defined
            ' ArraySize.
            If IsNothing(.ContentSettingList) Then
                If Not chkDefineItem("0", objDefObject.ContentInfoList.ArraySize) Then
                    ErrorItem_SCAN = Fixed.SCAN.ContentInfoList_ArraySize
                    Return False
                End If
            Else
                ' A wrong count returns before any element is examined, so ErrorArrayPoint is not
                ' assigned for size errors.
                If Not chkDefineItem(.ContentSettingList.Count.ToString, objDefObject.ContentInfoList.ArraySize) Then
                    ErrorItem_SCAN = Fixed.SCAN.ContentInfoList_ArraySize
                    Return False
                Else
                    ' The loop ends the call at the first failing field of the first failing
                    ' element. For example, a bad Entry at position 2 sets ErrorArrayPoint to 2
                    ' and returns, so that element's Content and all later elements go unchecked.
                    For i = 0 To .ContentSettingList.Count - 1
                        With .ContentSettingList(i)
                            If Not chkDefineItem(.ContentNo, objDefObject.ContentInfoList.ContentInfo.ContentNo) Then
                                ErrorItem_SCAN = Fixed.SCAN.ContentInfoList_ContentInfo_ContentNo
                                ErrorArrayPoint = i
                                Return False
                            End If
                            If Not chkDefineItem(.Entry, objDefObject.ContentInfoList.ContentInfo.Entry) Then
                                ErrorItem_SCAN = Fixed.SCAN.ContentInfoList_ContentInfo_Entry
                                ErrorArrayPoint = i
                                Return False
                            End If
                            If Not chkDefineItem(.Content, objDefObject.ContentInfoList.ContentInfo.Content) Then
                                ErrorItem_SCAN = Fixed.SCAN.ContentInfoList_ContentInfo_Content
                                ErrorArrayPoint = i
                                Return False
                            End If
                        End With
                    Next
                End If
            End If

            If IsNothing(.SubjectSettingList) Then
                If Not chkDefineItem("0", objDefObject.SubjectInfoList.ArraySize) Then
                    ErrorItem_SCAN = Fixed.SCAN.SubjectInfoList_ArraySize
                    Return False
                End If
            Else
                If Not chkDefineItem(.SubjectSettingList.Count.ToString, objDefObject.SubjectInfoList.ArraySize) Then
                    ErrorItem_SCAN = Fixed.SCAN.SubjectInfoList_ArraySize
                    Return False
                Else
                    ' In this function, each subject element failure also stores ii in
                    ' ErrorArrayPoint before returning.
                    For ii = 0 To .SubjectSettingList.Count - 1
                        With .SubjectSettingList(ii)
                            If Not chkDefineItem(.SubjectNo, objDefObject.SubjectInfoList.SubjectInfo.SubjectNo) Then
                                ErrorItem_SCAN = Fixed.SCAN.SubjectInfoList_SubjectInfo_SubjectNo
                                ErrorArrayPoint = ii
                                Return False
                            End If
                            If Not chkDefineItem(.Entry, objDefObject.SubjectInfoList.SubjectInfo.Entry) Then
                                ErrorItem_SCAN = Fixed.SCAN.SubjectInfoList_SubjectInfo_Entry
                                ErrorArrayPoint = ii
                                Return False
                            End If
                            If Not chkDefineItem(.SubjectTitle, objDefObject.SubjectInfoList.SubjectInfo.SubjectTitle) Then
                                ErrorItem_SCAN = Fixed.SCAN.SubjectInfoList_SubjectInfo_SubjectTitle
                                ErrorArrayPoint = ii
                                Return False
                            End If
                        End With
                    Next
                End If
            End If

            ' The prefix checks are reached only if the content and subject sections both passed
            ' completely.
            If IsNothing(.PrefixSettingList) Then
                If Not chkDefineItem("0", objDefObject.PrefixInfoList.ArraySize) Then
                    ErrorItem_SCAN = Fixed.SCAN.PrefixInfoList_ArraySize
                    Return False
                End If
            Else
                If Not chkDefineItem(.PrefixSettingList.Count.ToString, objDefObject.PrefixInfoList.ArraySize) Then
                    ErrorItem_SCAN = Fixed.SCAN.PrefixInfoList_ArraySize
                    Return False
                Else
                    For iii = 0 To .PrefixSettingList.Count - 1
                        With .PrefixSettingList(iii)
                            ' In the prefix loop, Index is tested before Prefix, so an element
                            ' failing both reports only PrefixInfoList_PrefixInfo_Index.
                            If Not chkDefineItem(.Index, objDefObject.PrefixInfoList.PrefixInfo.Index) Then
                                ErrorItem_SCAN = Fixed.SCAN.PrefixInfoList_PrefixInfo_Index
                                ErrorArrayPoint = iii
                                Return False
                            End If
                            If Not chkDefineItem(.Prefix, objDefObject.PrefixInfoList.PrefixInfo.Prefix) Then
                                ErrorItem_SCAN = Fixed.SCAN.PrefixInfoList_PrefixInfo_Prefix
                                ErrorArrayPoint = iii
                                Return False
                            End If
                        End With
                    Next
                End If
            End If

            ' The suffix checks are reached only when all three earlier lists passed.
            If IsNothing(.SuffixSettingList) Then
                If Not chkDefineItem("0", objDefObject.SuffixInfoList.ArraySize) Then
                    ErrorItem_SCAN = Fixed.SCAN.SuffixInfoList_ArraySize
                    Return False
                End If
            Else
                If Not chkDefineItem(.SuffixSettingList.Count.ToString, objDefObject.SuffixInfoList.ArraySize) Then
                    ErrorItem_SCAN = Fixed.SCAN.SuffixInfoList_ArraySize
                    Return False
                Else
                    For iiii = 0 To .SuffixSettingList.Count - 1
                        With .SuffixSettingList(iiii)
                            ' In the suffix loop, Index is tested before Suffix, and the failing
                            ' position goes into ErrorArrayPoint.
                            If Not chkDefineItem(.Index, objDefObject.SuffixInfoList.SuffixInfo.Index) Then
                                ErrorItem_SCAN = Fixed.SCAN.SuffixInfoList_SuffixInfo_Index
                                ErrorArrayPoint = iiii
                                Return False
                            End If
                            If Not chkDefineItem(.Suffix, objDefObject.SuffixInfoList.SuffixInfo.Suffix) Then
                                ErrorItem_SCAN = Fixed.SCAN.SuffixInfoList_SuffixInfo_Suffix
                                ErrorArrayPoint = iiii
                                Return False
                            End If
                        End With
                    Next
                End If
            End If

            ' From here on, failures set only ErrorItem_SCAN. ErrorArrayPoint keeps whatever value
            ' it already had, so it carries meaning only alongside a list-element identifier.
            With .ScanFunction
                With .RealTwainDefault
                    If Not chkDefineItem(.PanelLockTimeOut, objDefObject.FunctionInfo.RealTwainDefault.PanelLockTimeOut) Then
                        ErrorItem_SCAN = Fixed.SCAN.Function_RealTwainDefault_PanelLockTimeOut
                        Return False
                    End If

                End With
            End With

            With .ScanDefault
                With .SendDetailMode
                    ' SubjectNo is tested before ContentNo, so when both e-mail defaults fail,
                    ' only the subject identifier is reported.
                    With .Email
                        If Not chkDefineItem(.SubjectNo, objDefObject.ScanDefault.SendDetailMode.Email.SubjectNo) Then
                            ErrorItem_SCAN = Fixed.SCAN.ScanDefault_SendDetailMode_Email_SubjectNo
                            Return False
                        End If
                        If Not chkDefineItem(.ContentNo, objDefObject.ScanDefault.SendDetailMode.Email.ContentNo) Then
                            ErrorItem_SCAN = Fixed.SCAN.ScanDefault_SendDetailMode_Email_ContentNo
                            Return False
                        End If
                    End With
                End With
            End With

            ' The compression settings are the last checks, so a failure here means every earlier
            ' field passed.
            If Not chkDefineItem(.CompressMono, objDefObject.CompressMono) Then
                ErrorItem_SCAN = Fixed.SCAN.CompressMono
                Return False
            End If
            If Not chkDefineItem(.CompressJpeg, objDefObject.CompressJpeg) Then
                ErrorItem_SCAN = Fixed.SCAN.CompressJpeg
                Return False
            End If

        End With

        ' Reached only after every check above has passed.
        Return True

    End Function
End Class
End Namespace
