' Shared helpers for lists of CAbbr address records, working only through their arguments and
' ByRef outputs. Import validation runs Validator on each filled record and flags failures as
' Error, which DataCount then counts apart from filled and empty slots. For pasting,
' GetPasteEnableData keeps only the clipboard records the local device supports, and AddressAbbr
' places such records into free numbered slots. LinkCancelToGroupAndProgram asks the user, then
' removes an edited record from group entries and program keys that no longer match its send
' group, which GetSendGroupType derives from the send mode text. The SUBITEM constants tie list
' view columns to fixed subitem positions.
Option Explicit On 
Option Strict On

Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.Library.Combo
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports AddressData = DRADEVIO.bt.psa.v2.DataObject.Device.Address

Namespace Utility
    ''' <summary>
    ''' Every member is Shared and the only other members are constants, so callers use the class
    ''' without creating an instance.
    ''' </summary>
    Public Class CAbbr
        Inherits Define.CommonBase

        ''' <summary>
        ''' Returns True only when strErrorResource ends empty. The mode-specific checks run first,
        ''' and the general object validation runs only if they left no error, so the first error
        ''' found is the one reported.
        ''' </summary>
        Public Shared Function Validator(ByVal objAbbr As AddressData.CAbbr, ByRef strErrorResource As String, ByVal strUseBoxID As String) As Boolean
            ' The caller may pass a variable still holding an earlier error (ImportDataValidator
            ' reuses one across its loop), so it is cleared before any check.
            strErrorResource = ""
            
            ' Send modes other than Box and Ftp get no mode-specific check and go straight to the
            ' object validation.
            Select Case objAbbr.WhatIsMySendMode
                Case CEnumDefine.SendModeType.Box
                    ' The Box check is skipped when no box id text is given. Otherwise the text is
                    ' converted with CBool, so it must be something CBool accepts, such as "True",
                    ' "False" or a number, or the conversion throws.
                    If strUseBoxID <> "" Then
                        CValidateError.CheckNeccesaryBox(objAbbr.SendConfiguration.AddressInfo, strErrorResource, CBool(strUseBoxID))
                    End If
                Case CEnumDefine.SendModeType.Ftp
                    'ポート番号チェック
                    CValidateError.CheckPortNumberFtp(objAbbr.SendConfiguration.AddressInfo, strErrorResource, Define.Validater.DefAddress_Abbr.SendConfiguration.AddressInfo.FtpServerMode.PortNo)
            End Select

            'オブジェクトValidater
            If strErrorResource = "" Then
                If Not Define.Validater.Execute(objAbbr) Then
                    ' After Execute fails, the validator's error status and format pattern are
                    ' turned into the resource text the caller shows.
                    strErrorResource = CValidateError.ToResource(Define.Validater.ErrorStatus, Define.Validater.ErrorFormatPatternValue)
                End If
            End If

            ' Success depends only on whether any step wrote error text.
            If strErrorResource = "" Then
                Return True
            Else
                Return False
            End If
        End Function


        ''' <summary>
        ''' インポートファイルの項目チェック
        ''' </summary>
        ''' <param name="objAbbrCollection">チェック対象</param>
        ''' <param name="sUseBoxID">使用するBOXID</param>
        ''' <remarks></remarks>
        Public Shared Sub ImportDataValidator(ByVal objAbbrCollection As CAbbrCollection, ByVal sUseBoxID As String)

            Dim objAbbr As AddressData.CAbbr
            Dim strErrorResource As String = ""

            ' Only records with IsEntry are checked, and a failing record has its EditFlag set to
            ' Error. Passing records keep their flag, and the error text is thrown away, so the
            ' flag is the only trace of a failure.
            For Each objAbbr In objAbbrCollection
                With objAbbr
                    If .IsEntry Then
                        ' One error variable serves every iteration, which is safe because
                        ' Validator clears it at its start.
                        If Not CAbbr.Validator(objAbbr, strErrorResource, sUseBoxID) Then
                            .EditFlag = CEnumDefine.EEditFlag.Error
                        End If
                    End If
                End With
            Next

        End Sub


        ''' <summary>
        ''' アイテムごとのデータ変換
        ''' </summary>
        ''' <param name="objAbbrCollection"></param>
        ''' <remarks></remarks>
        Public Shared Sub ConvertItemData(ByVal objAbbrCollection As CAbbrCollection)
            Dim objAbbr As AddressData.CAbbr

            ' Search keys in the fixed set tested by IsJapaneseSearchKey are replaced with "Other"
            ' and all others are left alone. For example, "Ka" becomes "Other" and "Other" stays
            ' "Other". GetPasteEnableData calls this outside the EUR market area.
            For Each objAbbr In objAbbrCollection
                If IsJapaneseSearchKey(objAbbr) = True Then
                    objAbbr.SearchKey = "Other"
                End If
            Next
        End Sub

        ''' <summary>
        ''' 日本語表示されるサーチキーか判定する
        ''' </summary>
        ''' <param name="objAbbr">判定をしたいAbbr</param>
        ''' <returns>true:表示されない文字 ／ false:表示される文字</returns>
        ''' <remarks></remarks>
        Private Overloads Shared Function IsJapaneseSearchKey(ByVal objAbbr As AddressData.CAbbr) As Boolean
            ' This is an exact match against ten literal key names, and any other text, including
            ' an empty string, returns False.
            Select Case objAbbr.SearchKey
                Case "Aa", "Ka", "Sa", "Ta", "Na", "Ha", "Ma", "Ya", "RaWa", "Ascii"
                    Return True
                Case Else
                    Return False
            End Select
        End Function


        ''' <summary>
        ''' 指定データを件数をカウント
        ''' </summary>
        ''' <param name="objAbbrCollection"></param>
        ''' <param name="intEntryCount"></param>
        ''' <param name="intEmptyCount"></param>
        ''' <param name="intErrorCount"></param>
        ''' <remarks></remarks>
        Public Shared Sub DataCount(ByVal objAbbrCollection As CAbbrCollection, ByRef intEntryCount As Integer, ByRef intEmptyCount As Integer, ByRef intErrorCount As Integer)

            Dim objAbbr As AddressData.CAbbr

            ' The counts are ByRef outputs, so they are zeroed first and values the caller passes
            ' in never add to the result.
            intEntryCount = 0
            intEmptyCount = 0
            intErrorCount = 0

            ' The empty count is derived after the loop instead of being counted, so every
            ' EditFlag value not matched below ends up in it. For example, 10 records with 4
            ' filled and 1 error give 5 empty.
            For Each objAbbr In objAbbrCollection

                ' Add, Modify and Save count as filled, and Error entries count as errors. None
                ' entries fall into the empty count. For example, 100 slots with 30 filled give 70 empty.
                Select Case objAbbr.EditFlag
                    Case CEnumDefine.EEditFlag.Add, _
                    CEnumDefine.EEditFlag.Modify, _
                    CEnumDefine.EEditFlag.Save
                        intEntryCount += 1               '入力数
                    Case CEnumDefine.EEditFlag.Error
                        intErrorCount += 1
                End Select

            Next

            '未入力数の計算
            intEmptyCount = objAbbrCollection.Count - intEntryCount - intErrorCount

        End Sub


        ''' <summary>
        ''' 送信モードのプルダウンリスト
        ''' </summary>
        ''' <param name="strSendModeList"></param>
        ''' <remarks></remarks>
        Public Shared Sub CreateSendModeList(ByRef strSendModeList() As String,ByVal objParameterInfo As GUI.CParameterInfo, ByVal objDeviceInfo As CDevice)

            ' Mode names are appended in a fixed order (Email, Ftp, Smb, Fax, Ifax, Box), each
            ' only if the parameter info reports support. They are appended after anything already
            ' in the array the caller passes.
            With objParameterInfo
                If .IsSupportEmail(objDeviceInfo) Then
                    AddSendModeList(strSendModeList, "Email")
                End If
                If .IsSupportFtp(objDeviceInfo, "") Then
                    AddSendModeList(strSendModeList, "Ftp")
                End If
                If .IsSupportSmb(objDeviceInfo, "") Then
                    AddSendModeList(strSendModeList, "Smb")
                End If
                If .IsSupportFax(objDeviceInfo, "") Then
                    AddSendModeList(strSendModeList, "Fax")
                End If

                ' Unlike the other checks, Ifax support is asked without the device info.
                If .IsSupportIfax Then
                    AddSendModeList(strSendModeList, "Ifax")
                End If

                If .IsSupportBox(objDeviceInfo) Then
                    AddSendModeList(strSendModeList, "Box")
                End If

            End With

            ' "None" is added unconditionally and last, so the list always has at least one item
            ' and "None" is always its final entry.
            AddSendModeList(strSendModeList, "None")

        End Sub

        'プルダウンリストに追加する処理
        Private Shared Sub AddSendModeList(ByRef strSendModeList() As String, ByVal strSendMode As String)
            ' A Nothing array becomes a one-element array. Otherwise the array grows by one with
            ' ReDim Preserve, which copies it, and the new name goes in the new last slot. For
            ' example, a two-item array has UBound 1, so newCount is 2, the array grows to three
            ' items and the name lands at index 2.
            If strSendModeList Is Nothing Then
                ReDim strSendModeList(0)
                strSendModeList(0) = strSendMode
            Else
                Dim newCount As Integer = UBound(strSendModeList) + 1
                ReDim Preserve strSendModeList(newCount)
                strSendModeList(newCount) = strSendMode
            End If
        End Sub

        ''' <param name="objAbbrCollection"></param>
        ''' <remarks></remarks>
        Public Overloads Shared Function IsEdited(ByVal objAbbrCollection As CAbbrCollection) As Boolean
            ' Delegates to the collection's own IsEdited.
            Return objAbbrCollection.IsEdited
        End Function

        ''' <summary>
        ''' エラー件数チェック処理
        ''' </summary>
        ''' <param name="objAbbrCollection"></param>
        ''' <remarks></remarks>
        Public Overloads Shared Function IsError(ByVal objAbbrCollection As CAbbrCollection) As Boolean
            ' Delegates to the collection's own IsError.
            Return objAbbrCollection.IsError
        End Function


        ''' <summary>
        ''' Listを更新するための処理
        ''' </summary>
        ''' <param name="objFromData"></param>
        ''' <param name="objToData"></param>
        ''' <param name="intEditStartRow"></param>
        ''' <remarks></remarks>
        Public Shared Function AddressAbbr(ByVal objFromData As CAbbrCollection, ByVal objToData As CAbbrCollection, ByVal intEditStartRow As Integer) As Integer
            ' The return value is the number of records placed. It falls short of
            ' objFromData.Count when objToData runs out of free slots, and any leftover source
            ' records are simply not placed.
            AddressAbbr = 0

            Dim i As Integer
            Dim j As Integer

            ' The search resumes just after the last slot filled, so no slot is used twice and
            ' source order is kept in slot order. For example, with a start row of 2, slot 3 in
            ' use and slots 2, 4 and 5 free, the first three records land in 2, 4 and 5.
            Dim intSearchPoint As Integer = intEditStartRow

            For i = 0 To objFromData.Count - 1
                ' Only a slot whose EditFlag is None counts as free. The source record itself is
                ' changed (flag set to Add, AbbrNo taken from the slot) before a copy of it
                ' replaces the slot entry.
                For j = intSearchPoint To objToData.Count - 1
                    '番号テーブルの番号を使用
                    If objToData(j).EditFlag = CEnumDefine.EEditFlag.None Then
                        '追加フラグを立てる
                        objFromData(i).EditFlag = CEnumDefine.EEditFlag.Add

                        '番号の設定
                        objFromData(i).AbbrNo = objToData(j).AbbrNo

                        '新規データに入れる
                        objToData(j) = objFromData(i).Copy

                        '割り当てした事を覚える
                        intSearchPoint = j + 1

                        'ペースト件数
                        AddressAbbr = AddressAbbr + 1

                        Exit For
                    End If
                Next
            Next

        End Function


        ''' <summary>
        ''' These are the subitem indices CreateListColumns gives each column, running 0 to 6, so
        ''' item rows must put their subitems in the same order.
        ''' </summary>
        Public Const SUBITEM_EDIT_MODE As Integer = 0
        Public Const SUBITEM_NUMBER As Integer = 1
        Public Const SUBITEM_NAME As Integer = 2
        Public Const SUBITEM_SEND_MODE As Integer = 3
        Public Const SUBITEM_ADDRESS As Integer = 4
        Public Const SUBITEM_WELL_USE As Integer = 5
        Public Const SUBITEM_SEARCH_KEY As Integer = 6


        ''' <summary>
        ''' 通信Lineコンボボックス用アイテムリスト取得
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetComLineItemList() As ArrayList
            ' Each item pairs a fixed value ("None", "Line1", "Line2") with display text from
            ' resources. "Line1" is the same value GetPasteEnableData writes when a device lacks a
            ' second fax line.
            Dim alItemList As New ArrayList

            With alItemList
                .Add(New CComboBoxListItem("None", CResource.GetResource("CommLine_None", "", "")))
                .Add(New CComboBoxListItem("Line1", CResource.GetResource("CommLine_1", "", "")))
                .Add(New CComboBoxListItem("Line2", CResource.GetResource("CommLine_2", "", "")))
            End With

            Return alItemList
        End Function

        ''' <summary>
        ''' ListColumnsを生成する処理
        ''' </summary>
        ''' <remarks></remarks>
        Public Overloads Shared Function CreateListColumns() As MainControl.CListView.CListColumnCollection

            ' The columns are added in subitem order 0 to 6, each keyed by its SUBITEM constant,
            ' titled from a resource and given a fixed width and alignment.
            Dim collListColumns As New MainControl.CListView.CListColumnCollection()
            With collListColumns
                .Add(New MainControl.CListView.CListColumn(SUBITEM_EDIT_MODE, CResource.GetResource("ListColumn_Status", "", ""), 65, HorizontalAlignment.Left, True))
                .Add(New MainControl.CListView.CListColumn(SUBITEM_NUMBER, CResource.GetResource("ListColumn_No", "", ""), 40, HorizontalAlignment.Center, True))
                .Add(New MainControl.CListView.CListColumn(SUBITEM_NAME, CResource.GetResource("ListColumn_DialName", "", ""), 150, HorizontalAlignment.Left, True))
                .Add(New MainControl.CListView.CListColumn(SUBITEM_SEND_MODE, CResource.GetResource("ListColumn_SendMode", "", ""), 55, HorizontalAlignment.Left, True))
                .Add(New MainControl.CListView.CListColumn(SUBITEM_ADDRESS, CResource.GetResource("ListColumn_Address", "", ""), -2, HorizontalAlignment.Left, True))
                .Add(New MainControl.CListView.CListColumn(SUBITEM_WELL_USE, CResource.GetResource("ListColumn_WellUse", "", ""), 55, HorizontalAlignment.Left, True))
                .Add(New MainControl.CListView.CListColumn(SUBITEM_SEARCH_KEY, CResource.GetResource("ListColumn_SearchKey", "", ""), 55, HorizontalAlignment.Left, True))
            End With

            Return collListColumns
        End Function

        ''' <summary>
        ''' Listに対してColumnsの状態を反映する処理
        ''' </summary>
        ''' <param name="objListColumnCollection"></param>
        ''' <param name="lstView"></param>
        ''' <remarks></remarks>
        Public Overloads Shared Sub ResetListColumns(ByVal objListColumnCollection As MainControl.CListView.CListColumnCollection, ByVal lstView As System.Windows.Forms.ListView)
            Dim Column As MainControl.CListView.CListColumn        'カラム
            'Listに定義してあるカラムをクリア
            With lstView
                ' ListView.Clear removes every item as well as every column, so the caller has to
                ' refill the rows after the columns are rebuilt.
                .Clear()
                For Each Column In objListColumnCollection
                    Column.AddColumn(.Columns)
                Next
            End With
        End Sub


        ''' <summary>
        ''' ペースト可能なデータコレクション
        ''' </summary>
        ''' <param name="objClipDeviceManagementInfo">コピー元デバイス接続情報</param>
        ''' <param name="objClipAbbrCollection">コピーデータ</param>
        ''' <param name="objMyDeviceInfo">自デバイス情報</param>
        ''' <param name="objMyDeviceManagementInfo">自デバイス接続情報</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overloads Shared Function GetPasteEnableData(ByVal objClipDeviceManagementInfo As CDeviceManagementInfo, _
            ByVal objClipAbbrCollection As CAbbrCollection, ByVal objMyDeviceInfo As CDevice, ByVal objMyDeviceManagementInfo As CDeviceManagementInfo) As CAbbrCollection

            ' The result holds copies only, and the clipboard collection is not changed.
            Dim objPasteData As New CAbbrCollection
            Dim objAbbrInfo As AddressData.CAbbr
            Dim objCopyAbbrInfo As AddressData.CAbbr

            For Each objCopyAbbrInfo In objClipAbbrCollection    'Abbrコレクション
                ' This is reset on every pass so that a record skipped by the Select never re-adds
                ' the previous record.
                objAbbrInfo = Nothing

                With objMyDeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.SupportFunction
                    Select Case objCopyAbbrInfo.WhatIsMySendMode

                        Case CEnumDefine.SendModeType.Box
                            ' A Box record is pasted only onto the device it was copied from,
                            ' judged by matching MAC addresses, and Continue For drops it
                            ' otherwise.
                            If (objMyDeviceManagementInfo.MacAddress <> objClipDeviceManagementInfo.MacAddress) Then Continue For

                            objAbbrInfo = objCopyAbbrInfo.Copy  'Boxは画面の将来性を考慮して、すべての項目をコピー可能とする

                        Case CEnumDefine.SendModeType.Fax
                            If Not (.IsSupportFax) Then Continue For

                            ' If the copied fax record names a fixed line instead of automatic and
                            ' this device reports no second fax line, the line is forced to
                            ' "Line1", so for example a Line2 entry becomes Line1.
                            objAbbrInfo = objCopyAbbrInfo.Copy      'コピー

                            '２ラインタイプ機のLine2選択時
                            If Not (objAbbrInfo.FaxConfiguration.FaxCommonMode.CommLine.IsAutoInfo) AndAlso Not (.IsSupportFax2nd) Then
                                'Line1へ
                                objAbbrInfo.FaxConfiguration.FaxCommonMode.CommLine.CommLine = "Line1"
                            End If

                        ' Email records are always pasted, with no support check.
                        Case CEnumDefine.SendModeType.Email
                            objAbbrInfo = objCopyAbbrInfo.Copy      'コピー

                        Case CEnumDefine.SendModeType.Ftp, _
                            CEnumDefine.SendModeType.Smb
                            ' Ftp and Smb records both need scan support on this device.
                            If Not (.IsSupportScan) Then Continue For

                            objAbbrInfo = objCopyAbbrInfo.Copy      'コピー

                        ' Ifax, Abbr, GroupAbbr, UniversalSend and None records leave objAbbrInfo
                        ' as Nothing, so they are never pasted.
                        Case CEnumDefine.SendModeType.Ifax

                        Case CEnumDefine.SendModeType.Abbr

                        Case CEnumDefine.SendModeType.GroupAbbr

                        Case CEnumDefine.SendModeType.UniversalSend

                        Case CEnumDefine.SendModeType.None

                    End Select

                    ' Only records that some case accepted reach the result.
                    If Not (objAbbrInfo Is Nothing) Then
                        objPasteData.Add(objAbbrInfo.Copy)
                    End If
                End With
            Next

            'マーケットエリアによる値の補正
            If objMyDeviceInfo.WhatIsMyMarketArea <> CEnumDefine.MarketAreaType.EUR Then
                ' Outside the EUR market area, pasted search keys from the fixed set are replaced
                ' with "Other".
                CAbbr.ConvertItemData(objPasteData)
            End If

            Return objPasteData
        End Function

        ''' <summary>
        ''' 単体用処理（Abbr->Group,ProgramKey)
        ''' </summary>
        ''' <param name="objEditAbbr"></param>
        ''' <param name="enmOldSendGroupType"></param>
        ''' <param name="objGroupAbbrCollection"></param>
        ''' <param name="objProgramKeyCollection"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function LinkCancelToGroupAndProgram(ByVal objEditAbbr As AddressData.CAbbr, ByVal enmOldSendGroupType As CEnumDefine.SendGroupType, ByVal objGroupAbbrCollection As CGroupAbbrCollection, _
                                                           ByVal objProgramKeyCollection As CProgramKeyCollection, ByVal objParameterInfo As GUI.CParameterInfo) As DialogResult
            Dim enmNewSendGroupType As CEnumDefine.SendGroupType

            ' The new group is derived from the record's current send mode. The old group comes
            ' from the caller, so it must be captured before the record is edited.
            enmNewSendGroupType = GetSendGroupType(objEditAbbr.SendConfiguration.AddressInfo.SendMode)
            '新規追加なら、ほっとく
            If objEditAbbr.EditFlag = CEnumDefine.EEditFlag.None Then
                Return DialogResult.OK
            End If

            '同じメニューグループなら、ほっとく
            If enmNewSendGroupType = enmOldSendGroupType Then
                Return DialogResult.OK
            End If

            Dim intIndex As Integer
            Dim intMaxCount As Integer
            Dim intDeleteIndex As Integer
            Dim objMsgBox As Library.CMessageBox = New Library.CMessageBox(objParameterInfo.MessageBoxTitle)

            '変更された、ユーザーに聞く。
            If objMsgBox.ShowYesNoMsg("Message_ComfirmChangeComMode") = DialogResult.No Then
                Return DialogResult.No

            Else

                'GroupAbbrを処理
                For Each tmpGroupAbbr As AddressData.CGroupAbbr In objGroupAbbrCollection
                    With tmpGroupAbbr
                        If .IsEntry Or .IsError Then
                            ' When the new group is Universal, no group or program key is touched,
                            ' even though the user was asked.
                            If Not enmNewSendGroupType = CEnumDefine.SendGroupType.Universal Then
                                ' Only groups whose own send group differs from the new one are
                                ' affected. For example, if a record moves from Fax to Ftp
                                ' (FileTransfer), a Fax group holding its number loses it, while a
                                ' FileTransfer group keeps it.
                                If .WhatIsMySendGroup <> enmNewSendGroupType Then

                                    '連動元のアドレスブックを含んでいるか、判定する。
                                    intDeleteIndex = -1
                                    intMaxCount = .AbbrNoList.Count
                                    For intIndex = 0 To intMaxCount - 1
                                        ' Both sides are converted to Integer, so numbers stored
                                        ' as different types still compare by value. Only the
                                        ' first match is removed.
                                        If CType(.AbbrNoList(intIndex), Integer) = CType(objEditAbbr.AbbrNo, Integer) Then
                                            '含んでいるなら、連動元のアドレスブックのindex(削除対象)を記録する
                                            intDeleteIndex = intIndex
                                            Exit For
                                        End If
                                    Next

                                    If intDeleteIndex <> -1 Then
                                        '連動元のアドレスブックをグループアドレスから抜く。
                                        .AbbrNoList.RemoveAt(intDeleteIndex)
                                        ' A saved group becomes Modify so that its changed list is
                                        ' treated as an edit. Add and other flags stay as they
                                        ' are.
                                        If .EditFlag = CEnumDefine.EEditFlag.Save Then
                                            .EditFlag = CEnumDefine.EEditFlag.Modify
                                        End If
                                        ' The count is kept equal to the list length after
                                        ' removal. For example, a group holding only this record
                                        ' drops to 0 and is deleted whole below, which also
                                        ' receives the program key collection.
                                        intMaxCount -= 1
                                    End If

                                    'グループアドレスの登録が0件になった場合。
                                    If intMaxCount = 0 Then
                                        'グループアドレス全体をキャンセルすればよい
                                        CGroupAbbr.DeleteGroupAbbr(tmpGroupAbbr, objProgramKeyCollection)
                                    End If
                                End If
                            End If
                        End If
                    End With
                Next

                'ProgramKeyを処理
                For Each tmpProgramKey As AddressData.CProgramKey In objProgramKeyCollection
                    ' A program key is deleted only when it is filled or in error, its send group
                    ' differs from the new non-Universal one, its send mode is Abbr and it points
                    ' at this record's number.
                    With tmpProgramKey
                        '空欄はやらない
                        If .IsEntry Or .IsError Then
                            If Not enmNewSendGroupType = CEnumDefine.SendGroupType.Universal Then
                                If .WhatIsMySendGroup <> enmNewSendGroupType Then
                                    '連動元のアドレスブックを見つけた、削除する。
                                    If .WhatIsMySendMode = CEnumDefine.SendModeType.Abbr AndAlso _
                                       CType(.SendConfiguration.AddressInfo.AbbrNo, Integer) = CType(objEditAbbr.AbbrNo, Integer) Then
                                        ' The program key list view is refreshed once after the
                                        ' loop, not after each deletion.
                                        CProgramKey.DeleteProgramKey(tmpProgramKey)
                                    End If
                                End If
                            End If
                        End If
                    End With
                Next
                'Program Key List View再表示
                objParameterInfo.UpdateListViewByDeleteSpeedDial()
            End If

            '終了
            Return DialogResult.OK
        End Function

        ''' <summary>
        ''' Getmyprogramgroupclass
        ''' </summary>
        ''' <param name="strSendMode"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overloads Shared Function GetSendGroupType(ByVal strSendMode As String) As CEnumDefine.SendGroupType
            Dim enmTmpValue As CEnumDefine.SendGroupType

            ' Ftp and Smb map to FileTransfer and Fax maps to Fax. Every other listed mode,
            ' including the empty string, maps to Universal.
            Select Case strSendMode
                Case ("Email")
                    Return CEnumDefine.SendGroupType.Universal
                Case ("Ftp"), ("Smb")
                    Return CEnumDefine.SendGroupType.FileTransfer
                Case ("Fax")
                    Return CEnumDefine.SendGroupType.Fax
                Case ("Box")
                    Return CEnumDefine.SendGroupType.Universal
                Case ("Ifax")
                    Return CEnumDefine.SendGroupType.Universal
                Case ("Abbr")
                    Return CEnumDefine.SendGroupType.Universal
                Case ("GroupAbbr")
                    Return CEnumDefine.SendGroupType.Universal
                Case ("UniversalSend")
                    Return CEnumDefine.SendGroupType.Universal
                Case ("None")
                    Return CEnumDefine.SendGroupType.Universal
                Case ""
                    Return CEnumDefine.SendGroupType.Universal
            End Select

            ' A send mode not listed above returns the default value of SendGroupType, the enum
            ' value whose number is zero.
            Return enmTmpValue

        End Function

    End Class
End Namespace
