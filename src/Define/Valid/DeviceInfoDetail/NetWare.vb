' Checks a NetWare network setting against its definition object, recording a
' Constant.Fixed.NETWARE key for each field that chkDefineItem rejects and carrying on past
' failures. Four top-level fields and PrintMode are always checked. When the setting is enabled,
' PrintMode selects at most one of two server lists. For that list the element count is first
' compared with the definition's ArraySize, and only a matching count lets every element be
' checked field by field. Element errors set ErrorArrayPoint before they are recorded, so the
' failing position is in place for the error key. The result is True only when ErrorLists is still
' empty.
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid.Check.CommonCheck

Namespace Define.Valid.DeviceInfoDetail

    Public Class NetWare
        Inherits DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid.Check.CommonCheck
        ''' <summary>
        ''' Returns False when any check recorded an error; the details stay in the shared
        ''' ErrorLists, which is cleared at the start of each call.
        ''' </summary>
        Shared Function Valids(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CNetWare, ByVal objDefObject As Define.Objects.DeviceInfoDetail.CNetWare) As Boolean
            Valids = False
            ErrorLists.Clear()

            With objCheckObject
                If Not chkDefineItem(.EnableIpx, objDefObject.EnableIpx) Then setErrorItem(Constant.Fixed.NETWARE.EnableIpx)
                If Not chkDefineItem(.FrameType, objDefObject.FrameType) Then setErrorItem(Constant.Fixed.NETWARE.FrameType)
                If Not chkDefineItem(.EnableAuthenticationSystem, objDefObject.EnableAuthenticationSystem) Then setErrorItem(Constant.Fixed.NETWARE.EnableAuthenticationSystem)
                If Not chkDefineItem(.Enable, objDefObject.Enable) Then setErrorItem(Constant.Fixed.NETWARE.Enable)

                '/// 10. PrintMode
                If Not chkDefineItem(.PrintMode, objDefObject.PrintMode) Then setErrorItem(Constant.Fixed.NETWARE.PrintMode)

                '/// 11. PServer
                If .IsEnable AndAlso (.PrintMode = "PServer") Then
                    ' A missing list is treated as zero entries, so "0" is compared with
                    ' ArraySize. The real count below is turned into text so that both cases hand
                    ' chkDefineItem the same form.
                    If .PServerList Is Nothing Then
                        If Not chkDefineItem("0", objDefObject.PServerList.ArraySize) Then setErrorItem(Constant.Fixed.NETWARE.PServerList_ArraySize)
                    Else
                        ' 正常に配列が取れた場合、それに対する定義の配列の長さをチェックしておく
                        If Not chkDefineItem(.PServerList.Count.ToString, objDefObject.PServerList.ArraySize) Then
                            setErrorItem(Constant.Fixed.NETWARE.PServerList_ArraySize)
                        Else
                            ' Elements are checked only after the count matched; a wrong count
                            ' records one ArraySize error, which never sets ErrorArrayPoint, and
                            ' skips every element check.
                            Dim loopCnt_i As Integer
                            For loopCnt_i = 0 To .PServerList.Count - 1
                                ' Every element is compared with the same single PServer
                                ' definition. Example: with three entries and a bad Name in the
                                ' second, ErrorArrayPoint becomes 1 and PServerList_PServer_Name
                                ' is recorded, and the remaining fields and entries are still
                                ' checked.
                                With .PServerList(loopCnt_i)
                                    If Not chkDefineItem(.Index, objDefObject.PServerList.PServer.Index) Then
                                        ' ErrorArrayPoint is assigned before setErrorItem so the
                                        ' zero-based position is set when the error is recorded.
                                        ErrorArrayPoint = loopCnt_i
                                        setErrorItem(Constant.Fixed.NETWARE.PServerList_PServer_Index)
                                    End If
                                    If Not chkDefineItem(.Mode, objDefObject.PServerList.PServer.Mode) Then
                                        ErrorArrayPoint = loopCnt_i
                                        setErrorItem(Constant.Fixed.NETWARE.PServerList_PServer_Mode)
                                    End If
                                    If Not chkDefineItem(.Name, objDefObject.PServerList.PServer.Name) Then
                                        ErrorArrayPoint = loopCnt_i
                                        setErrorItem(Constant.Fixed.NETWARE.PServerList_PServer_Name)
                                    End If
                                    '-------------------------------
                                    'Passwordの空白はチェックしない
                                    '-------------------------------
                                    If .IsPasswordEnable Then
                                        ' Password is compared only when IsPasswordEnable is True;
                                        ' otherwise no error can come from it, whatever it holds.
                                        If Not chkDefineItem(.Password, objDefObject.PServerList.PServer.Password) Then
                                            ErrorArrayPoint = loopCnt_i
                                            setErrorItem(Constant.Fixed.NETWARE.PServerList_PServer_Password)
                                        End If
                                    End If
                                    If Not chkDefineItem(.FileServer, objDefObject.PServerList.PServer.FileServer) Then
                                        ErrorArrayPoint = loopCnt_i
                                        setErrorItem(Constant.Fixed.NETWARE.PServerList_PServer_FileServer)
                                    End If
                                    If Not chkDefineItem(.Tree, objDefObject.PServerList.PServer.Tree) Then
                                        ErrorArrayPoint = loopCnt_i
                                        setErrorItem(Constant.Fixed.NETWARE.PServerList_PServer_Tree)
                                    End If
                                    If Not chkDefineItem(.Context, objDefObject.PServerList.PServer.Context) Then
                                        ErrorArrayPoint = loopCnt_i
                                        setErrorItem(Constant.Fixed.NETWARE.PServerList_PServer_Context)
                                    End If
                                    If Not chkDefineItem(.QueueScanRate, objDefObject.PServerList.PServer.QueueScanRate) Then
                                        ErrorArrayPoint = loopCnt_i
                                        setErrorItem(Constant.Fixed.NETWARE.PServerList_PServer_QueueScanRate)
                                    End If
                                End With

                            Next loopCnt_i
                        End If
                    End If
                End If

                '/// 12. NPrinter
                If .IsEnable AndAlso (.PrintMode = "NPrinter") Then
                    ' This follows the same pattern as the PServer list: a missing list counts as
                    ' "0" against ArraySize, and only a matching count leads to per-element
                    ' checks. The PServer and NPrinter blocks never both run in one call, because
                    ' PrintMode holds one value.
                    If .NPrinterList Is Nothing Then
                        If Not chkDefineItem("0", objDefObject.NPrinterList.ArraySize) Then setErrorItem(Constant.Fixed.NETWARE.NPrinterList_ArraySize)
                    Else
                        ' 正常に配列が取れた場合、それに対する定義の配列の長さをチェックしておく
                        If Not chkDefineItem(.NPrinterList.Count.ToString, objDefObject.NPrinterList.ArraySize) Then
                            setErrorItem(Constant.Fixed.NETWARE.NPrinterList_ArraySize)
                        Else
                            Dim loopCnt_i As Integer
                            For loopCnt_i = 0 To .NPrinterList.Count - 1
                                ' Each entry's Index, Name and Number are checked against the
                                ' single NPrinter definition, with ErrorArrayPoint set to the
                                ' position before each recorded error.
                                With .NPrinterList(loopCnt_i)
                                    If Not chkDefineItem(.Index, objDefObject.NPrinterList.NPrinter.Index) Then
                                        ErrorArrayPoint = loopCnt_i
                                        setErrorItem(Constant.Fixed.NETWARE.NPrinterList_NPrinter_Index)
                                    End If

                                    If Not chkDefineItem(.Name, objDefObject.NPrinterList.NPrinter.Name) Then
                                        ErrorArrayPoint = loopCnt_i
                                        setErrorItem(Constant.Fixed.NETWARE.NPrinterList_NPrinter_Name)
                                    End If

                                    If Not chkDefineItem(.Number, objDefObject.NPrinterList.NPrinter.Number) Then
                                        ErrorArrayPoint = loopCnt_i
                                        setErrorItem(Constant.Fixed.NETWARE.NPrinterList_NPrinter_Number)
                                    End If
                                End With
                            Next loopCnt_i
                        End If
                    End If
                End If
            End With

            '----------------------------------------------------------------------
            'チェック終了
            '----------------------------------------------------------------------
            If ErrorLists.Count > 0 Then
                'エラー有り
                Return False
            End If

            '正常終了
            Return True
        End Function
    End Class

End Namespace
