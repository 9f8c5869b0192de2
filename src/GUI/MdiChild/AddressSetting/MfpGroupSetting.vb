' Shows and edits a device's group-abbreviation table in a list view, on top of the base view's
' shared device, device-management and parameter objects. The list is built from the device's
' working group collection, and each row's Tag holds that entry's collection index, which every
' lookup, edit, delete and paste uses. Edit, delete, copy and paste change entries in place and
' set their edit flags, then redraw only the affected rows and refresh the entry count. After
' every selection change, SetButtonsEnabled rechecks which actions the selection allows. It sets
' the buttons, the context menu and the main window's Edit menu together.
Option Explicit On 
Option Strict On

Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common

Namespace GUI.MdiChild.AddressSetting
    ''' <summary>
    ''' One instance serves one device. It reads and writes
    ''' m_DeviceInfo.DeviceData.Address.GroupAbbrCollection, and it compares against DeviceDataB02
    ''' to tell whether an edit really changed anything.
    ''' </summary>
    Public Class MfpGroupSetting
        Inherits AbstractMfpView

        ''' <summary>
        ''' The base constructor must run first, because myInit reads m_ParameterInfo for the
        ''' message box title and the list column layout.
        ''' </summary>
        Public Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, ByVal _DeviceInfo As CDevice, ByVal _ParameterInfo As CParameterInfo)
            MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

            '画面のデザイン
            InitializeComponent()
            ' myInit needs the designer controls, so it runs after InitializeComponent.
            myInit()
        End Sub

#Region " フィールド・定数 "

        ''' <summary>空きデータ件数</summary>
        Private myEmptyCount As Integer

        ''' <summary>登録データ件数</summary>
        Private myEntryCount As Integer

        ''' <summary>コピー・貼り付け用グループ短縮コレクション</summary>
        '''<remarks>
        '''  初期状態は空のコレクション
        '''  コピー時に、選択のあったグループをコレクションに追加する。
        '''  貼り付け時に、コレクション内の各要素から設定（データの上書き）を行う。
        '''</remarks>
        Private myGroupAbbrCopyCollection As CGroupAbbrCollection

        ''' <summary>メッセージボックス</summary>
        Private myMessageBox As CMessageBox

        ''' <summary>アイテム単位</summary>
        Private myItemUnit As String

        ''' <summary>スプリット</summary>
        Private mySpltUnit As String

        ''' <summary>リソースイメージナンバー</summary>
        Private Const IMAGE_INDEX_NO_ENTRY As Integer = 0               'なし
        ''' <summary>
        ''' These are positions in the image list that InitListView attaches to lstGroup, and
        ''' GetImageIndex returns them as row icons.
        ''' </summary>
        Private Const IMAGE_INDEX_Box As Integer = 1                    'Box
        Private Const IMAGE_INDEX_Fax As Integer = 2                    '内蔵FAX
        Private Const IMAGE_INDEX_Ftp As Integer = 3                    'FTP(登録可能Tx)
        Private Const IMAGE_INDEX_Ifax As Integer = 4                   'IFAX(登録可能Tx)
        Private Const IMAGE_INDEX_Email As Integer = 5                  'Email(登録可能Tx)
        Private Const IMAGE_INDEX_Smb As Integer = 6                    'SMB(登録可能Tx)
        Private Const IMAGE_INDEX_GroupFax As Integer = 7               'グループ(FAX宛先)
        Private Const IMAGE_INDEX_GroupScan As Integer = 8              'グループ(Scan宛先)
        Private Const IMAGE_INDEX_ProgramFax As Integer = 9             'プログラム(FAX宛先)
        Private Const IMAGE_INDEX_ProgramScan As Integer = 10           'プログラム(Scan宛先)
        Private Const IMAGE_INDEX_DELETE As Integer = 11                '削除データ

#End Region

#Region " 初期化 "

        Private Sub myInit()
            ' One message box object, titled from the parameters, is shared by the delete and
            ' paste prompts.
            myMessageBox = New CMessageBox(m_ParameterInfo.MessageBoxTitle)

            ' The copy buffer starts empty, so Paste stays disabled until a Copy has stored at
            ' least one registered group.
            myGroupAbbrCopyCollection = New CGroupAbbrCollection

            '画面上の位置にリソース文字列をセット
            Library.CFormUtility.SetControlStyle(Me, ToolTip1)
            ' Resource text and tooltips are applied before the unit suffix below is read, so
            ' lblGroupItemCount.Text already holds its display word at that point.
            Library.CFormUtility.SetResourceContext(Me, EditContextMenu)

            '一覧表示の初期化
            InitListView()

            'グループ短縮数表示欄のアイテム単位
            myItemUnit = Space(1) + Me.lblGroupItemCount.Text
            ' These two strings build the count label, for example "5 / 100" followed by the
            ' label's original word; see DispEntryCount.
            mySpltUnit = Space(1) + "/" + Space(1)

            'イベントハンドラを設定する
            AddHandler Me.lstGroup.MouseUp, AddressOf Me.lstGroup_MouseUp
            ' Mouse and key releases both re-run SetButtonsEnabled, because the list's selection
            ' can change through either one.
            AddHandler Me.lstGroup.KeyUp, AddressOf Me.lstGroup_KeyUp
            AddHandler lstGroup.DoubleClick, AddressOf lstGroup_DoubleClick

        End Sub

#End Region

#Region " リストビューをセットアップ "
        ''' <summary>
        ''' The last argument turns on multi-select, so delete and copy can act on several rows. The
        ''' column layout comes from GroupAbbrListColumn, and DispListView and the row refresh
        ''' methods read the same layout.
        ''' </summary>
        Private Sub InitListView()
            ' リストビューに、右クリックに応じて表示させる項目の一覧を関連付ける
            'マルチセレクトをTrue
            Library.CFormUtility.SetListViewStyle(lstGroup, EditContextMenu, imgSendMode, True)

            ' リストビューの表示項目を設定する
            Utility.CGroupAbbr.ResetListColumns(m_ParameterInfo.GroupAbbrListColumn, lstGroup)
        End Sub
