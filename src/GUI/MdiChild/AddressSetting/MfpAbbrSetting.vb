Option Explicit On
Option Strict On

Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common

Namespace GUI.MdiChild.AddressSetting
    ''' <summary>
    ''' 短縮ダイヤル一覧画面。行の Tag は AbbrCollection 内の位置を持つ。
    ''' </summary>
    Public Class MfpAbbrSetting
        Inherits AbstractMfpView

        Public Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, ByVal _DeviceInfo As CDevice, ByVal _ParameterInfo As CParameterInfo)
            MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

            InitializeComponent()
            ' myInit runs after InitializeComponent because it styles the designer-created
            ' controls and reads the count label's design-time text.
            myInit()
        End Sub

#Region " フィールド "

        ''' <summary>登録件数・空き件数（GetDataCount で更新）</summary>
        Private myEntryCount As Integer
        ''' <summary>
        ''' Both counts come from Utility.CAbbr.DataCount over the working collection. myEntryCount
        ''' gates the find button, and GetAllEmptyCount returns myEmptyCount as is, so either value
        ''' is only as fresh as the last GetDataCount call.
        ''' </summary>
        Private myEmptyCount As Integer

        Private myMessageBox As CMessageBox

        ''' <summary>
        ''' Suffix for the count label: a space plus the label's design-time text, captured once in
        ''' myInit before GetDataCount overwrites the label.
        ''' </summary>
        Private myItemUnit As String

        ''' <summary>
        ''' Separator placed between the registered count and the collection size in the count
        ''' label.
        ''' </summary>
        Private mySpltUnit As String

#End Region

#Region " 初期化 "

        Private Sub myInit()
            ' Messages shown from this view use the title held in m_ParameterInfo.
            myMessageBox = New CMessageBox(m_ParameterInfo.MessageBoxTitle)

            Library.CFormUtility.SetControlStyle(Me, ToolTip1)
            Library.CFormUtility.SetResourceContext(Me, EditContextMenu)

            ' The list gets the edit context menu and the send-mode image list. Its headers come
            ' from AbbrListColumn, the same list that DispListView and DispListViewItem walk to
            ' fill cells, so headers and cells stay aligned.
            Library.CFormUtility.SetListViewStyle(lstAbbr, EditContextMenu, imgSendMode, True)
            Utility.CAbbr.ResetListColumns(m_ParameterInfo.AbbrListColumn, lstAbbr)

            ' This must read the label before the first GetDataCount replaces its text; after that
            ' the unit text is no longer on the label.
            myItemUnit = Space(1) + Me.lblAbbrItemCount.Text
            mySpltUnit = Space(1) + "/" + Space(1)

            ' Mouse and key releases refresh the button states, because the selection can change
            ' through either.
            AddHandler lstAbbr.MouseUp, AddressOf lstAbbr_MouseUp
            AddHandler lstAbbr.KeyUp, AddressOf lstAbbr_KeyUp
            AddHandler lstAbbr.DoubleClick, AddressOf lstAbbr_DoubleClick
        End Sub

        Private Sub MfpAbbrSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' The first display selects the first row, since blnImport is False.
            DispListView(False)
        End Sub

#End Region

#Region " リストビュー表示 "

        ''' <summary>
        ''' Returns the cell text for one column kind of an entry; an item number not listed here
        ''' gives an empty cell.
        ''' </summary>
        Private Function GetItemData(ByVal objAbbr As CAbbr, ByVal intItemNo As Integer) As String
            Select Case intItemNo
                Case Utility.CAbbr.SUBITEM_EDIT_MODE
                    Return m_ParameterInfo.GetStatusMessage(objAbbr.EditFlag)
                Case Utility.CAbbr.SUBITEM_NUMBER
                    Return objAbbr.DispAbbrNo
                Case Utility.CAbbr.SUBITEM_NAME
                    Return objAbbr.Name
                Case Utility.CAbbr.SUBITEM_SEND_MODE
                    Return m_ParameterInfo.GetSendModeNameSpeedDial(objAbbr.SendConfiguration.AddressInfo.SendMode)
                Case Utility.CAbbr.SUBITEM_ADDRESS
                    Return m_ParameterInfo.GetAddressPhone(objAbbr.SendConfiguration.AddressInfo, Nothing, Nothing)
                Case Utility.CAbbr.SUBITEM_WELL_USE
                    ' Empty slots show nothing in the well-use column rather than a not-set label.
                    If Not objAbbr.IsEntry Then
                        Return ""
                    End If
                    ' The flag is stored as text; "true" in any letter case counts as set, and
                    ' anything else counts as not set.
                    Return m_ParameterInfo.GetWellUse(String.Compare(objAbbr.WellUse, "true", True) = 0)
                Case Utility.CAbbr.SUBITEM_SEARCH_KEY
                    Return m_ParameterInfo.GetSearchKey(objAbbr.SearchKey)
                Case Else
                    Return ""
            End Select
        End Function

        ''' <summary>
        ''' 一覧を作り直す。blnImport が True のとき（取り込み直後）は選択を先頭に戻さない。
        ''' </summary>
        Public Sub DispListView(ByVal blnImport As Boolean)
            Me.Cursor = Cursors.WaitCursor

            With lstAbbr
                ' BeginUpdate and EndUpdate hold back redraws while every row is rebuilt, and
                ' clearing the sorter makes rows appear in collection order.
                .BeginUpdate()
                .Items.Clear()
                .ListViewItemSorter = Nothing

                ' One row is built per slot, empty or registered, so the row count equals the
                ' collection count.
                For intIndex As Integer = 0 To m_DeviceInfo.DeviceData.Address.AbbrCollection.Count - 1
                    Dim objAbbr As CAbbr = m_DeviceInfo.DeviceData.Address.AbbrCollection(intIndex)
                    ' Column 0 always supplies the row's main text. Later columns add a sub-item
                    ' only when visible, so sub-item positions count visible columns only, which
                    ' DispListViewItem relies on.
                    Dim objLVItem As ListViewItem = .Items.Add(GetItemData(objAbbr, m_ParameterInfo.AbbrListColumn(0).ItemNo))
                    For intColumn As Integer = 1 To m_ParameterInfo.AbbrListColumn.Count - 1
                        If m_ParameterInfo.AbbrListColumn(intColumn).ColumnVisible = True Then
                            objLVItem.SubItems.Add(GetItemData(objAbbr, m_ParameterInfo.AbbrListColumn(intColumn).ItemNo))
                        End If
                    Next
                    ' Tag keeps the collection position, so the handlers reach the right entry
                    ' through GetObjectIndex whatever the row's place in the list.
                    objLVItem.Tag = intIndex
                Next
                .EndUpdate()

                ' Items.Clear drops the selection, so outside an import the first row is selected;
                ' after an import no row is selected here.
                If Not blnImport AndAlso .Items.Count > 0 AndAlso .SelectedItems.Count = 0 Then
                    .Items(0).Selected = True
                End If
            End With

            ' Counts are refreshed before button states because SetButtonsEnabled reads
            ' myEntryCount.
            GetDataCount()
            SetButtonsEnabled()

            Me.Cursor = Cursors.Default
        End Sub

        ''' <summary>一行だけ表示し直す</summary>
        Private Sub DispListViewItem(ByVal objListViewItem As ListViewItem)
            ' Rewrites the cells of an existing row in place, so the row must already have one
            ' sub-item per visible column, as DispListView creates them. For example, with columns
            ' 0, 2 and 4 visible, column 2 writes sub-item 1 and column 4 writes sub-item 2.
            Dim objAbbr As CAbbr = GetObject(GetObjectIndex(objListViewItem))
            With objListViewItem.SubItems
                Dim intSubItemIndex As Integer = 0
                .Item(intSubItemIndex).Text = GetItemData(objAbbr, m_ParameterInfo.AbbrListColumn(0).ItemNo)
                For intColumn As Integer = 1 To m_ParameterInfo.AbbrListColumn.Count - 1
                    If m_ParameterInfo.AbbrListColumn(intColumn).ColumnVisible = True Then
                        intSubItemIndex += 1
                        .Item(intSubItemIndex).Text = GetItemData(objAbbr, m_ParameterInfo.AbbrListColumn(intColumn).ItemNo)
                    End If
                Next
            End With
        End Sub

#End Region

#Region " Abbrの操作用関数 "

        Private Function GetObject(ByVal intObjectIndex As Integer) As CAbbr
            ' This is the working collection, which the edit, delete and paste handlers change.
            Return m_DeviceInfo.DeviceData.Address.AbbrCollection(intObjectIndex)
        End Function

        Private Function GetOriginalInfo(ByVal intObjectIndex As Integer) As CAbbr
            ' Reads the same position in DeviceDataB02, which the edit and delete handlers treat
            ' as the slot's state on the device; both collections must share positions.
            Return m_DeviceInfo.DeviceDataB02.Address.AbbrCollection(intObjectIndex)
        End Function

        Private Function GetObjectIndex(ByVal objListViewItem As ListViewItem) As Integer
            Return CInt(objListViewItem.Tag)
        End Function

#End Region

#Region " 取り込み用の行情報 "

        ''' <summary>一覧全体の空き件数</summary>
        Public Function GetAllEmptyCount() As Integer
            ' Returns the value from the last GetDataCount, not a fresh count.
            Return myEmptyCount
        End Function

        ''' <summary>選択行から末尾までの空き件数（選択なしは全体）</summary>
        Public Function GetLaterEmptyCount() As Integer
            ' Counts by list row from the topmost selected row to the end; with no selection,
            ' GetSelectRow gives -1 and Math.Max starts at row 0. Example: with ten rows, row 7
            ' selected and registered, and rows 8 and 9 empty, the result is 2.
            Dim intCount As Integer = 0
            For intIndex As Integer = Math.Max(GetSelectRow(), 0) To lstAbbr.Items.Count - 1
                If Not GetObject(GetObjectIndex(lstAbbr.Items(intIndex))).IsEntry Then
                    intCount += 1
                End If
            Next
            Return intCount
        End Function

        ''' <summary>先頭の選択行（選択なしは -1）</summary>
        Public Function GetSelectRow() As Integer
            ' SelectedIndices is in list order, so index 0 is the topmost selected row.
            If lstAbbr.SelectedIndices.Count = 0 Then
                Return -1
            End If
            Return lstAbbr.SelectedIndices(0)
        End Function

        ''' <summary>フォーカス行（なしは -1）</summary>
        Public Function GetFocusRow() As Integer
            ' The focused row can differ from the selected ones.
            If lstAbbr.FocusedItem Is Nothing Then
                Return -1
            End If
            Return lstAbbr.FocusedItem.Index
        End Function

        ''' <summary>指定行を選択してフォーカスを置く</summary>
        Public Sub SetFocusRow(ByVal intTargetRow As Integer)
            ' Clears other selections first so only the target row ends up selected; the index
            ' must be in range or the Items indexer throws.
            lstAbbr.SelectedItems.Clear()
            With lstAbbr.Items(intTargetRow)
                .Selected = True
                .Focused = True
                .EnsureVisible()
            End With
            ' Refreshed here because a selection made in code passes through neither the MouseUp
            ' nor the KeyUp handler.
            SetButtonsEnabled()
        End Sub

