' Shows the device's program keys in a ListView filtered by send mode, and lets the user edit,
' reset, copy, paste and search them. Rows are built from DeviceData.Address.ProgramKeyCollection.
' Each row's Tag holds its index in that collection, and GetObjectIndex, GetObject and
' SelectedObject use it to map list rows back to keys. Each change sets the key's EditFlag. Then
' GetDataCount refreshes the counts, DispListViewItem redraws the affected rows, SetButtonsEnabled
' works out which actions are allowed, and UpdateTree is notified. Copied keys stay in
' myProgramKeyCopyCollection until a paste writes them into unregistered rows at or below the
' selection.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Common.CFilter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.ProgramKey
Imports CProgramKeyUtility = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility.CProgramKey

Namespace GUI.MdiChild.AddressSetting
    ''' <summary>
    ''' The form works on m_DeviceInfo and m_ParameterInfo, which it uses but does not declare,
    ''' together with the state fields below.
    ''' </summary>
    Public Class MfpProgramKeySetting

#Region " メンバ変数 "
        ''' <summary>
        ''' Snapshot of the keys taken by the last copy. It is replaced as a whole on each copy and
        ''' on Load, and it is read by paste and by the paste-enable checks.
        ''' </summary>
        Private myProgramKeyCopyCollection As CProgramKeyCollection
        Private myMessageBox As CMessageBox
        Private myFilter As CFilter
        ''' <summary>
        ''' Taken from the count label's design-time text in myInit. This must happen before
        ''' DispEntryCount overwrites that label, or the unit would pick up numbers.
        ''' </summary>
        Private myItemUnit As String            '件数(単位)文字列
        Private mySpltUnit As String            '件数(区切り文字)文字列
        ''' <summary>
        ''' Free key count set by GetDataCount. Copy is enabled only when the registered keys in the
        ''' selection fit into it.
        ''' </summary>
        Private myEmptyCount As Integer         '空き件数
        ''' <summary>
        ''' Registered key count set by GetDataCount. When it is zero, search is disabled.
        ''' </summary>
        Private myEntryCount As Integer         '登録件数
        ''' <summary>
        ''' Send modes shown in the filter list. IsView filters rows that hold no entry by the last
        ''' element of this list.
        ''' </summary>
        Private mySendModeList() As String
#End Region

#Region " 定数 "
        ''' <summary>
        ''' Image list positions for the list rows. GetImageIndex returns only 0 (no entry), 9
        ''' (program fax), 10 (program scan) or 11 (delete).
        ''' </summary>
        Private Const IMAGE_INDEX_NO_ENTRY As Integer = 0
        Private Const IMAGE_INDEX_Box As Integer = 1
        Private Const IMAGE_INDEX_Fax As Integer = 2
        Private Const IMAGE_INDEX_Ftp As Integer = 3
        Private Const IMAGE_INDEX_Ifax As Integer = 4
        Private Const IMAGE_INDEX_Email As Integer = 5
        Private Const IMAGE_INDEX_Smb As Integer = 6
        Private Const IMAGE_INDEX_GroupFax As Integer = 7
        Private Const IMAGE_INDEX_GroupScan As Integer = 8
        Private Const IMAGE_INDEX_ProgramFax As Integer = 9
        Private Const IMAGE_INDEX_ProgramScan As Integer = 10
        Private Const IMAGE_INDEX_DELETE As Integer = 11
#End Region

#Region " 初期化処理 "
        '-----------------------------------------------------------------------------------
        ' 機能：コンストラクタ
        ' 引数：_DeviceManagementInfo　[In]デバイス管理情報
        '       _DeviceInfo            [In]デバイス情報
        '       _ParameterInfo         [In]パラメータ情報
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Public Sub New(ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, ByVal _DeviceInfo As DataObject.CDevice, ByVal _ParameterInfo As CParameterInfo)

            ' myInit reads m_ParameterInfo and m_DeviceInfo and wires up controls, so it runs
            ' after the base constructor and after InitializeComponent has created those controls.
            MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

            '/* この呼び出しは Windows フォーム デザイナで必要です。*/
            InitializeComponent()

            '/* Windows フォーム デザイナでの InitializeComponent() 呼び出しの後で初期化を追加します。*/
            myInit()

        End Sub
        '-----------------------------------------------------------------------------------
        ' 機能：コンポーネントの初期化処理
        ' 引数：なし
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Private Sub myInit()

            '変数定義
            Me.myProgramKeyCopyCollection = New CProgramKeyCollection()

            Me.myMessageBox = New CMessageBox(Me.m_ParameterInfo.MessageBoxTitle)
            ' The filter wraps the checked list box created by InitializeComponent, so it can only
            ' be built after that call.
            Me.myFilter = New CFilter(Me.clbSendModeFilter, Me.m_ParameterInfo)

            'コントロールスタイル設定
            CFormUtility.SetControlStyle(Me, Me.ToolTip1)
            CFormUtility.SetResourceContext(Me, Me.EditContextMenu)

            '送信モードリスト作成
            CProgramKeyUtility.CreateSendModeList(mySendModeList, m_ParameterInfo, "", m_DeviceInfo)

            'ListView初期化
            InitListView()

            'フィルタリスト初期化
            Me.myFilter.Initialize(mySendModeList, CParameterInfo.AbbrType.ProgramKey)

            '件数単位文字列取得
            Me.myItemUnit = Space(1) & Me.lblProgramItemCount.Text
            ' Separator placed between the entry count and the total in the count label, giving
            ' text like "5 / 30" followed by myItemUnit.
            Me.mySpltUnit = Space(1) & "/" & Space(1)

            ' Handlers are attached last, so nothing the filter initialization does to the checked
            ' list box triggers a redraw before the list is set up. ItemCheck fires before the
            ' check state changes, which is why the handler passes the event arguments to
            ' SetFilterItem before redrawing.
            AddHandler Me.clbSendModeFilter.ItemCheck, AddressOf Me.clbSendModeFilter_ItemCheck
            AddHandler Me.lstProgramKey.MouseUp, AddressOf Me.lstProgramKey_MouseUp
            AddHandler Me.lstProgramKey.KeyUp, AddressOf Me.lstProgramKey_KeyUp
            AddHandler Me.lstProgramKey.DoubleClick, AddressOf Me.lstProgramKey_DoubleClick

        End Sub
        '-----------------------------------------------------------------------------------
        ' 機能：ListViewの初期化処理
        ' 引数：なし
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Private Sub InitListView()

            'スタイル設定
            CFormUtility.SetListViewStyle(lstProgramKey, EditContextMenu, imgSendMode, True)

            'カラム設定
            CProgramKeyUtility.ResetListColumns(m_ParameterInfo.ProgramKeyListColumn, lstProgramKey)

        End Sub
        '-----------------------------------------------------------------------------------
        ' 機能：表示チェック
        ' 引数：object					[In]          プログラムキー情報
        '       
        ' 戻値：False：非表示 ／ True：表示                                       
        '-----------------------------------------------------------------------------------
        Private Function IsView(ByVal objProgramKey As CProgramKey) As Boolean

            ' Registered keys are filtered by their own send mode. Rows with no entry are always
            ' judged by the last send mode in the list, which the existing comment calls the None
            ' filter. Unchecking that entry therefore hides every empty key.
            If objProgramKey.IsEntry Then
                'フィルタリング設定（送信機能以外に登録されているときは、Noneのフィルタリング設定を行う）
                Return myFilter.IsCheckSendMode(objProgramKey.SendConfiguration.AddressInfo.SendMode)
            Else
                'フィルタリング設定（Noneのフィルタリング設定を行う）
                Return myFilter.IsCheckSendMode(mySendModeList(UBound(mySendModeList)))
            End If

        End Function
#End Region

#Region " 表示 "
        '-----------------------------------------------------------------------------------
        ' 機能：項目の値を求める
        ' 引数：objProgramKey                   [In]          プログラムキー情報
        '       intItemNo                       [In]          項目No
        '       objAbbrCollection               [In]          短縮情報コレクション  
        '       objGroupAbbrCollection          [In]          グループ短縮情報コレクション
        ' 戻値：項目の値                                       
        '-----------------------------------------------------------------------------------
        Private Overloads Function GetItemData(ByVal objProgramKey As CProgramKey, _
                                               ByVal intItemNo As Integer, _
                                               ByVal objAbbrCollection As CAbbrCollection, _
                                               ByVal objGroupAbbrCollection As CGroupAbbrCollection) As String

            ' The column's ItemNo picks the value: 0 status text from EditFlag, 1 displayed key
            ' number, 2 name, 3 send mode name, 4 address text resolved through the abbreviation
            ' collections. Any other ItemNo shows an empty cell.
            Select Case intItemNo
                Case 0 '状態
                    Return m_ParameterInfo.GetStatusMessage(objProgramKey.EditFlag)
                Case 1 'KEY番号
                    Return objProgramKey.DispKeyNo
                Case 2 '名称
                    Return objProgramKey.Name
                Case 3 '動作種別
                    Return m_ParameterInfo.GetSendModeNameProgramKey(objProgramKey.SendConfiguration.AddressInfo.SendMode, objProgramKey.IsEntry)
                Case 4 '宛先情報
                    Return m_ParameterInfo.GetAddressPhone(objProgramKey.SendConfiguration.AddressInfo, objAbbrCollection, objGroupAbbrCollection)
                Case Else
                    Return ""
            End Select

        End Function
        '-----------------------------------------------------------------------------------
        ' 機能：イメージ番号を取得する
        ' 引数：objProgramKey                [In]          プログラムキー情報
        ' 戻値：イメージ番号
        '-----------------------------------------------------------------------------------
        Private Function GetImageIndex(ByVal objProgramKey As CProgramKey) As Integer

            'デフォルト値(未登録)
            GetImageIndex = IMAGE_INDEX_NO_ENTRY

            ' The result starts as IMAGE_INDEX_NO_ENTRY and stays there for NoEntry keys, and for
            ' other keys whose SendGroup is neither "Scan" nor "Fax".
            With objProgramKey
                Select Case .EditFlag
                    Case CEnumDefine.EEditFlag.NoEntry ' 未登録
                        'デフォルト値
                    Case CEnumDefine.EEditFlag.Delete  '削除
                        ' Same value as IMAGE_INDEX_DELETE, so a deleted key shows the delete
                        ' image whatever its send group.
                        GetImageIndex = 11

                    Case Else
                        ' For any flag other than NoEntry or Delete, the image comes from the send
                        ' group. For example, a Read key with SendGroup "Fax" gets
                        ' IMAGE_INDEX_ProgramFax (9).
                        With .SendConfiguration
                            Select Case .SendGroup
                                Case "Scan"
                                    GetImageIndex = IMAGE_INDEX_ProgramScan
                                Case "Fax"
                                    GetImageIndex = IMAGE_INDEX_ProgramFax
                                Case Else
                                    'デフォルト値
                            End Select
                        End With
                End Select
            End With

        End Function
        '-----------------------------------------------------------------------------------
        ' 機能：プログラムキー情報の一覧表示
        ' 引数：なし
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Public Sub DispListView()

            Dim intIndex As Integer
            Dim lvwListItem As ListViewItem
            Dim objProgramKey As CProgramKey

            ' Rebuilds every row from the collection, applying the current filter. Use this after
            ' a filter change. Use ReDispListView or DispListViewItem when only the values change.
            Me.Cursor = Cursors.WaitCursor

            With lstProgramKey

                '再表示
                .BeginUpdate()
                .Items.Clear()
                ' With no sorter, rows stay in collection order. The "rows below the selection"
                ' scans in GetSelectedRowStatus and SearchPasteItemByList depend on this order.
                .ListViewItemSorter = Nothing

                '行追加(プログラムキー情報)
                For Each objProgramKey In m_DeviceInfo.DeviceData.Address.ProgramKeyCollection

                    '表示チェック
                    If IsView(objProgramKey) Then

                        '追加
                        lvwListItem = .Items.Add(GetItemData(objProgramKey, 0, _
                                                 m_DeviceInfo.DeviceData.Address.AbbrCollection, _
                                                 m_DeviceInfo.DeviceData.Address.GroupAbbrCollection), _
                                                 GetImageIndex(objProgramKey))

                        ' Column 0 always holds the status (item 0) as the item text. Sub items
                        ' are added only for visible columns, so sub item positions follow visible
                        ' columns only. The Tag set below stores CInt(KeyNo) - 1 as the collection
                        ' index; for example, KeyNo "3" gives Tag 2.
                        With lvwListItem

                            '各項目の値
                            For intIndex = 1 To m_ParameterInfo.ProgramKeyListColumn.Count - 1
                                If m_ParameterInfo.ProgramKeyListColumn(intIndex).ColumnVisible Then
                                    .SubItems.Add(GetItemData(objProgramKey, _
                                                              m_ParameterInfo.ProgramKeyListColumn(intIndex).ItemNo, _
                                                              m_DeviceInfo.DeviceData.Address.AbbrCollection, _
                                                              m_DeviceInfo.DeviceData.Address.GroupAbbrCollection))
                                End If
                            Next

                            'キーNo
                            .Tag = CInt(objProgramKey.KeyNo) - 1

                        End With

                    End If

                Next

                ' Items.Clear removed the selection, so row 0 is selected whenever any row is
                ' shown. SetButtonsEnabled then runs before GetDataCount, so it sees the counts
                ' from the previous GetDataCount call. Load calls GetDataCount first, so the first
                ' display uses current counts.
                .EndUpdate()
                If (.Items.Count > 0) AndAlso (.SelectedItems.Count = 0) Then
                    .Items(0).Selected = True
                End If

            End With


            '選択されている行のボタン制御
            SetButtonsEnabled()

            '件数取得
            GetDataCount()

            Me.Cursor = Cursors.Default

        End Sub
        '-----------------------------------------------------------------------------------
        ' 機能：指定されたListView項目を表示する
        ' 引数：objListViewItem     [In]          ListViewItemオブジェクト
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Private Sub DispListViewItem(ByVal objListViewItem As ListViewItem)

            Dim intIndex As Integer
            Dim intSubItemIndex As Integer
            Dim objProgramKey As CProgramKey

            ' Redraws an existing row in place from the key its Tag points to. This relies on the
            ' column layout being unchanged since DispListView built the row.
            objProgramKey = Me.GetObject(Me.GetObjectIndex(objListViewItem))

            With objListViewItem

                'ImageIndex
                .ImageIndex = GetImageIndex(objProgramKey)

                With .SubItems

                    '状態の取得
                    intSubItemIndex = 0
                    ' Sub item 0 is the item's own text, which holds the status, as in
                    ' DispListView.
                    .Item(intSubItemIndex).Text = GetItemData(objProgramKey, 0, _
                                                               m_DeviceInfo.DeviceData.Address.AbbrCollection, _
                                                               m_DeviceInfo.DeviceData.Address.GroupAbbrCollection)

                    '1行目の全ての列を置き換え
                    For intIndex = 1 To m_ParameterInfo.ProgramKeyListColumn.Count - 1
                        ' Counts visible columns only, matching how DispListView added sub items.
                        ' For example, if only columns 1 and 3 are visible, they fill sub items 1
                        ' and 2.
                        If m_ParameterInfo.ProgramKeyListColumn(intIndex).ColumnVisible Then
                            intSubItemIndex += 1
                            .Item(intSubItemIndex).Text = GetItemData(objProgramKey, _
                                                                      m_ParameterInfo.ProgramKeyListColumn(intIndex).ItemNo, _
                                                                       m_DeviceInfo.DeviceData.Address.AbbrCollection, _
                                                                       m_DeviceInfo.DeviceData.Address.GroupAbbrCollection)
                        End If
                    Next
                End With
            End With
        End Sub
        '-----------------------------------------------------------------------------------
        ' 機能：ListView行を再表示する
        ' 引数：なし
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Public Sub ReDispListView()

            Dim intIndex As Integer

            ' Refreshes the text and images of the rows already shown. It does not apply the
            ' filter again, so a row that no longer matches stays listed until DispListView runs.
            With lstProgramKey

                '行追加(データ情報)
                If .Items.Count > 0 Then
                    For intIndex = 0 To .Items.Count - 1
                        DispListViewItem(.Items(intIndex))
                    Next
                End If

            End With

        End Sub
#End Region

#Region " イベントハンドラ "
        '-----------------------------------------------------------------------------------
        ' 機能：サイズ変更イベント処理
        ' 引数：sender                  [In]          イベント発生元
        '       e                       [In]          イベントパラメータNO
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Private Sub MfpAbbrSetting_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        End Sub

        '-----------------------------------------------------------------------------------
        ' 機能：フォームロード時に発生するイベントハンドラ
        ' 引数：sender                  [In]          イベント発生元
        '       e                       [In]          イベントパラメータNO
        ' 戻値：なし                                     
        '-----------------------------------------------------------------------------------
        Private Sub MfpProgramKeySetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

            ' Clears any copied keys left from earlier use. GetDataCount runs before DispListView,
            ' so the first button update sees current counts.
            Me.myProgramKeyCopyCollection = New CProgramKeyCollection()

            '件数取得
            GetDataCount()

            'ListView表示
            DispListView()

        End Sub
#End Region

#Region " ボタン制御ロジック "
        '-----------------------------------------------------------------------------------
        ' 機能：選択されている行に応じて、ボタンの使用/未使用を振り分ける
        ' 引数：なし
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Public Sub SetButtonsEnabled()

            Dim bolAllEdited As Boolean
            Dim objDataEmptyStatusUnder As CParameterInfo.DataEmptyStatus
            Dim objDataEmptyStatusAll As CParameterInfo.DataEmptyStatus
            Dim objDataExistStatus As CParameterInfo.DataExistStatus

            ' Each branch sets the button, the context menu item and the main window menu item
            ' together, so the three always agree.
            Select Case lstProgramKey.SelectedItems.Count

                ' GetSelectedRowStatus is skipped here because it reads SelectedIndices(0), which
                ' exists only when a row is selected.
                Case 0
                    SetEnabledEditButton(False)
                    SetEnabledDeleteButton(False)
                    SetEnabledCopyButton(False)
                    SetEnabledPasteButton(False)

                Case 1
                    ' Fills the empty/exist statuses for the current selection. Only the statuses
                    ' are used below; bolAllEdited is not read here.
                    Call GetSelectedRowStatus(objDataEmptyStatusAll, _
                                                      objDataEmptyStatusUnder, _
                                                      objDataExistStatus, _
                                                      bolAllEdited)
                    With Me.SelectedObject(0)
                        ' A single registered key can be edited and deleted. It can be copied only
                        ' if free slots cover it. It cannot be a paste target.
                        If .IsExist Then
                            SetEnabledEditButton(True)
                            SetEnabledDeleteButton(True)
                            SetEnabledCopyButton((IsExistRegistedData(objDataExistStatus) And _
                                                  IsEmptyPastedData(objDataEmptyStatusAll)))
                            SetEnabledPasteButton(False)
                        Else
                            ' A single unregistered key can be edited to create it. Paste is
                            ' enabled only when copied keys exist and enough non-registered rows
                            ' lie from this row downward.
                            SetEnabledEditButton(True)
                            SetEnabledDeleteButton(False)
                            SetEnabledCopyButton(False)
                            SetEnabledPasteButton(IsExistCopyData(objDataEmptyStatusUnder))
                        End If
                    End With

                Case Else
                    Call GetSelectedRowStatus(objDataEmptyStatusAll, _
                                              objDataEmptyStatusUnder, _
                                              objDataExistStatus, _
                                              bolAllEdited)
                    ' With several rows selected, edit is disabled. Delete needs at least one
                    ' registered key. Copy also needs the registered count to be no greater than
                    ' myEmptyCount.
                    SetEnabledEditButton(False)
                    SetEnabledDeleteButton((IsExistRegistedData(objDataExistStatus)))
                    SetEnabledCopyButton((IsExistRegistedData(objDataExistStatus)) And _
                                        (IsEmptyPastedData(objDataEmptyStatusAll)))
                    SetEnabledPasteButton(False)
            End Select

            '検索
            If Me.myEntryCount = 0 Then
                ' Search depends on the registered count, not on the selection.
                SetEnabledFindButton(False)
            Else
                SetEnabledFindButton(True)
            End If

        End Sub
        '-----------------------------------------------------------------------------------
        ' 機能：登録データがあるかを判断する
        ' 引数：objDataExist            [In]          登録データ状態
        ' 戻値：True                    [Out]         登録データあり
        '       False                                 登録データなし
        '-----------------------------------------------------------------------------------
        Private Function IsExistRegistedData(ByVal objDataExist As CParameterInfo.DataExistStatus) As Boolean

            ' Any value other than the two handled ones falls out of the Select, and the function
            ' returns the Boolean default, False.
            Select Case objDataExist
                Case CParameterInfo.DataExistStatus.NoEntryData '登録データ無し
                    Return False
                Case CParameterInfo.DataExistStatus.ExistEntryData '登録データ有り
                    Return True
            End Select

        End Function
        '-----------------------------------------------------------------------------------
        ' 機能：コピーまたは切り取られたデータを貼り付けられるかを判断する
        ' 引数：objDataEmpty            [In]          空き状態
        ' 戻値：True                    [Out]         貼り付けられる
        '       False                                 貼り付けられない
        '-----------------------------------------------------------------------------------
        Private Function IsEmptyPastedData(ByVal objDataEmpty As CParameterInfo.DataEmptyStatus) As Boolean

            ' LimitOver disables the action and Normal enables it. Any other value returns the
            ' default, False.
            Select Case objDataEmpty
                Case CParameterInfo.DataEmptyStatus.LimitOver '上限超
                    Return False
                Case CParameterInfo.DataEmptyStatus.Normal    '範囲内
                    Return True
            End Select

        End Function
        '-----------------------------------------------------------------------------------
        ' 機能：貼り付けデータが存在する場合貼り付けボタンを有効にする
        ' 引数：objDataEmpty            [In]          空き状態
        ' 戻値：boolean
        '-----------------------------------------------------------------------------------
        Private Function IsExistCopyData(ByVal objDataEmpty As CParameterInfo.DataEmptyStatus) As Boolean
            ' With nothing copied, paste stays disabled whatever the free-row status is.
            If myProgramKeyCopyCollection.Count() = 0 Then
                Return False
            Else
                Select Case objDataEmpty
                    '空きなし
                    Case CParameterInfo.DataEmptyStatus.LimitOver
                        Return False
                        '空きあり
                    Case CParameterInfo.DataEmptyStatus.Normal
                        Return True
                End Select
            End If
        End Function
        '-----------------------------------------------------------------------------------
        ' 機能：編集ボタンの使用/未使用状態設定
        ' 引数：blnEnabled             [In]          True：使用可 ／ False：使用不可
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Private Sub SetEnabledEditButton(ByVal blnEnabled As Boolean)

            ' Sets the form button, its context menu item and the main view's Edit menu entry. The
            ' Delete, Copy, Paste and Find setters below follow the same pattern.
            btnEdit_AcsD.Enabled = blnEnabled               'ボタン
            ctmEdit.Enabled = blnEnabled                    'コンテキストメニュー
            Me.m_ParameterInfo.FDeviceView.mnuEditModify.Enabled = blnEnabled

        End Sub
        '-----------------------------------------------------------------------------------
        ' 機能：削除ボタンの使用/未使用状態設定
        ' 引数：blnEnabled             [In]          True：使用可 ／ False：使用不可
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Private Sub SetEnabledDeleteButton(ByVal bEnabled As Boolean)

            btnDelete_Acs.Enabled = bEnabled                'ボタン
            ctmDelete.Enabled = bEnabled                    'コンテキストメニュー
            Me.m_ParameterInfo.FDeviceView.mnuEditRemove.Enabled = bEnabled

        End Sub
        '-----------------------------------------------------------------------------------
        ' 機能：コピーボタンの使用/未使用状態設定
        ' 引数：blnEnabled             [In]          True：使用可 ／ False：使用不可
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Private Sub SetEnabledCopyButton(ByVal bEnabled As Boolean)

            btnCopy_Acs.Enabled = bEnabled                  'ボタン
            ctmCopy.Enabled = bEnabled                      'コンテキストメニュー
            Me.m_ParameterInfo.FDeviceView.mnuEditCopy.Enabled = bEnabled

        End Sub
        '-----------------------------------------------------------------------------------
        ' 機能：貼り付けボタンの使用/未使用状態設定
        ' 引数：blnEnabled             [In]          True：使用可 ／ False：使用不可
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Private Sub SetEnabledPasteButton(ByVal bEnabled As Boolean)

            btnPaste_Acs.Enabled = bEnabled
            ctmPaste.Enabled = bEnabled
            Me.m_ParameterInfo.FDeviceView.mnuEditPaste.Enabled = bEnabled

        End Sub
        '-----------------------------------------------------------------------------------
        ' 機能：検索ボタンの使用/未使用状態設定
        ' 引数：bEnabled             　　[In]          True：使用可 ／ False：使用不可
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Private Sub SetEnabledFindButton(ByVal bEnabled As Boolean)

            btnFind_AcsD.Enabled = bEnabled               　　'ボタン
            ctmSearch.Enabled = bEnabled                   　　'コンテキストメニュー
            Me.m_ParameterInfo.FDeviceView.mnuEditSearch.Enabled = bEnabled

        End Sub
        '-----------------------------------------------------------------------------------
        ' 機能：選択されている宛先グループ種別情報の状態を取得する
        ' 引数：objDataEmptyAll        [Out]          データ空き状態(上下含む)
        '       objDataEmptyUnder      [Out]          データ空き状態(下のみ)
        '       objDataExist           [Out]          データ存在状態
        '       bolAllEdited           [Out]          選択された行データは全てエントリ？
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Private Sub GetSelectedRowStatus(ByRef objDataEmptyAll As CParameterInfo.DataEmptyStatus, _
                                         ByRef objDataEmptyUnder As CParameterInfo.DataEmptyStatus, _
                                         ByRef objDataExist As CParameterInfo.DataExistStatus, _
                                         ByRef bolAllEdited As Boolean)

            ' Walks the selection to count entry keys and existing keys, then walks the list from
            ' the first selected row to the end to count rows without existing keys. These counts
            ' give the statuses used by SetButtonsEnabled.
            Dim intIndex As Integer
            Dim intSelectedRow As Integer
            Dim intSelectedRowUnderCount As Integer
            Dim intExistCount As Integer

            '初期化
            intSelectedRow = 0
            intSelectedRowUnderCount = 0
            intExistCount = 0

            'エントリー行数チェック
            For intIndex = 0 To lstProgramKey.SelectedItems.Count - 1
                With Me.SelectedObject(intIndex)
                    If .IsEntry Then
                        intSelectedRow += 1
                    End If
                    If .IsExist Then
                        intExistCount += 1
                    End If
                End With
            Next

            '空き件数チェック
            If intExistCount > Me.myEmptyCount Then
                ' Example: three selected keys exist and myEmptyCount is 2. Since 3 > 2, the
                ' status is LimitOver and copy is disabled.
                objDataEmptyAll = CParameterInfo.DataEmptyStatus.LimitOver
            Else
                objDataEmptyAll = CParameterInfo.DataEmptyStatus.Normal
            End If

            'データ存在チェック
            If intExistCount = 0 Then
                objDataExist = CParameterInfo.DataExistStatus.NoEntryData
            Else
                objDataExist = CParameterInfo.DataExistStatus.ExistEntryData
            End If

            'エントリーチェック
            If intSelectedRow = Me.lstProgramKey.SelectedItems.Count Then
                bolAllEdited = True
            Else
                bolAllEdited = False
            End If

            '選択行の下を取得
            Dim datFirstRow As Integer = lstProgramKey.SelectedIndices(0)
            ' The scan covers rows currently shown, so rows hidden by the filter are not counted
            ' as room for a paste.
            Dim datLastRow As Integer = lstProgramKey.Items.Count - 1

            For intIndex = datFirstRow To datLastRow
                ' Counts rows whose key does not exist, including the selected row itself.
                If Not Me.GetObject(GetObjectIndex(lstProgramKey.Items(intIndex))).IsExist Then
                    intSelectedRowUnderCount = intSelectedRowUnderCount + 1
                End If
            Next

            '下部の空き件数チェック
            If Me.myProgramKeyCopyCollection.Count() > intSelectedRowUnderCount Then
                ' Example: three keys copied and two non-existing rows from the selection down.
                ' Since 3 > 2, the status is LimitOver and paste is disabled.
                objDataEmptyUnder = CParameterInfo.DataEmptyStatus.LimitOver
            Else
                objDataEmptyUnder = CParameterInfo.DataEmptyStatus.Normal
            End If


        End Sub
#End Region

#Region "一覧選択状態処理"

        '-----------------------------------------------------------------------------------
        ' 機能：データを取得してくる
        ' 引数：intObjectIndex                  [In]          選択IndexまたはObject Indexの動作に伴うIndex
        ' 戻値：プログラムキー情報                                     
        '-----------------------------------------------------------------------------------
        Default Friend Property GetObject(ByVal intObjectIndex As Integer) As CProgramKey
            Get
                ' Default property indexed by collection position, not list position. The setter
                ' replaces the element in the live device collection.
                Return Me.m_DeviceInfo.DeviceData.Address.ProgramKeyCollection(intObjectIndex)
            End Get
            Set(ByVal value As CProgramKey)
                Me.m_DeviceInfo.DeviceData.Address.ProgramKeyCollection(intObjectIndex) = value
            End Set
        End Property

        '-----------------------------------------------------------------------------------
        ' 機能：IndexName自身を求める
        ' 引数：intLiseViewItem                 [In]          リストビューアイテム
        ' 戻値：objectindex
        '-----------------------------------------------------------------------------------
        Private Function GetObjectIndex(ByVal intListViewItem As ListViewItem) As Integer
            ' Tag was set to CInt(KeyNo) - 1 when the row was built, so this returns the
            ' collection index.
            Return CInt(intListViewItem.Tag)
        End Function

        '-----------------------------------------------------------------------------------
        ' 機能：選択されているデータオブジェクトを取得する
        ' 引数：intSelectedIndex                [In]          選択index
        ' 戻値：選択されたデータオブジェクト                                       
        '-----------------------------------------------------------------------------------
        Private Function SelectedObject(ByVal intSelectedIndex As Integer) As CProgramKey

            ' Selected_Index -> Object_Index の変換
            Dim datObjectIndex As Integer = SelectedObjectIndex(intSelectedIndex)

            ' With nothing selected, this returns Nothing. Callers in this class use it only when
            ' at least one row is selected.
            If (datObjectIndex < 0) Then
                Return Nothing
            End If

            Return Me.GetObject(datObjectIndex)

        End Function

        '-----------------------------------------------------------------------------------
        ' 機能：選択リストIndexからデータオブジェクトIndexを取得する
        ' 引数：intSelectedIndex                [In]          選択index
        ' 戻値：選択リストをデータオブジェクトIndexの値                                      
        '-----------------------------------------------------------------------------------
        Private Function SelectedObjectIndex(ByVal intSelectedIndex As Integer) As Integer

            ' Returns -1 when nothing is selected. Otherwise intSelectedIndex is a position within
            ' SelectedItems and must be below its count.
            If (Me.lstProgramKey.SelectedItems.Count = 0) Then
                Return -1
            End If

            Return Me.GetObjectIndex(Me.lstProgramKey.SelectedItems(intSelectedIndex))

        End Function

#End Region

#Region " 件数処理 "
        '-----------------------------------------------------------------------------------
        ' 機能：件数（登録件数と空き件数）を取得する
        ' 引数：なし
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Public Sub GetDataCount()

            ' myEntryCount and myEmptyCount are passed to DataCount and are set nowhere else in
            ' this class. Button state and the count label therefore depend on this call. The
            ' maximum count is collected but not used here.
            Dim intMaxCount As Integer           '最大登録可能件数

            'プログラムキー情報
            CProgramKeyUtility.DataCount(Me.m_DeviceInfo.DeviceData.Address.ProgramKeyCollection, _
                                  Me.myEntryCount, _
                                  Me.myEmptyCount, _
                                  intMaxCount)

            '表示
            DispEntryCount(Me.myEntryCount)

        End Sub
        '-----------------------------------------------------------------------------------
        ' 機能：登録件数を表示する
        ' 引数：intEntryCount   　　[In]          登録件数
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Private Sub DispEntryCount(ByVal intEntryCount As Integer)

            ' Example: 5 registered keys in a collection of 30 give "5 / 30" followed by a space
            ' and the label's original text.
            Me.lblProgramItemCount.Text = intEntryCount.ToString() & Me.mySpltUnit & _
                                          m_DeviceInfo.DeviceData.Address.ProgramKeyCollection.Count & Me.myItemUnit

        End Sub

#End Region

#Region " 検索ボタン操作 "
        '-----------------------------------------------------------------------------------
        ' 機能：検索ボタンクリック
        ' 引数：sender              [In]          イベント発生元
        '       e                   [In]          イベントパラメータ 
        ' 戻値：なし                                   
        '-----------------------------------------------------------------------------------
        Private Sub btnFind_AcsD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFind_AcsD.Click

            Dim frmFindKeyWord As FFindKeyWord

            ' The dialog searches lstProgramKey directly, using the columns that GetFindColumn
            ' returns for items 0 and 2 of the program key column layout.
            frmFindKeyWord = New FFindKeyWord(m_ParameterInfo.MessageBoxTitle, _
                                              m_ParameterInfo.HelpFolderPath, _
                                              lstProgramKey, _
                                              m_ParameterInfo.GetFindColumn(0, m_ParameterInfo.ProgramKeyListColumn), _
                                              m_ParameterInfo.GetFindColumn(2, m_ParameterInfo.ProgramKeyListColumn), _
                                              "")

            With frmFindKeyWord
                .FindWord = m_ParameterInfo.FindKeyWord
                .ShowDialog()
                ' The search word is stored back in m_ParameterInfo, so the next search dialog
                ' opens with the last word used.
                m_ParameterInfo.FindKeyWord = .FindWord
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here.
                .Dispose()
            End With

            ' The dialog can change the list selection, so the buttons are recalculated.
            SetButtonsEnabled()
        End Sub
#End Region

#Region " 編集操作 "

        ''' <summary>
        ''' Reads the key at the same collection index from DeviceDataB02, which CreateOriginalInfo
        ''' uses as the baseline for an edit.
        ''' </summary>
        Private Function GetOriginalInfo(ByVal intIndex As Integer) As CProgramKey
            Return Me.m_DeviceInfo.DeviceDataB02.Address.ProgramKeyCollection(intIndex)
        End Function

        ''' <summary>
        ''' Builds the reference key that the edit dialog and btnEdit_AcsD_Click compare against.
        ''' The baseline's flag decides the result. For NoEntry, the result is the current key reset
        ''' to defaults and marked NoEntry. For Read, it depends on the current flag. For any other
        ''' flag, it is a copy of the baseline.
        ''' </summary>
        Private Function CreateOriginalInfo(ByVal intIndex As Integer) As CProgramKey

            Select Case GetOriginalInfo(intIndex).EditFlag
                Case CEnumDefine.EEditFlag.NoEntry '未登録

                    Dim objProgramKey As CProgramKey

                    ' A copy is reset, so the key in the collection is not changed by building the
                    ' reference.
                    objProgramKey = Me.GetObject(intIndex).Copy()
                    CProgramKeyUtility.SettingDefault(objProgramKey)

                    objProgramKey.EditFlag = CEnumDefine.EEditFlag.NoEntry

                    Return objProgramKey

                Case CEnumDefine.EEditFlag.Read '読込
                    Dim objProgramKey As CProgramKey

                    ' If a key that was read is currently Delete, the reference is its defaults
                    ' marked Read. Otherwise the reference is the baseline copy.
                    Select Case Me.GetObject(intIndex).EditFlag
                        Case CEnumDefine.EEditFlag.Delete '削除

                            objProgramKey = Me.GetObject(intIndex).Copy()
                            CProgramKeyUtility.SettingDefault(objProgramKey)

                            objProgramKey.EditFlag = CEnumDefine.EEditFlag.Read

                            Return objProgramKey

                        Case Else
                            Return GetOriginalInfo(intIndex).Copy()
                    End Select

                Case Else
                    Return GetOriginalInfo(intIndex).Copy()
            End Select

        End Function

        '------------------------------------------------------------------------------
        ' 機能：編集ボタンクリック
        ' 引数：sender              [In]          イベント発生元
        '       e                   [In]          イベントパラメータ 
        ' 戻値：なし                    
        '------------------------------------------------------------------------------
        Private Sub btnEdit_AcsD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit_AcsD.Click

            ' Edit is enabled only for a single selection, so index 0 is the key being edited.
            Dim dlgEdit As New FSingleEdit(Me.m_ParameterInfo, Me.m_DeviceInfo)

            'To Index変換
            Dim intObjectIndex As Integer = SelectedObjectIndex(0)

            '元のデータ
            Dim objOriginalInfo As CProgramKey = CreateOriginalInfo(intObjectIndex)

            Dim intEditFlag As CEnumDefine.EEditFlag

            'データセット
            With dlgEdit
                ' The dialog gets a copy, so a cancelled dialog leaves the collection untouched.
                .EditProgramKey = Me.GetObject(intObjectIndex).Copy()
                .OriginalProgramKey = objOriginalInfo

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                    ' The new flag comes from the reference's flag. If the result equals the
                    ' reference, that flag is restored. Otherwise Read becomes Edit and NoEntry
                    ' becomes Add, and other flags keep whatever the dialog left. Example: a Read
                    ' key renamed gives Edit; renamed back so Equals matches gives Read again.
                    intEditFlag = objOriginalInfo.EditFlag

                    'プログラムキー
                    If .EditProgramKey.Equals(objOriginalInfo) Then
                        .EditProgramKey.EditFlag = intEditFlag
                    Else
                        Select Case intEditFlag
                            Case CEnumDefine.EEditFlag.Read
                                .EditProgramKey.EditFlag = CEnumDefine.EEditFlag.Edit
                            Case CEnumDefine.EEditFlag.NoEntry
                                .EditProgramKey.EditFlag = CEnumDefine.EEditFlag.Add
                            Case Else

                        End Select
                    End If

                    'プログラムキー
                    Me.GetObject(intObjectIndex) = .EditProgramKey

                    '件数取得
                    GetDataCount()

                    ' Only the edited row is redrawn, so the filter is not applied again until
                    ' DispListView runs.
                    Me.DispListViewItem(lstProgramKey.SelectedItems(0))

                End If

            End With

            'ボタンの制御
            SetButtonsEnabled()

            ' Disposed after the OK branch has read EditProgramKey from the dialog.
            dlgEdit.Dispose()

            '/* 終了処理 */
            lstProgramKey.Focus()
            ' The tree is updated on every exit from the handler, including a cancelled dialog.
            m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
        End Sub
#End Region

#Region "削除操作"

        '-----------------------------------------------------------------------------------
        ' 機能：削除ボタンクリック
        '       選択している設定値を空に設定する　ー　行は削除しない
        '       設定項目は下記を現在のDefault値に戻す
        '           プログラムキー
        '-----------------------------------------------------------------------------------
        Private Sub btnDelete_Acs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete_Acs.Click

            Dim intIndex As Integer
            Dim objProgramKey As CProgramKey

            '宛先選択確認
            If Me.myMessageBox.ShowYesNoMsg("Message_DeleteAddressItem") <> DialogResult.Yes Then
                Return
            End If

            ' Each selected key is reset in place on the object GetObject returns. The row is then
            ' redrawn from the collection. Rows stay in the list even when their key becomes
            ' unregistered.
            For intIndex = 0 To lstProgramKey.SelectedItems.Count - 1

                'Selected_Index -> Object_Index の変換
                objProgramKey = Me.SelectedObject(intIndex)

                With objProgramKey
                    ' Edit and Read become Delete. Add, Invalid and Unknown become NoEntry.
                    ' NoEntry and Delete keep their flag.
                    Select Case .EditFlag
                        Case CEnumDefine.EEditFlag.Edit, CEnumDefine.EEditFlag.Read
                            .EditFlag = CEnumDefine.EEditFlag.Delete
                        Case CEnumDefine.EEditFlag.Add
                            .EditFlag = CEnumDefine.EEditFlag.NoEntry
                        Case CEnumDefine.EEditFlag.Invalid, CEnumDefine.EEditFlag.Unknown
                            .EditFlag = CEnumDefine.EEditFlag.NoEntry
                    End Select

                    ' The name is cleared before SettingDefault resets the other settings.
                    .Name = ""

                    '初期設定に戻す
                    CProgramKeyUtility.SettingDefault(objProgramKey)

                    'リスト再表示
                    Me.DispListViewItem(lstProgramKey.SelectedItems(intIndex))

                End With

            Next

            ' Counts and buttons are refreshed once after the whole loop rather than for each row.
            GetDataCount()

            'ボタンの制御
            SetButtonsEnabled()

            '/* 終了処理 */
            lstProgramKey.Focus()
            m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
        End Sub
#End Region

#Region "キーコピー操作"

        '-----------------------------------------------------------------------------------
        ' 機能：コピーボタンクリック
        '       データが一件しかない場合
        '           コピーした状態を貼り付け時に該当行に貼り付ける
        '       データが複数行の場合
        '           貼り付け時は選択行の一番上から下に向かって貼り付ける
        '-----------------------------------------------------------------------------------
        Private Sub btnCopy_Acs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy_Acs.Click

            Dim intIndex As Integer
            Dim objProgramKey As CProgramKey

            'プログラムキーコピーコレクション生成
            myProgramKeyCopyCollection = New CProgramKeyCollection()

            'コピーデータの取得
            For intIndex = 0 To lstProgramKey.SelectedItems.Count - 1

                ' Every copy starts a new collection, so earlier copies are dropped. Only entry
                ' keys are kept, in selection order. Paste uses that order to fill rows from the
                ' top down.
                objProgramKey = Me.SelectedObject(intIndex).Copy

                '該当レコードに貼り付けるため、エントリーのみをコピー
                If objProgramKey.IsEntry Then
                    myProgramKeyCopyCollection.Add(Me.SelectedObject(intIndex).Copy)
                End If

            Next

        End Sub
#End Region

#Region "キー貼り付け操作"
        '-----------------------------------------------------------------------------------
        ' 機能：貼り付けボタンクリック
        '
        '       データが一件しかない場合
        '           コピーした状態を貼り付け時に該当行に貼り付ける
        '
        '       データが複数行の場合
        '           貼り付け時は選択行の一番上から下に向かって貼り付ける
        '           行数が増えた場合、貼り付けられるデータは上から順に行数分のみとする
        '-----------------------------------------------------------------------------------
        Private Sub btnPaste_Acs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPaste_Acs.Click

            'コピーデータなし
            If myProgramKeyCopyCollection.Count = 0 Then
                ' Paste is normally disabled when nothing is copied. This check covers being
                ' called anyway.
                myMessageBox.ShowErrorMsg("Error_NoSelectItem", "")
                Return
            End If

            '貼り付け行(リストview)
            Dim intIndex As Integer
            'データコピー先行数(リストview)
            Dim intDescIndex As Integer
            'データコピー先行数(オブジェクト)
            Dim intObjIndex As Integer
            Dim intFirstSelectedIndex As Integer
            Dim strKeyNo As String

            '貼り付け開始行
            intFirstSelectedIndex = lstProgramKey.SelectedIndices(0)

            ' Each copied key goes into the next row without an entry at or below the start row,
            ' and the search then resumes below that row. Example: copies A and B, start row 2,
            ' rows 2 and 4 registered, rows 3 and 5 empty: A goes to row 3 and B to row 5.
            For intIndex = 0 To myProgramKeyCopyCollection.Count - 1
                'コピーされたキーの数だけ処理を行う

                'NoEntry行の取得
                intDescIndex = Me.SearchPasteItemByList(intFirstSelectedIndex)

                'コピー行にNoEntry行が存在しない場合
                If intDescIndex < 0 Then
                    ' When no rows without an entry remain, the remaining copied keys are not
                    ' pasted.
                    Exit For
                End If

                'IndexNo変換
                intObjIndex = GetObjectIndex(lstProgramKey.Items(intDescIndex))

                ' The target keeps its own KeyNo. The copied key's KeyNo would otherwise overwrite
                ' it and break the Tag-to-index mapping.
                strKeyNo = Me.m_DeviceInfo.DeviceData.Address.ProgramKeyCollection(intObjIndex).KeyNo

                '一致データの貼り付け
                Me.m_DeviceInfo.DeviceData.Address.ProgramKeyCollection(intObjIndex) = myProgramKeyCopyCollection.Item(intIndex).Copy

                With Me.m_DeviceInfo.DeviceData.Address.ProgramKeyCollection(intObjIndex)
                    ' A pasted key is always marked Add, whatever flag the target row had. A fresh
                    ' Copy is stored each time, so the same copies can be pasted again.
                    .EditFlag = CEnumDefine.EEditFlag.Add

                    .KeyNo = strKeyNo

                End With

                '貼り付けは常に一件なので、Selectedindexは変えない
                Me.DispListViewItem(lstProgramKey.Items(intDescIndex))

                '貼り付け開始行数を一行下げる
                intFirstSelectedIndex = intDescIndex + 1

            Next

            ' Counts are refreshed before the buttons, because the button checks read myEmptyCount
            ' and myEntryCount.
            GetDataCount()
            'ボタン制御
            SetButtonsEnabled()

            '/* 終了処理 */
            lstProgramKey.Focus()
            m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
        End Sub
        '-----------------------------------------------------------------------------------
        ' 機能：上部から未登録データを、指定行分のデータを取得する
        ' 引数：intFirstListIndex           [In]          空行を取得する検索開始行
        ' 戻値：long
        '-----------------------------------------------------------------------------------
        Private Function SearchPasteItemByList(ByVal intFirstListIndex As Integer) As Integer

            Dim intIndex As Integer
            ' Returns the list index of the first shown row at or after the start whose key has no
            ' entry, or -1 when there is none.
            Dim lngIndex As Integer = -1
            Dim lngObjIndex As Integer

            '行数が超えていなければ検索する
            If intFirstListIndex <= lstProgramKey.Items.Count - 1 Then

                ' The guard above returns -1 when the start is past the last row. This happens
                ' when the previous paste filled the last row and the start became Count.
                For intIndex = intFirstListIndex To lstProgramKey.Items.Count - 1

                    'IndexNo変換
                    lngObjIndex = GetObjectIndex(lstProgramKey.Items(intIndex))

                    '空き行が見つかったら該当行(RowData)を返す
                    If Not Me.GetObject(lngObjIndex).IsEntry Then
                        ' The result is a list position, not a collection index. The caller
                        ' converts it through the row's Tag.
                        lngIndex = intIndex
                        Exit For
                    End If

                Next

            Else
                '空き行なしなので、-１を返す
                lngIndex = -1

            End If

            ' The result is -1 unless a free row was found.
            Return lngIndex

        End Function
#End Region

#Region "コンテキストメニューのリスナ"

        '-----------------------------------------------------------------------------------
        ' 機能：リスナー（キー短縮一覧 ListView）
        ' 引数：sender                  [In]          イベント発生元
        '       e                       [In]          イベントパラメータ 
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Private Sub lstProgramKey_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
            ' PerformClick raises Click only when the button can be selected, so a double-click
            ' does nothing while edit is disabled.
            btnEdit_AcsD.PerformClick()
        End Sub
        '-----------------------------------------------------------------------------------
        ' 機能：リスナー (リストViewのKeyUp）
        ' 引数：sender                  [In]          イベント発生元
        '       e                       [In]          イベントパラメータ 
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Private Sub lstProgramKey_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
            ' Keyboard navigation changes the selection, so the buttons are recalculated after
            ' each key release.
            Me.SetButtonsEnabled()
        End Sub
        '-----------------------------------------------------------------------------------
        ' 機能：リスナー (リストViewのMouseUp）
        ' 引数：sender                  [In]          イベント発生元
        '       e                       [In]          イベントパラメータ 
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Private Sub lstProgramKey_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            ' Mouse selection changes are handled the same way as key releases.
            Me.SetButtonsEnabled()
        End Sub
        '-----------------------------------------------------------------------------------
        ' 機能：リスナー (コピー）
        ' 引数：sender                  [In]          イベント発生元
        '       e                       [In]          イベントパラメータ 
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Private Sub ctmCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmCopy.Click
            ' Context menu items call the button's PerformClick, so each action has a single
            ' implementation.
            Me.btnCopy_Acs.PerformClick()
        End Sub
        '-----------------------------------------------------------------------------------
        ' 機能：リスナー (削除）
        ' 引数：sender                  [In]          イベント発生元
        '       e                       [In]          イベントパラメータ 
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Private Sub ctmDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmDelete.Click
            ' Delete from the context menu uses the same path as the Delete button, including its
            ' confirmation prompt.
            Me.btnDelete_Acs.PerformClick()
        End Sub
        '-----------------------------------------------------------------------------------
        ' 機能：リスナー (編集）
        ' 引数：sender                  [In]          イベント発生元
        '       e                       [In]          イベントパラメータ 
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Private Sub ctmEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmEdit.Click
            ' Edit from the context menu opens the same single-key edit dialog.
            Me.btnEdit_AcsD.PerformClick()
        End Sub
        '-----------------------------------------------------------------------------------
        ' 機能：リスナー (貼り付け）
        ' 引数：sender                  [In]          イベント発生元
        '       e                       [In]          イベントパラメータ 
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Private Sub ctmPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmPaste.Click
            ' Paste from the context menu follows the button's path, including the empty-copy
            ' error message.
            Me.btnPaste_Acs.PerformClick()
        End Sub
        '-----------------------------------------------------------------------------------
        ' 機能：リスナー (検索）
        ' 引数：sender                  [In]          イベント発生元
        '       e                       [In]          イベントパラメータ 
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Private Sub ctmSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmSearch.Click
            ' Search from the context menu opens the same find dialog as the Find button.
            Me.btnFind_AcsD.PerformClick()
        End Sub
#End Region

#Region "フィルタリスト操作"
        '-----------------------------------------------------------------------------------
        ' 機能：フィルタリスト操作
        ' 引数：sender                  [In]          イベント発生元
        '       e                       [In]          イベントパラメータ 
        ' 戻値：なし
        '-----------------------------------------------------------------------------------
        Private Sub clbSendModeFilter_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)

            '各フィルタの状態を設定
            myFilter.SetFilterItem(e)

            '再表示
            DispListView()

        End Sub
#End Region

    End Class
End Namespace