#End Region

#Region " リストビュー表示 "

        ''' <summary>
        ''' 指定の短縮データのリスト表示可否判定
        ''' </summary>
        ''' <param name="objGroupAbbr">表示可否を判定する短縮データ</param>
        ''' <returns>可(True)/否(False)</returns>
        Private Function IsView(ByVal objGroupAbbr As CGroupAbbr) As Boolean

            ' Every group passes this check, so DispListView lists the whole collection, including
            ' unregistered and deleted entries.
            Return True
        End Function

        ''' <summary>
        ''' 指定の項目のリスト表示データを取得する。
        ''' </summary>
        ''' <param name="objGroupAbbr">指定の短縮データ</param>
        ''' <param name="intItemNo">項目番号</param>
        ''' <returns>指定の短縮データの項目値</returns>
        Private Function GetItemData(ByVal objGroupAbbr As CGroupAbbr, ByVal intItemNo As Integer) As String
            ' Item numbers are 0 for the edit-status text, 1 for the displayed number, 2 for the
            ' name and 3 for the member list. Any other number gives an empty cell.
            Select Case intItemNo
                Case 0
                    Return m_ParameterInfo.GetStatusMessage(objGroupAbbr.EditFlag)
                Case 1
                    Return objGroupAbbr.DispGroupAbbrNo
                Case 2
                    Return objGroupAbbr.Name
                Case 3
                    Dim strResult As String = ""
                    ' An empty member list gives an empty cell.
                    If objGroupAbbr.AbbrNoList.Count > 0 Then
                        For intIndex As Integer = 0 To objGroupAbbr.AbbrNoList.Count - 1
                            If strResult <> "" Then
                                strResult += ", "
                            End If
                            ' Each member number is padded to four digits and the numbers are
                            ' joined with commas, so {"7", "123"} becomes "0007, 0123".
                            strResult += objGroupAbbr.AbbrNoList(intIndex).PadLeft(4, "0"c)

                        Next
                    End If
                    Return strResult
                Case Else
                    Return ""
            End Select
        End Function

        ''' <summary>
        ''' 指定の短縮データのイメージインデックスを返す
        ''' </summary>
        ''' <param name="objGroupAbbr">指定の短縮データ</param>
        ''' <returns>イメージインデックス</returns>
        Private Function GetImageIndex(ByVal objGroupAbbr As CGroupAbbr) As Integer
            ' An entry whose flag is neither NoEntry nor Delete and whose SendGroup is neither
            ' "Scan" nor "Fax" falls back to the no-entry icon.
            Dim intImageIndex As Integer = IMAGE_INDEX_NO_ENTRY

            With objGroupAbbr
                ' 編集フラグごとのイメージを表示
                Select Case .EditFlag
                    ' Unregistered and deleted rows are marked by their edit flag, whatever their
                    ' send group is.
                    Case CEnumDefine.EEditFlag.NoEntry
                        intImageIndex = 0
                    Case CEnumDefine.EEditFlag.Delete
                        intImageIndex = IMAGE_INDEX_DELETE
                    Case Else
                        ' SendGroup is matched as exact, case-sensitive text.
                        Select Case .SendGroup
                            Case "Scan"
                                intImageIndex = IMAGE_INDEX_GroupScan
                            Case "Fax"
                                intImageIndex = IMAGE_INDEX_GroupFax
                            Case Else
                                intImageIndex = IMAGE_INDEX_NO_ENTRY
                        End Select
                End Select
            End With

            Return intImageIndex
        End Function


        ''' <summary>
        ''' リストビューの全項目を表示
        ''' </summary>
        Public Sub DispListView()
            ' カーソルを砂時計にする
            Me.Cursor = Cursors.WaitCursor

            ' BeginUpdate and EndUpdate wrap the full rebuild, so the list redraws once instead of
            ' once per row.
            With lstGroup
                .BeginUpdate()
                .Items.Clear()
                ' ソートモードをオフにする
                .ListViewItemSorter = Nothing

                Dim objLVItem As ListViewItem
                Dim objGroupAbbr As CGroupAbbr
                ' Rows are added in collection order. The Tag set below is GroupAbbrNo minus 1, so
                ' an entry numbered "3" is tagged 2, and GetObjectIndex later uses that tag as the
                ' collection index.
                For Each objGroupAbbr In m_DeviceInfo.DeviceData.Address.GroupAbbrCollection
                    ' 表示対象の場合、一覧に表示する
                    If IsView(objGroupAbbr) = True Then
                        ' 先頭の項目
                        objLVItem = .Items.Add(GetItemData(objGroupAbbr, 0), GetImageIndex(objGroupAbbr))

                        ' 先頭以外の項目
                        With objLVItem
                            ' Column 0 has already become the item text, so this loop starts at 1.
                            ' Hidden columns add no sub-item, which means sub-item positions
                            ' follow visible columns only, and the row refresh methods rely on
                            ' that.
                            For intIndex As Integer = 1 To m_ParameterInfo.GroupAbbrListColumn.Count - 1
                                If m_ParameterInfo.GroupAbbrListColumn(intIndex).ColumnVisible = True Then
                                    .SubItems.Add(GetItemData(objGroupAbbr, m_ParameterInfo.GroupAbbrListColumn(intIndex).ItemNo))
                                End If
                            Next

                            ' インデックス番号をタグに設定する
                            .Tag = (CInt(objGroupAbbr.GroupAbbrNo) - 1)
                        End With

                    End If
                Next
                ' If the rebuild left no selection, the first row is selected, so the buttons
                ' below start from one selected row instead of all being disabled.
                .EndUpdate()

                ' 選択中の項目がない場合、先頭の項目を選択する
                If .Items.Count > 0 AndAlso .SelectedItems.Count = 0 Then
                    .Items(0).Selected = True
                End If

            End With

            ' SetButtonsEnabled reads myEntryCount and myEmptyCount from the last GetDataCount
            ' call. The Load handler runs GetDataCount before this method for that reason.
            SetButtonsEnabled()
            GetDataCount()

            ' カーソルをもとに戻す
            Me.Cursor = Cursors.Default
        End Sub

        ''' <summary>
        ''' リストビューの指定の項目を再表示する。
        ''' </summary>
        ''' <param name="objListViewItem">更新対象位置の項目</param>
        Public Sub DispAbbrListViewItem(ByVal objListViewItem As ListViewItem)
            ' インデックス番号から、編集対象の短縮データを取得する。
            Dim objGroupAbbr As CGroupAbbr = GetObject(GetObjectIndex(objListViewItem))
            ' The row's sub-item positions must match the visible-column order DispListView used.
            ' Otherwise the values would land under the wrong headers.
            With objListViewItem
                ' イメージを更新する
                .ImageIndex = GetImageIndex(objGroupAbbr)

                With .SubItems
                    ' 先頭の項目
                    Dim intSubItemIndex As Integer = 0
                    .Item(intSubItemIndex).Text = GetItemData(objGroupAbbr, 0)

                    ' 先頭以外の項目
                    For intIndex As Integer = 1 To m_ParameterInfo.GroupAbbrListColumn.Count - 1
                        If m_ParameterInfo.GroupAbbrListColumn(intIndex).ColumnVisible = True Then
                            intSubItemIndex += 1
                            .Item(intSubItemIndex).Text = GetItemData(objGroupAbbr, m_ParameterInfo.GroupAbbrListColumn(intIndex).ItemNo)
                        End If
                    Next
                End With
            End With
        End Sub
#End Region

#Region " GroupAbbrの操作用関数 "

        ''' <summary>
        ''' 短縮データの取得/設定
        ''' </summary>
        ''' <param name="intObjectIndex">取得する短縮データのインデックス番号</param>
        ''' <value>値を設定する短縮データのインデックス番号</value>
        Private Property GetObject(ByVal intObjectIndex As Integer) As CGroupAbbr
            Get
                ' The index is a position in the working collection, not the group's displayed
                ' number. Assigning through the setter replaces the whole entry object.
                Return m_DeviceInfo.DeviceData.Address.GroupAbbrCollection(intObjectIndex)
            End Get
            Set(ByVal Value As CGroupAbbr)
                m_DeviceInfo.DeviceData.Address.GroupAbbrCollection(intObjectIndex) = Value
            End Set
        End Property

        ''' <summary>
        ''' リストビューに表示している項目のタグから短縮データのインデックス番号を取得する
        ''' </summary>
        ''' <param name="intListViewItem">リストビューの項目</param>
        ''' <returns>インデックス番号</returns>
        Private Function GetObjectIndex(ByVal intListViewItem As ListViewItem) As Integer
            ' This only reads the Tag that DispListView stored, so rows built any other way would
            ' have no valid index.
            Return CInt(intListViewItem.Tag)
        End Function

        ''' <summary>
        ''' リストビューの選択中の項目に対応する短縮データを返す
        ''' </summary>
        ''' <param name="intSelectedIndex">選択中の項目</param>
        ''' <returns>短縮データ</returns>
        Private Function SelectedObject(ByVal intSelectedIndex As Integer) As CGroupAbbr
            ' With nothing selected this returns Nothing. Callers in this class call it only while
            ' at least one row is selected.
            Dim intObjectIndex As Integer = SelectedObjectIndex(intSelectedIndex)
            If intObjectIndex < 0 Then
                Return Nothing
            End If

            Return GetObject(intObjectIndex)

        End Function

        ''' <summary>
        ''' リストビューの選択中の項目に対応する短縮データのインデックス番号を返す
        ''' </summary>
        ''' <param name="intSelectedIndex">選択中の項目</param>
        ''' <returns>インデックス番号</returns>
        Private Function SelectedObjectIndex(ByVal intSelectedIndex As Integer) As Integer
            ' 選択されていない場合

            If lstGroup.SelectedItems.Count = 0 Then
                ' -1 marks "no selection". The intSelectedIndex argument is not checked against
                ' the number of selected rows.
                Return -1
            End If

            ' intSelectedIndex counts within SelectedItems, not within all list rows. So 0 means
            ' the first selected row in list order.
            Return GetObjectIndex(lstGroup.SelectedItems(intSelectedIndex))
        End Function

#End Region

#Region " コントロールのイベントハンドラ"

        Private Sub MfpAbbrSetting_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        End Sub

        Private Sub MfpGroupSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

            ' Each load clears the copy buffer, so data copied before a reload cannot be pasted
            ' afterwards.
            myGroupAbbrCopyCollection = New CGroupAbbrCollection

            GetDataCount()
            DispListView()
        End Sub

        ''' <summary>
        ''' 検索ボタンが押された。
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        Private Sub btnFind_AcsD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFind_AcsD.Click
            ' The search dialog is given lstGroup and the find columns for item numbers 0 and 2
            ' from the current column layout.
            Dim objForm As New Common.FFindKeyWord(m_ParameterInfo.MessageBoxTitle, _
                                                   m_ParameterInfo.HelpFolderPath, _
                                                   lstGroup, _
                                                   m_ParameterInfo.GetFindColumn(0, m_ParameterInfo.GroupAbbrListColumn), _
                                                   m_ParameterInfo.GetFindColumn(2, m_ParameterInfo.GroupAbbrListColumn), _
                                                   String.Empty)

            With objForm
                ' The last keyword is stored in m_ParameterInfo, so the next search dialog opens
                ' with it filled in.
                .FindWord = m_ParameterInfo.FindKeyWord
                .ShowDialog()
                m_ParameterInfo.FindKeyWord = .FindWord
                .Dispose()
            End With

            SetButtonsEnabled()
        End Sub
#End Region

#Region " 編集ダイアログ関連処理 "
        ''' <summary>
        ''' リストビューでで選択されている
        ''' 現在のDB上の短縮データを返す。
        ''' </summary>
        ''' <returns>取得した短縮データ</returns>
        Private Function GetOriginalInfo(ByVal intIndex As Integer) As CGroupAbbr
            ' DeviceDataB02 is the stored copy that the working DeviceData is compared against.
            ' The same index is used, so the two collections must line up position by position.
            Return m_DeviceInfo.DeviceDataB02.Address.GroupAbbrCollection(intIndex)
        End Function

        Private Sub btnEdit_AcsD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit_AcsD.Click
            Dim objForm As New Setting.Address.Group.FSingleEdit(m_ParameterInfo, m_DeviceInfo)
            ' The index comes from the first selected row. Edit is enabled only when exactly one
            ' row is selected.
            Dim iIndex As Integer = SelectedObjectIndex(0)
            Dim eOrgEditFlag As CEnumDefine.EEditFlag

            With objForm

                ' The dialog works on copies of the abbreviation list and of the current and
                ' stored group, so Cancel leaves the working collection unchanged.
                .AbbrCollection = m_DeviceInfo.DeviceData.Address.AbbrCollection.Copy
                .EditGroupAbbr = Me.GetObject(iIndex).Copy
                .OriginalGroupAbbr = Me.GetOriginalInfo(iIndex).Copy

                ' Only OK writes anything back. On Cancel, the steps below still refresh the
                ' buttons, dispose of the form and update the tree.
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' 最後にＯＫボタンを押した場合
                    eOrgEditFlag = Me.GetOriginalInfo(iIndex).EditFlag

                    ' If the edited group equals the stored one, its flag goes back to the stored
                    ' flag. An edit that ends up identical to the stored group then shows no
                    ' change.
                    If .EditGroupAbbr.Equals(Me.GetOriginalInfo(iIndex)) = True Then
                        ' dummy edit  
                        .EditGroupAbbr.EditFlag = eOrgEditFlag

                    Else
                        ' update
                        Select Case eOrgEditFlag
                            ' A real change to a registered group becomes Update, and a change to
                            ' an empty slot becomes Edited. Any other stored flag leaves whatever
                            ' flag the dialog set.
                            Case CEnumDefine.EEditFlag.Setting
                                ' A registered group becomes a changed one.
                                .EditGroupAbbr.EditFlag = CEnumDefine.EEditFlag.Update
                            Case CEnumDefine.EEditFlag.NoEntry
                                ' 未登録データへの登録
                                .EditGroupAbbr.EditFlag = CEnumDefine.EEditFlag.Edited
                        End Select
                    End If

                    ' The counts are refreshed before the row is redrawn and the buttons are
                    ' rechecked. Otherwise the label and the Find and Copy checks would use the
                    ' old counts.
                    Me.GetObject(iIndex) = .EditGroupAbbr
                    GetDataCount()
                    DispListViewItem(lstGroup.SelectedItems(0))
                End If

            End With

            ' The form is disposed only after its properties have been read. The tree is refreshed
            ' so other views show the new group name and members.
            SetButtonsEnabled()
            objForm.Dispose()

            lstGroup.Focus()
            ' ツリーを更新する
            m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
        End Sub