#End Region

#Region " ボタン制御 "

        Public Sub SetButtonsEnabled()
            ' Counts the selected rows that hold registered entries; delete and copy need at least
            ' one, while edit needs exactly one selected row of any kind.
            Dim intSelected As Integer = lstAbbr.SelectedItems.Count
            Dim intEntrySelected As Integer = 0
            For intIndex As Integer = 0 To intSelected - 1
                If GetObject(GetObjectIndex(lstAbbr.SelectedItems(intIndex))).IsEntry Then
                    intEntrySelected += 1
                End If
            Next

            SetEnabledEditButton(intSelected = 1)
            SetEnabledDeleteButton(intEntrySelected > 0)
            SetEnabledCopyButton(intEntrySelected > 0)
            ' Paste also needs something on the parent window's clipboard and at least one empty
            ' slot at or below the selected row, the range the paste fills.
            SetEnabledPasteButton(intSelected = 1 AndAlso m_ParameterInfo.FDeviceView.ClipBoardCountAbbr() > 0 AndAlso GetLaterEmptyCount() > 0)
            ' Find depends on myEntryCount, so GetDataCount must have run first.
            SetEnabledFindButton(myEntryCount > 0)
        End Sub

        ''' <summary>
        ''' Each SetEnabled helper keeps the panel button, the context menu item and the parent
        ''' window's menu item in step.
        ''' </summary>
        Private Sub SetEnabledEditButton(ByVal blnEnabled As Boolean)
            btnEdit_AcsD.Enabled = blnEnabled
            ctmEdit.Enabled = blnEnabled
            m_ParameterInfo.FDeviceView.mnuEditModify.Enabled = blnEnabled
        End Sub

        Private Sub SetEnabledDeleteButton(ByVal blnEnabled As Boolean)
            btnDelete_Acs.Enabled = blnEnabled
            ctmRemove.Enabled = blnEnabled
            m_ParameterInfo.FDeviceView.mnuEditRemove.Enabled = blnEnabled
        End Sub

        Private Sub SetEnabledCopyButton(ByVal blnEnabled As Boolean)
            btnCopy_Acs.Enabled = blnEnabled
            ctmCopy.Enabled = blnEnabled
            m_ParameterInfo.FDeviceView.mnuEditCopy.Enabled = blnEnabled
        End Sub

        Private Sub SetEnabledPasteButton(ByVal blnEnabled As Boolean)
            btnPaste_Acs.Enabled = blnEnabled
            ctmPaste.Enabled = blnEnabled
            m_ParameterInfo.FDeviceView.mnuEditPaste.Enabled = blnEnabled
        End Sub

        Private Sub SetEnabledFindButton(ByVal blnEnabled As Boolean)
            btnFind_AcsD.Enabled = blnEnabled
            ctmSearch.Enabled = blnEnabled
            m_ParameterInfo.FDeviceView.mnuEditSearch.Enabled = blnEnabled
        End Sub