#End Region

#Region " 編集時のステータス "

        ''' <summary>
        ''' メニューの使用可否を決定
        ''' </summary>
        Public Sub SetButtonsEnabled()
            ' リストビューで選択されている項目数によって処理を分ける
            Select Case Me.lstGroup.SelectedItems.Count
                ' With no row selected, all four edit actions are disabled. Find is handled
                ' separately below.
                Case 0
                    ' 選択されている項目がない場合、編集状況に関わらずすべての処理を使用不可にする

                    ' 編集を使用不可にする
                    SetEnabledEditButton(False)

                    ' 削除ボタンを使用不可にする
                    SetEnabledDeleteButton(False)

                    ' 選択されているアイテムをコピー ボタンを使用不可にする
                    SetEnabledCopyButton(False)

                    ' 上書きコピー ボタンを使用不可にする
                    SetEnabledPasteButton(False)
                ' One selected row that holds an existing group allows edit, delete and copy. Copy
                ' is allowed only if the copied rows would fit into the free slots counted by
                ' GetDataCount.
                Case 1
                    ' 1つ選択されている場合、選択状況をチェックする
                    Dim objDataEmptyAll As CParameterInfo.DataEmptyStatus
                    Dim objDataEmptyUnder As CParameterInfo.DataEmptyStatus
                    Dim objDataExist As CParameterInfo.DataExistStatus
                    Dim bolAllEdited As Boolean
                    Dim objGroup As CGroupAbbr
                    ' リストビュー上で選択されている行ステータスチェック
                    Me.GetSelectedRowStatus(objDataEmptyAll, objDataEmptyUnder, objDataExist, bolAllEdited)
                    objGroup = SelectedObject(0)
                    ' SelectedObject(0) cannot return Nothing here, because this branch runs only
                    ' when exactly one row is selected.
                    If objGroup.IsExist = True Then
                        ' 編集ボタン、削除ボタン、コピーボタンを活性にする
                        SetEnabledEditButton(True)
                        SetEnabledDeleteButton(True)
                        ' An example: 1 existing row selected and myEmptyCount at 0 gives
                        ' LimitOver, so Copy stays disabled even though the row holds data.
                        SetEnabledCopyButton(IsExistRegistedData(objDataExist) And _
                                             IsEmptyPastedData(objDataEmptyAll))
                        SetEnabledPasteButton(False)

                    Else
                        ' 空白が1行の時は、編集ボタンのみ使用可
                        ' 編集ボタン、くわえてコピーがある場合は、貼り付けを活性にする
                        SetEnabledEditButton(True)
                        ' On a single empty row only Edit (to register a new group) and Paste are
                        ' possible. Paste also needs a non-empty copy buffer and enough empty rows
                        ' from this row down.
                        SetEnabledDeleteButton(False)
                        SetEnabledCopyButton(False)
                        SetEnabledPasteButton(IsExistCopyData(objDataEmptyUnder))

                    End If
                ' With several rows selected, Edit is disabled because the dialog handles one
                ' group. Delete needs at least one existing group in the selection, and Copy also
                ' needs room, as in the single-row case.
                Case Else
                    ' 選択されている項目が複数選択の場合、選択状況をチェックする
                    Dim objDataEmptyAll As CParameterInfo.DataEmptyStatus
                    Dim objDataEmptyUnder As CParameterInfo.DataEmptyStatus
                    Dim objDataExist As CParameterInfo.DataExistStatus
                    Dim bolAllEdited As Boolean

                    Me.GetSelectedRowStatus(objDataEmptyAll, objDataEmptyUnder, objDataExist, bolAllEdited)
                    ' 編集ボタンは非活性
                    ' 削除ボタンは、データが１つでもある場合は使用可
                    ' 選択されているアイテムをコピー ボタンは、データが１つでもあり、貼り付け可能データが枠内の場合活性
                    ' 上書きコピー ボタンは非活性にする
                    SetEnabledEditButton(False)
                    ' IsExistRegistedData returns False for any status other than ExistEntryData,
                    ' because a VB function that returns nothing gives False.
                    SetEnabledDeleteButton(Me.IsExistRegistedData(objDataExist))
                    SetEnabledCopyButton(Me.IsExistRegistedData(objDataExist) And _
                                         Me.IsEmptyPastedData(objDataEmptyAll))
                    SetEnabledPasteButton(False)
            End Select

            ' 検索ボタンの使用可否状況は常に同一なので、別枠で判断する
            If myEntryCount = 0 Then
                ' 空ならば、検索を使用不可にする
                SetEnabledFindButton(False)
            Else
                ' Find depends only on whether any group is registered, not on the selection.
                ' Entry count 0 disables it.
                SetEnabledFindButton(True)
            End If
        End Sub

        ''' <summary>
        ''' 現在選択されているリストビューの項目のステータスを取得する
        ''' </summary>
        ''' <param name="objDataEmptyAll">予約エリア以下も含めた場合の空きステータス</param>
        ''' <param name="objDataEmptyUnder">予約エリア以下でチェックした場合の空きステータス</param>
        ''' <param name="objDataExist">データリンクのステータス</param>
        ''' <param name="bolAllEdited">すべてのデータが、編集済みステータスの場合、Ｔｒｕｅ</param>
        Private Sub GetSelectedRowStatus(ByRef objDataEmptyAll As CParameterInfo.DataEmptyStatus, ByRef objDataEmptyUnder As CParameterInfo.DataEmptyStatus, ByRef objDataExist As CParameterInfo.DataExistStatus, ByRef bolAllEdited As Boolean)
            ' This fills the three statuses that SetButtonsEnabled tests. bolAllEdited is computed
            ' here but not read by SetButtonsEnabled.
            Dim intSelectCount As Integer = 0
            Dim intUnderEntryCount As Integer = 0
            Dim intEmptyCount As Integer = 0
            Dim intListIndex As Integer
            Dim objGroupAbbr As CGroupAbbr

            ' The first pass counts selected rows that are registered (IsEntry) and selected rows
            ' that exist (IsExist).
            For intListIndex = 0 To lstGroup.SelectedItems.Count - 1
                objGroupAbbr = SelectedObject(intListIndex)

                ' 選択件数をチェック
                If objGroupAbbr.IsEntry = True Then
                    ' データ有り
                    intSelectCount += 1
                End If

                If objGroupAbbr.IsExist = True Then
                    intUnderEntryCount += 1
                End If
            Next

            ' "All" compares the existing selected rows with the free slots in the whole table.
            ' For example, 4 existing rows selected with 3 free slots gives LimitOver.
            If intUnderEntryCount > myEmptyCount Then
                objDataEmptyAll = CParameterInfo.DataEmptyStatus.LimitOver
            Else
                objDataEmptyAll = CParameterInfo.DataEmptyStatus.Normal
            End If

            ' ExistEntryData means at least one selected row holds an existing group, which is the
            ' condition for Delete and Copy.
            If intUnderEntryCount = 0 Then
                objDataExist = CParameterInfo.DataExistStatus.NoEntryData
            Else
                objDataExist = CParameterInfo.DataExistStatus.ExistEntryData
            End If

            ' bolAllEdited is True only when every selected row is registered.
            If intSelectCount = lstGroup.SelectedItems.Count Then
                bolAllEdited = True
            Else
                bolAllEdited = False
            End If

            ' 選択行以下の処理
            For intListIndex = lstGroup.SelectedIndices(0) To lstGroup.Items.Count - 1
                ' The second pass starts at the first selected row and goes to the end of the
                ' list, counting rows without an existing group. Paste fills rows searching
                ' downward from that row.
                objGroupAbbr = GetObject(GetObjectIndex(lstGroup.Items(intListIndex)))

                If objGroupAbbr.IsExist = False Then
                    intEmptyCount += 1
                End If
            Next

            ' An example: 3 buffered groups with only 2 empty rows from the first selected row
            ' down gives LimitOver, so Paste is disabled. An empty buffer always gives Normal
            ' here, and IsExistCopyData rejects that case separately.
            If myGroupAbbrCopyCollection.Count > intEmptyCount Then
                objDataEmptyUnder = CParameterInfo.DataEmptyStatus.LimitOver
            Else
                objDataEmptyUnder = CParameterInfo.DataEmptyStatus.Normal
            End If
        End Sub
        ''' <summary>
        ''' データの登録ステータスが使用可能かどうかを返す
        ''' </summary>
        ''' <param name="objDataExist">データの登録状況</param>
        ''' <returns>使用可能なら Ｔｒｕｅ</returns>
        Private Function IsExistRegistedData(ByVal objDataExist As CParameterInfo.DataExistStatus) As Boolean
            ' Any status without a case returns the default False.
            Select Case objDataExist
                Case CParameterInfo.DataExistStatus.NoEntryData
                    Return False
                Case CParameterInfo.DataExistStatus.ExistEntryData
                    Return True
            End Select
        End Function
        ''' <summary>
        ''' 空きデータ確認が使用可能かどうかを返す
        ''' </summary>
        ''' <param name="objDataEmpty">空きデータの状況</param>
        ''' <returns>使用可能なら Ｔｒｕｅ</returns>
        Private Function IsEmptyPastedData(ByVal objDataEmpty As CParameterInfo.DataEmptyStatus) As Boolean
            ' Normal means the rows being checked fit into the available empty slots.
            Select Case objDataEmpty
                Case CParameterInfo.DataEmptyStatus.LimitOver
                    Return False
                Case CParameterInfo.DataEmptyStatus.Normal
                    Return True
            End Select
        End Function
        ''' <summary>
        ''' コピーデータ確認が使用可能かどうかを返す
        ''' </summary>
        ''' <param name="objDataEmpty">空きデータの状況</param>
        ''' <returns>使用可能なら Ｔｒｕｅ</returns>
        Private Function IsExistCopyData(ByVal objDataEmpty As CParameterInfo.DataEmptyStatus) As Boolean
            ' An empty buffer disables Paste whatever the free-space status is.
            If myGroupAbbrCopyCollection.Count = 0 Then
                Return False
            End If

            Select Case objDataEmpty
                Case CParameterInfo.DataEmptyStatus.LimitOver
                    Return False
                Case CParameterInfo.DataEmptyStatus.Normal
                    Return True
            End Select
        End Function
        ''' <summary>
        ''' 編集のボタンの使用可否を、コントロールとメニューの両方の値を更新する
        ''' </summary>
        ''' <param name="blnEnabled">使用可なら True</param>
        Private Sub SetEnabledEditButton(ByVal blnEnabled As Boolean)
            ' The button, the context menu item and the parent window's Edit menu entry are
            ' switched together, so every route to an action is enabled or disabled as one.
            btnEdit_AcsD.Enabled = blnEnabled
            ctmEdit.Enabled = blnEnabled
            m_ParameterInfo.FDeviceView.mnuEditModify.Enabled = blnEnabled
        End Sub
        ''' <summary>
        ''' 削除のボタンの使用可否を、コントロールとメニューの両方の値を更新する
        ''' </summary>
        ''' <param name="bEnabled">使用可なら True</param>
        Private Sub SetEnabledDeleteButton(ByVal bEnabled As Boolean)
            btnDelete_Acs.Enabled = bEnabled
            ctmRemove.Enabled = bEnabled
            m_ParameterInfo.FDeviceView.mnuEditRemove.Enabled = bEnabled
        End Sub
        ''' <summary>
        ''' コピーのボタンの使用可否を、コントロールとメニューの両方の値を更新する
        ''' </summary>
        ''' <param name="bEnabled">使用可なら True</param>
        Private Sub SetEnabledCopyButton(ByVal bEnabled As Boolean)
            btnCopy_Acs.Enabled = bEnabled
            ctmCopy.Enabled = bEnabled
            m_ParameterInfo.FDeviceView.mnuEditCopy.Enabled = bEnabled
        End Sub
        ''' <summary>
        ''' 貼り付けのボタンの使用可否を、コントロールとメニューの両方の値を更新する
        ''' </summary>
        ''' <param name="bEnabled">使用可なら True</param>
        Private Sub SetEnabledPasteButton(ByVal bEnabled As Boolean)
            btnPaste_Acs.Enabled = bEnabled
            ctmPaste.Enabled = bEnabled
            m_ParameterInfo.FDeviceView.mnuEditPaste.Enabled = bEnabled
        End Sub
        ''' <summary>
        ''' 検索のボタンの使用可否を、コントロールとメニューの両方の値を更新する
        ''' </summary>
        ''' <param name="bEnabled">使用可なら True</param>
        Private Sub SetEnabledFindButton(ByVal bEnabled As Boolean)
            btnFind_AcsD.Enabled = bEnabled
            ctmSearch.Enabled = bEnabled
            m_ParameterInfo.FDeviceView.mnuEditSearch.Enabled = bEnabled
        End Sub
#End Region

#Region " 削除、コピー、貼り付け、検索 処理 "

        ''' <summary>
        ''' 削除ボタンを押した場合
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        Private Sub btnDelete_Acs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete_Acs.Click
            ' The first prompt confirms the delete itself. A second prompt follows only if a
            ' selected group is linked from a program key.
            If myMessageBox.ShowYesNoMsg("Message_DeleteAddressItem") = Windows.Forms.DialogResult.Yes Then

                Dim bolProgramKeyLink As Boolean = False
                ' This scan stops at the first selected group that any program key refers to. One
                ' link is enough to ask.
                For intListIndex As Integer = 0 To lstGroup.SelectedItems.Count - 1
                    Dim objGroupAbbr As CGroupAbbr = _
                       Me.SelectedObject(intListIndex)
                    bolProgramKeyLink = Utility.CProgramKey.IsFoundLinkGroupAbbrData(m_DeviceInfo.DeviceData.Address.ProgramKeyCollection, objGroupAbbr.GroupAbbrNo)
                    If bolProgramKeyLink = True Then
                        Exit For
                    End If
                Next
                ' 選択した行で、プログラムキーへのリンク有無確認

                If bolProgramKeyLink = True Then
                    ' Answering No to the link warning cancels the whole delete, so no rows are
                    ' changed.
                    If myMessageBox.ShowYesNoMsg("Message_DeleteGroup") = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If


                ' 選択した項目を削除状態にする
                For intListIndex As Integer = 0 To lstGroup.SelectedItems.Count - 1
                    Dim objGroupAbbr As CGroupAbbr = SelectedObject(intListIndex)
                    With objGroupAbbr
                        ' 完了時点では、編集ステータス、削除
                        Select Case .EditFlag
                            ' Groups that exist on the device (Setting, Update) are marked Delete,
                            ' so the removal is kept as a change.
                            Case CEnumDefine.EEditFlag.Setting, CEnumDefine.EEditFlag.Update
                                .EditFlag = CEnumDefine.EEditFlag.Delete
                            ' A group registered only in this session (Edited) goes straight back
                            ' to NoEntry.
                            Case CEnumDefine.EEditFlag.Edited
                                .EditFlag = CEnumDefine.EEditFlag.NoEntry

                            ' DeleteAdd and DeleteEdit also go to NoEntry. Any other flag stays as
                            ' it is, but the entry is still reset below.
                            Case CEnumDefine.EEditFlag.DeleteAdd, CEnumDefine.EEditFlag.DeleteEdit
                                .EditFlag = CEnumDefine.EEditFlag.NoEntry
                        End Select

                        ' The entry's contents are reset, and references to this group number are
                        ' removed from the program keys, so no program key points to the deleted
                        ' group.
                        .SetDefault(False)
                        Utility.CProgramKey.RemoveGroupAbbrData(m_DeviceInfo.DeviceData.Address.ProgramKeyCollection, .GroupAbbrNo)
                    End With
                    ' Each changed row is redrawn in place instead of rebuilding the list, so the
                    ' current selection is kept.
                    DispListViewItem(lstGroup.SelectedItems(intListIndex))
                Next
                GetDataCount()
                SetButtonsEnabled()
                ' Other views are told that groups were deleted, so any list that shows program
                ' keys can pick up the removed links.
                m_ParameterInfo.UpdateListViewByDeleteGroupAbbr()
                lstGroup.Focus()
                ' ツリーを更新する
                m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
            End If
        End Sub

        ''' <summary>
        ''' ダブルクリック時の処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks>ダブルクリック時は編集を実行する<br/></remarks>
        Private Sub lstGroup_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
            ' PerformClick goes through the same Edit handler as the button. The buttons are
            ' rechecked after it because the double click may have changed the selection.
            btnEdit_AcsD.PerformClick()
            SetButtonsEnabled()
        End Sub

        ''' <summary>
        ''' コピーボタンを押した場合
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        Private Sub btnCopy_Acs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy_Acs.Click
            ' 選択した項目をコピー用コレクションにコピーする
            myGroupAbbrCopyCollection = New CGroupAbbrCollection
            ' 選択行をコピーする(データがある場合のみ)
            For intListIndex As Integer = 0 To lstGroup.SelectedItems.Count - 1

                ' Copying replaces the whole buffer. Only registered rows (IsEntry) are stored, so
                ' selecting 3 rows of which 1 is empty buffers 2 groups, in selection order.
                Dim objTempAbbr As CGroupAbbr
                objTempAbbr = SelectedObject(intListIndex).Copy
                '選択行に有効データがある場合に、コピーする
                If objTempAbbr.IsEntry Then
                    myGroupAbbrCopyCollection.Add(SelectedObject(intListIndex).Copy)
                End If
            Next

        End Sub

        ''' <summary>
        ''' 貼り付けボタンを押した場合
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        Private Sub btnPaste_Acs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPaste_Acs.Click
            ' Paste is enabled only with a non-empty buffer, so this branch is only a guard.
            If myGroupAbbrCopyCollection.Count = 0 Then
                ' 想定外の処理（発生させない）
                myMessageBox.ShowErrorMsg("Error_NoSelectItem", "")
                Exit Sub
            End If

            ' コピーしたデータを貼り付ける

            Dim intPasteIndex As Integer
            ' The search for a place to paste starts at the first selected row and moves down. A
            ' single empty row selected is the usual case, because Paste is enabled only on one
            ' empty row.
            Dim intFirstPasteIndex As Integer = lstGroup.SelectedIndices(0)

            For intCopyIndex As Integer = 0 To myGroupAbbrCopyCollection.Count - 1
                ' 貼り付け位置を決定する
                intPasteIndex = SearchPasteItemByList(intFirstPasteIndex)
                ' If no unregistered row is left, the remaining buffered groups are dropped, and
                ' the groups already pasted stay in place.
                If intPasteIndex < 0 Then
                    ' 貼り付け位置がない場合は、処理を終了する。
                    Exit For
                End If

                With m_DeviceInfo.DeviceData.Address.GroupAbbrCollection
                    ' The row's Tag gives the collection slot. The slot's own group number is
                    ' saved before the entry object is replaced.
                    Dim iIdx As Integer = Me.GetObjectIndex(lstGroup.Items(intPasteIndex))
                    Dim strTempGroupAbbrNo As String
                    strTempGroupAbbrNo = .Item(iIdx).GroupAbbrNo

                    ' The slot gets a fresh copy of the buffered group, so the same buffer can be
                    ' pasted again. The saved number is then put back, so the slot keeps its own
                    ' position number instead of the source group's.
                    .Item(iIdx) = myGroupAbbrCopyCollection(intCopyIndex).Copy
                    With .Item(iIdx)
                        ' コピーデータの編集フラグは、非登録だった場合は編集済み。登録済みだった場合も編集済みにする
                        .EditFlag = CEnumDefine.EEditFlag.Edited
                        ' Every pasted entry is marked Edited, whether its source was registered
                        ' on the device or not.
                        .GroupAbbrNo = strTempGroupAbbrNo
                    End With
                End With

                DispListViewItem(lstGroup.Items(intPasteIndex))
                ' The next search starts below the row just filled. For example, with rows 4 and 6
                ' registered and rows 5 and 7 empty, two groups pasted from row 4 go into rows 5
                ' and 7.
                intFirstPasteIndex = intPasteIndex + 1
            Next

            GetDataCount()


            SetButtonsEnabled()

            lstGroup.Focus()
            ' ツリーを更新する
            m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
        End Sub

        ''' <summary>
        ''' リストビューの行を更新する。
        ''' </summary>
        ''' <param name="objListViewItem"></param>
        Private Sub DispListViewItem(ByVal objListViewItem As ListViewItem)

            ' This redraws one row from its collection entry, using the same visible-column walk
            ' as DispListView. Delete and paste call it for each changed row.
            Dim objGroupAbbr As CGroupAbbr = Me.GetObject(Me.GetObjectIndex(objListViewItem))
            With objListViewItem
                .ImageIndex = GetImageIndex(objGroupAbbr)

                With .SubItems
                    Dim intSubItemIndex As Integer = 0
                    .Item(intSubItemIndex).Text = GetItemData(objGroupAbbr, 0)
                    For intIndex As Integer = 1 To Me.m_ParameterInfo.GroupAbbrListColumn.Count - 1
                        If Me.m_ParameterInfo.GroupAbbrListColumn(intIndex).ColumnVisible = True Then
                            intSubItemIndex += 1
                            .Item(intSubItemIndex).Text = GetItemData(objGroupAbbr, Me.m_ParameterInfo.GroupAbbrListColumn(intIndex).ItemNo)
                        End If
                    Next
                End With
            End With

        End Sub

        ''' <summary>
        ''' リストビューの表示を更新する。
        ''' </summary>
        Public Sub ReDispListView()
            ' This redraws every existing row in place without rebuilding the list, so the rows,
            ' their Tags and the selection stay as they are.
            With Me.lstGroup
                If .Items.Count > 0 Then
                    Dim intIndex As Integer
                    For intIndex = 0 To .Items.Count - 1
                        Me.DispListViewItem(.Items(intIndex))
                    Next
                End If
            End With
        End Sub

        ''' <summary>
        ''' 貼り付け先の検索
        ''' </summary>
        ''' <param name="intFirstListIndex">開始位置のリストインデックス</param>
        ''' <returns>見つかった場合、見つかった位置のリストインデックス。見つからなかったら-1</returns>
        Private Function SearchPasteItemByList(ByVal intFirstListIndex As Integer) As Integer

            Dim objGroupAbbr As CGroupAbbr

            Dim intPasteListIndex As Integer = -1

            ' A start index past the last row returns -1 without searching. This happens after a
            ' paste has filled the bottom row.
            If intFirstListIndex <= lstGroup.Items.Count - 1 Then
                For intIndex As Integer = intFirstListIndex To lstGroup.Items.Count - 1
                    ' データがなければ貼り付け可能
                    objGroupAbbr = Me.GetObject(GetObjectIndex(lstGroup.Items(intIndex)))

                    ' A row can take a pasted group when it is not registered (IsEntry False). The
                    ' first such row at or below the start wins.
                    If objGroupAbbr.IsEntry = False Then
                        intPasteListIndex = intIndex
                        Exit For
                    End If
                Next
            End If
            Return intPasteListIndex

        End Function

#End Region

#Region " マウスが[リストビュー]上で放された "

        ''' <summary>
        ''' リストボックスでマウスボタンが放された
        ''' </summary>
        Private Sub lstGroup_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            ' The selection may change on mouse release, so the enabled states are recomputed from
            ' the new selection.
            SetButtonsEnabled()
        End Sub

        ''' <summary>
        ''' リストビュー上でキーが放された
        ''' </summary>
        Private Sub lstGroup_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
            SetButtonsEnabled()
        End Sub
#End Region

#Region " データ件数更新 "

        ''' <summary>
        ''' データ件数を更新する
        ''' </summary>
        Public Sub GetDataCount()
            Dim dummy As Integer
            ' The shared counter fills the registered and empty totals for this collection. The
            ' third output is not used here. The empty total is what the Copy check in
            ' GetSelectedRowStatus compares against.
            Utility.CGroupAbbr.DataCount(m_DeviceInfo.DeviceData.Address.GroupAbbrCollection, myEntryCount, myEmptyCount, dummy)
            DispEntryCount(myEntryCount)
        End Sub

        ''' <summary>
        ''' 登録数を表示する
        ''' </summary>
        ''' <param name="intEntryCount">登録数</param>
        Private Sub DispEntryCount(ByVal intEntryCount As Integer)
            'グループ短縮 登録アイテム数+/+登録件数+"件"
            Me.lblGroupItemCount.Text = intEntryCount.ToString + mySpltUnit + CStr(m_DeviceInfo.DeviceData.Address.GroupAbbrCollection.Count) + myItemUnit

        End Sub
#End Region

#Region " コンテキストメニュー項目が選択された "
        Private Sub ctmCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmCopy.Click
            ' The context menu items are enabled together with their buttons, so each menu handler
            ' just triggers the matching button's Click handler.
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