#End Region

#Region " 編集、削除、コピー、貼り付け、検索 "

        Private Sub btnEdit_AcsD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit_AcsD.Click
            ' Double-click and the context menu also arrive here, so an empty or multiple
            ' selection is ignored.
            If lstAbbr.SelectedItems.Count <> 1 Then
                Return
            End If
            ' The collection index is read once from the row's Tag and reused after the dialog
            ' closes.
            Dim intIndex As Integer = GetObjectIndex(lstAbbr.SelectedItems(0))
            Dim objForm As New Setting.Address.SpeedDial.FSingleEdit(m_ParameterInfo, m_DeviceInfo)

            With objForm
                ' The dialog gets copies, so cancelling leaves the working entry unchanged; the
                ' device-side entry is passed as OriginalAbbr.
                .EditAbbr = GetObject(intIndex).Copy
                .OriginalAbbr = GetOriginalInfo(intIndex).Copy

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Unchanged from the device keeps the device's flag; otherwise a slot that was
                    ' registered on the device is modified and an empty one is added.
                    If .EditAbbr.Equals(GetOriginalInfo(intIndex)) Then
                        .EditAbbr.EditFlag = GetOriginalInfo(intIndex).EditFlag
                    ElseIf GetOriginalInfo(intIndex).IsEntry Then
                        .EditAbbr.EditFlag = CEnumDefine.EEditFlag.Modify
                    Else
                        .EditAbbr.EditFlag = CEnumDefine.EEditFlag.Add
                    End If
                    ' The edited copy replaces the slot at the same position, so the row's Tag
                    ' stays valid; counts are updated before the row is redrawn.
                    m_DeviceInfo.DeviceData.Address.AbbrCollection(intIndex) = .EditAbbr
                    GetDataCount()
                    DispListViewItem(lstAbbr.SelectedItems(0))
                End If
            End With
            ' The form is disposed whether the dialog ended with OK or not.
            objForm.Dispose()

            SetButtonsEnabled()
            lstAbbr.Focus()
            ' The tree is refreshed after every close of the dialog, edited or not.
            m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
        End Sub

        Private Sub btnDelete_Acs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete_Acs.Click
            ' Nothing changes unless the user answers Yes.
            If myMessageBox.ShowYesNoMsg("Message_DeleteAddressItem") <> Windows.Forms.DialogResult.Yes Then
                Return
            End If

            For intListIndex As Integer = 0 To lstAbbr.SelectedItems.Count - 1
                Dim intIndex As Integer = GetObjectIndex(lstAbbr.SelectedItems(intListIndex))
                Dim objAbbr As CAbbr = GetObject(intIndex)
                ' Empty slots in the selection are skipped, so selecting only empty rows changes
                ' nothing.
                If objAbbr.IsEntry Then
                    ' A slot registered on the device is deleted there on write; one added here
                    ' only becomes empty again.
                    If GetOriginalInfo(intIndex).IsEntry Then
                        objAbbr.EditFlag = CEnumDefine.EEditFlag.Delete
                    Else
                        objAbbr.EditFlag = CEnumDefine.EEditFlag.None
                    End If
                    ' The entry object is reset with SetDefault and stays in the collection, so
                    ' its row is redrawn rather than removed.
                    objAbbr.SetDefault(False)
                    DispListViewItem(lstAbbr.SelectedItems(intListIndex))
                End If
            Next

            GetDataCount()
            SetButtonsEnabled()
            lstAbbr.Focus()
            m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
        End Sub

        Private Sub btnCopy_Acs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy_Acs.Click
            ' Only registered entries are copied, each as its own copy, so later edits to the
            ' working data leave the copied set unchanged; the set goes to the parent window's
            ' clipboard.
            Dim objCopyCollection As New CAbbrCollection
            For intListIndex As Integer = 0 To lstAbbr.SelectedItems.Count - 1
                Dim objAbbr As CAbbr = GetObject(GetObjectIndex(lstAbbr.SelectedItems(intListIndex)))
                If objAbbr.IsEntry Then
                    objCopyCollection.Add(objAbbr.Copy)
                End If
            Next
            m_ParameterInfo.FDeviceView.ClipBoardCopyAbbr(objCopyCollection)
            ' Refreshed so the paste button reflects the new clipboard contents.
            SetButtonsEnabled()
        End Sub

        ''' <summary>
        ''' 選択行から下の空き番号へ、貼り付け可能な分だけ貼り付ける
        ''' </summary>
        Private Sub btnPaste_Acs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPaste_Acs.Click
            ' A paste needs a target row.
            If lstAbbr.SelectedItems.Count = 0 Then
                Return
            End If
            With m_ParameterInfo.FDeviceView
                ' GetPasteEnableData checks the clipboard entries against this device, using the
                ' management info of the clipboard's source; an empty result stops the paste with
                ' an error message.
                Dim objPasteCollection As CAbbrCollection = Utility.CAbbr.GetPasteEnableData(.ClipBoardDeviceManagementInfo(), .ClipBoardPasteAbbr(), m_DeviceInfo, m_DeviceManagementInfo)
                If objPasteCollection.Count = 0 Then
                    myMessageBox.ShowErrorMsg("Error_NoSelectItem", "")
                    Return
                End If
                ' Pasting starts at the collection position of the topmost selected row.
                Utility.CAbbr.AddressAbbr(objPasteCollection, m_DeviceInfo.DeviceData.Address.AbbrCollection, GetObjectIndex(lstAbbr.SelectedItems(0)))
            End With

            ' Every row is redrawn, since the paste may have filled any slot below the selection.
            For Each objItem As ListViewItem In lstAbbr.Items
                DispListViewItem(objItem)
            Next
            GetDataCount()
            SetButtonsEnabled()
            lstAbbr.Focus()
            m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
        End Sub

        Private Sub btnFind_AcsD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFind_AcsD.Click
            ' The find dialog searches the list itself in the number and name columns, located
            ' through AbbrListColumn.
            Dim objForm As New Common.FFindKeyWord(m_ParameterInfo.MessageBoxTitle, _
                                                   m_ParameterInfo.HelpFolderPath, _
                                                   lstAbbr, _
                                                   m_ParameterInfo.GetFindColumn(Utility.CAbbr.SUBITEM_NUMBER, m_ParameterInfo.AbbrListColumn), _
                                                   m_ParameterInfo.GetFindColumn(Utility.CAbbr.SUBITEM_NAME, m_ParameterInfo.AbbrListColumn), _
                                                   String.Empty)
            With objForm
                ' The last keyword is kept in m_ParameterInfo, so reopening the find dialog shows
                ' it again.
                .FindWord = m_ParameterInfo.FindKeyWord
                .ShowDialog()
                m_ParameterInfo.FindKeyWord = .FindWord
                .Dispose()
            End With

            SetButtonsEnabled()
        End Sub

#End Region

#Region " データ件数更新 "

        Public Sub GetDataCount()
            Dim intErrorCount As Integer
            ' The error count is returned but not used here. For 12 registered entries in 100
            ' slots, with unit text U, the label reads "12 / 100 U".
            Utility.CAbbr.DataCount(m_DeviceInfo.DeviceData.Address.AbbrCollection, myEntryCount, myEmptyCount, intErrorCount)
            Me.lblAbbrItemCount.Text = myEntryCount.ToString + mySpltUnit + CStr(m_DeviceInfo.DeviceData.Address.AbbrCollection.Count) + myItemUnit
        End Sub

#End Region

#Region " リストビュー・コンテキストメニューのイベント "

        Private Sub lstAbbr_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            SetButtonsEnabled()
        End Sub

        Private Sub lstAbbr_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
            SetButtonsEnabled()
        End Sub

        Private Sub lstAbbr_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
            ' Double-click goes through the edit button, so the same single-selection check
            ' applies.
            btnEdit_AcsD.PerformClick()
        End Sub

        ''' <summary>
        ''' Each context menu item reuses its button's handler through PerformClick.
        ''' </summary>
        Private Sub ctmCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmCopy.Click
            btnCopy_Acs.PerformClick()
        End Sub

        Private Sub ctmRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmRemove.Click
            btnDelete_Acs.PerformClick()
        End Sub

        Private Sub ctmEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmEdit.Click
            btnEdit_AcsD.PerformClick()
        End Sub

        Private Sub ctmPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmPaste.Click
            btnPaste_Acs.PerformClick()
        End Sub

        Private Sub ctmSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmSearch.Click
            btnFind_AcsD.PerformClick()
        End Sub

#End Region

    End Class
End Namespace
