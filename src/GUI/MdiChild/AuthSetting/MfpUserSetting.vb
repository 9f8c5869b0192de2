' Shows the users of the device's authentication settings in a list view and changes them through
' add, edit, delete, copy, paste, counter clear and limit dialogs. Each row's Tag holds the index
' of its user in m_DeviceInfo.DeviceData.Authentication.UserCollection. GetObject, GetObjectIndex
' and SelectedObjectIndex use that Tag to move between rows and data. Edit flags come from
' comparing a user with the entry at the same index in DeviceDataB02's user collection. After a
' change, the handlers redraw rows, recount entries through CUser.DataCount, reset button and menu
' states in SetButtonsEnabled, and call UpdateTree without waiting for confirmation.
Imports DRADEVIO.BT.PSA.V2.DataObject
Imports DRADEVIO.BT.PSA.V2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.BT.PSA.V2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.BT.PSA.V2.Plugin.GsLpPh20Plugin.GUI.Common
Imports DRADEVIO.BT.PSA.V2.Plugin.GsLpPh20Plugin.Utility

Namespace GUI.MdiChild.AuthSetting
Public Class MfpUserSetting

    '--------------------------------------------------------------------------
    ' 変数定義
    '--------------------------------------------------------------------------
    Private myMessageBox As CMessageBox
    ''' <summary>
    ''' Unit suffix for the count label. myInit builds it once from the label's designer text, with
    ''' a leading space, and DispEntryCount appends it after the numbers.
    ''' </summary>
    Private myItemUnit As String
    ''' <summary>
    ''' Separator between the entry count and the maximum: 5 and 100 become "5 / 100" before the
    ''' unit suffix.
    ''' </summary>
    Private mySpltUnit As String
    ''' <summary>
    ''' Free slots reported by the last GetDataCount. IsDataFull returns False when this is 0, which
    ''' disables Add.
    ''' </summary>
    Private myEmptyCount As Integer
    ''' <summary>
    ''' Entry count from the last GetDataCount, which is also that method's return value.
    ''' </summary>
    Private myEntryCount As Integer

    ''' <summary>カウンタークリア、リミット設定結果</summary>
    Private myResultCounterLimitSetting As GUI.Setting.Authentication.CResultCounterLimitSetting


    '--------------------------------------------------------------------------
    ' コンストラクタ
    '--------------------------------------------------------------------------
    ''' <summary>コンストラクタ</summary>
    Public Sub New(ByVal _DeviceManagementInfo As DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement.CDeviceManagementInfo, ByVal _DeviceInfo As DRADEVIO.BT.PSA.V2.DataObject.CDevice, ByVal _ParameterInfo As CParameterInfo)
        ' myInit runs after both base construction and InitializeComponent, because it reads
        ' m_ParameterInfo and the designer controls.
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        myInit()
    End Sub


    '--------------------------------------------------------------------------
    ' 初期化処理
    '--------------------------------------------------------------------------
    ''' <summary>初期化処理</summary>
    Private Sub myInit()
        ' --- 共通処理
        myMessageBox = New CMessageBox(m_ParameterInfo.MessageBoxTitle)

        ' --- カウンタークリア、リミット設定用オブジェクトの初期化
        myResultCounterLimitSetting = New GUI.Setting.Authentication.CResultCounterLimitSetting()

        ' --- ウィンドウスタイル設定
        Library.CFormUtility.SetControlStyle(Me, ToolTip1)
        Library.CFormUtility.SetResourceContext(Me, EditContextMenuUser)

        ' --- データ数表示初期化
        Me.InitListView()

        ' Read before DispEntryCount first rewrites lblUserItemCount, because the label's designer
        ' text is reused as the unit of every later count display.
        myItemUnit = Space(1) & lblUserItemCount.Text
        mySpltUnit = Space(1) & "/" & Space(1)

        ' --- リストビューのマウスとキーボードイベントハンドラ登録
        AddHandler lstUser.MouseUp, AddressOf Me.lstUser_MouseUp
        ' The handlers are attached here, not through Handles. Mouse and key releases re-evaluate
        ' button states after the selection changes, and a double-click acts like the Edit button.
        AddHandler lstUser.KeyUp, AddressOf Me.lstUser_KeyUp
        AddHandler lstUser.DoubleClick, AddressOf lstUser_DoubleClick
    End Sub

    Private Sub InitListView()
        CFormUtility.SetListViewStyle(lstUser, EditContextMenuUser, imgUserTrack, True)
        ' Rebuilds the columns from the saved column settings. DispListView later adds sub-items
        ' only for columns marked visible, so both must read the same UserListColumn.
        CUser.ResetListColumns(m_ParameterInfo.UserListColumn, lstUser)
    End Sub

    ''' <summary>
    ''' Filter for DispListView. It accepts every user, so each collection entry gets a row and row
    ''' Tags line up with collection indices.
    ''' </summary>
    Private Function IsView(ByVal objUserInfo As DRADEVIO.BT.PSA.V2.DataObject.Device.UserAuth.CUserInfo) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Maps a column item number to the text shown for one user. 0 gives the status message for
    ''' EditFlag, 1 and 2 the name and address, 3 the print permission, 6 to 9 and 11 the function
    ''' flags, and 13 the total print limit with the total counter. Any other number, such as 4, 5,
    ''' 10 or 12, returns an empty string, so those columns show blank cells.
    ''' </summary>
    Private Function GetItemData(ByVal objUserInfo As DRADEVIO.BT.PSA.V2.DataObject.Device.UserAuth.CUserInfo, ByVal intItemNo As Integer) As String
        With objUserInfo
            Select Case intItemNo
                Case 0       ' 状態
                    Return m_ParameterInfo.GetStatusMessage(.EditFlag)
                Case 1       ' ユーザー名
                    Return .AuthUserSetting.UserName
                Case 2       ' アドレス
                    Return .AuthUserSetting.Address
                Case 3       ' プリント
                    Return m_ParameterInfo.GetUserPrintEnabled(.AuthUserSetting)
                Case 6       ' コピー
                    Return m_ParameterInfo.GetFunctionEnabled(.AuthUserSetting.FunctionLimit.IsEnableCopy)
                Case 7       ' スキャン
                    Return m_ParameterInfo.GetFunctionEnabled(.AuthUserSetting.FunctionLimit.IsEnableScan)
                Case 8       ' Fax
                    Return m_ParameterInfo.GetFunctionEnabled(.AuthUserSetting.FunctionLimit.IsEnableFaxSend)
                Case 9       ' ボックス
                    Return m_ParameterInfo.GetFunctionEnabled(.AuthUserSetting.FunctionLimit.IsEnableBox)
                Case 11      ' 印刷
                    Return m_ParameterInfo.GetFunctionEnabled(.AuthUserSetting.FunctionLimit.IsEnablePrintSend)
                Case 13        ' 制限
                    ' The limit column combines three values: whether the total limit is on, the
                    ' limit itself and the current total counter.
                    Return m_ParameterInfo.GetCounterLimit(.AuthUserSetting.TotalPrint.IsLimitOn, .AuthUserSetting.TotalPrint.Limit, .AuthCounter.TotalCounter)
                Case Else
                    Return ""
            End Select
        End With
    End Function

    ''' <summary>
    ''' Chooses the row icon from the edit flag. Empty gives index 0, Deleted gives 2 and every
    ''' other flag gives 1, each an index into the list view's image list.
    ''' </summary>
    Private Function GetImageIndex(ByVal objUserInfo As DRADEVIO.BT.PSA.V2.DataObject.Device.UserAuth.CUserInfo) As Integer
        Dim intIndex As Integer = 0
        With objUserInfo
            Select Case .EditFlag
                Case BT.PSA.V2.DataObject.Device.Common.CEnumDefine.EEditFlag.Empty
                    intIndex = 0
                Case BT.PSA.V2.DataObject.Device.Common.CEnumDefine.EEditFlag.Deleted
                    intIndex = 2
                Case Else
                    intIndex = 1
            End Select
        End With
        Return intIndex
    End Function

#Region "リストビューの表示処理"
    ''--------------------------------------------------------------------------
    ' リストビューの表示処理
    '--------------------------------------------------------------------------
    ''' <summary>リストビューの表示処理</summary>
    Public Sub DispListView()
        ' リストの番号
        Dim intListNo As Integer = 0
        Dim intItemNo As Integer
        Dim objListViewItem As ListViewItem
        Dim objUserInfo As DRADEVIO.BT.PSA.V2.DataObject.Device.UserAuth.CUserInfo

        ' マウスポインタを砂時計にする
        Me.Cursor = Cursors.WaitCursor
        ' リストビューの表示 
        With lstUser
            ' BeginUpdate and EndUpdate stop repainting while every row is cleared and rebuilt.
            .BeginUpdate()
            .Items.Clear()

            ' 一旦ソートを切る
            .ListViewItemSorter = Nothing

            ' Rows are created in collection order, and intListNo grows only when a row is added.
            ' Because IsView accepts every user, the Tag of row n is n, the index GetObject
            ' expects.
            For Each objUserInfo In m_DeviceInfo.DeviceData.Authentication.UserCollection
                If IsView(objUserInfo) Then
                    ' 状態のアイコン
                    objListViewItem = .Items.Add(GetItemData(objUserInfo, 0), GetImageIndex(objUserInfo))
                    With objListViewItem
                        ' 状態の後の項目
                        For intItemNo = 1 To m_ParameterInfo.UserListColumn.Count - 1
                            If m_ParameterInfo.UserListColumn.Item(intItemNo).ColumnVisible Then
                                .SubItems.Add(GetItemData(objUserInfo, m_ParameterInfo.UserListColumn.Item(intItemNo).ItemNo))
                            End If
                        Next intItemNo
                        ' The Tag stores the collection index as an Integer, and GetObjectIndex
                        ' converts it back.
                        .Tag = intListNo
                    End With
                    intListNo += 1
                End If
            Next
            .EndUpdate()

            ' A rebuilt list has no selection, so the first row is selected to give the buttons
            ' and edit commands a target.
            If .Items.Count > 0 AndAlso .SelectedItems.Count = 0 Then
                .Items.Item(0).Selected = True
            End If
        End With

        ' ボタン制御
        Me.SetButtonsEnabled()

        ' データ数表示
        Me.GetDataCount()

        ' マウスポインタを元に戻す
        Me.Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Redraws the text and icon of every existing row in place, without a rebuild, so the
    ''' selection is kept. This depends on row Tags still pointing at the right users.
    ''' </summary>
    Private Sub UpDateListView()
        Dim objItem As ListViewItem
        For Each objItem In lstUser.Items
            DispListViewItem(objItem)
        Next
    End Sub

    ''' <summary>
    ''' Rewrites one row from the user its Tag points at. Sub-items are addressed by position, so
    ''' the visible-column walk must match the one in DispListView. A change to the column setup
    ''' needs DispListView instead.
    ''' </summary>
    Private Sub DispListViewItem(ByVal objListViewItem As ListViewItem)
        Dim intItemNo As Integer
        Dim intSubItemNo As Integer
        Dim objUserInfo As DRADEVIO.BT.PSA.V2.DataObject.Device.UserAuth.CUserInfo

        objUserInfo = Me.GetObject(Me.GetObjectIndex(objListViewItem))
        With objListViewItem
            .ImageIndex = GetImageIndex(objUserInfo)
            With .SubItems
                ' 状態のアイコン
                intSubItemNo = 0
                ' Sub-item 0 is the row's own text, the status column.
                .Item(intSubItemNo).Text = GetItemData(objUserInfo, 0)
                ' 状態の後の項目
                For intItemNo = 1 To m_ParameterInfo.UserListColumn.Count - 1
                    If m_ParameterInfo.UserListColumn.Item(intItemNo).ColumnVisible Then
                        ' intSubItemNo advances only for visible columns, so it follows the
                        ' sub-item position while intItemNo follows the column setting.
                        intSubItemNo += 1
                        .Item(intSubItemNo).Text = GetItemData(objUserInfo, m_ParameterInfo.UserListColumn.Item(intItemNo).ItemNo)
                    End If
                Next
            End With
        End With
    End Sub
#End Region ' "リストビューの表示処理"

#Region "イベント処理"
    Private Sub MfpUserSetting_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

    End Sub

    ''' <summary>
    ''' The count label is filled first, then the list is built. DispListView calls GetDataCount
    ''' again once the rows exist.
    ''' </summary>
    Private Sub MfpUserSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetDataCount()
        DispListView()
    End Sub

    Private Sub btnListColumnSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListColumnSetting_AcsD.Click
        ' The dialog edits the column collection. On OK the new layout is stored in
        ' m_ParameterInfo, the columns and sizes are reset, and the list is rebuilt, because
        ' sub-item positions depend on which columns are visible. Exceptions on this path are
        ' caught and dropped.
        Using objDialog As New FListColumnSetting(m_ParameterInfo.UserListColumn, m_ParameterInfo.HelpFolderPath)
            Try
                If objDialog.ShowDialog = DialogResult.OK Then
                    m_ParameterInfo.UserListColumn = objDialog.ListColumnCollection
                    CUser.ResetListColumns(m_ParameterInfo.UserListColumn, Me.lstUser)
                    CParameterInfo.ChangeListViewSize(m_ParameterInfo.UserListColumn, Me.lstUser)

                    ' リストビューの再表示
                    Me.DispListView()
                    ' データ更新(確認処理待ちなし)
                    m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
                End If
            Catch ex As Exception

            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Adds one user. The starting values come from the template's default entry when auto apply is
    ''' on, otherwise from a template the user picks. Cancelling the picker leaves
    ''' objDefaultUserInfo as Nothing, and nothing is added.
    ''' </summary>
    Private Sub btnAdd_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd_AcsD.Click

        '関数名    ：btnAdd_AcsD_Click
        '機能      ：追加ボタンクリック
        '返り値    ：なし
        '引数      ：なし

        'テンプレートからのデフォルト設定値を取得
        Dim TemplateIni As DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.Template.CTemplate
        TemplateIni = m_ParameterInfo.FDeviceView.GetTemplate()
        Dim objDefaultUserInfo As Device.UserAuth.CUserInfo = Nothing

        If TemplateIni.UserTemplateAutoApply = True Then
            ' The entry at DefaultIndex in the template list supplies the values, taken through
            ' its Copy method.
            objDefaultUserInfo = TemplateIni.UserTemplateList(TemplateIni.UserTemplateList.DefaultIndex).Template.Copy
        Else
            Dim frm As Setting.Authentication.User.Template.FList
            frm = New Setting.Authentication.User.Template.FList(m_ParameterInfo, m_DeviceInfo)

            'テンプレートの選択を行う
            With frm
                If .ShowDialog() = DialogResult.OK Then
                    objDefaultUserInfo = .SelectedTemplate.Template.Copy()
                End If
                .Dispose()
            End With
        End If

        If Not objDefaultUserInfo Is Nothing Then

            'テンプレートの設定値で初期化されたユーザー情報
            'テンプレートの設定値でユーザーを追加する
            Using dlgUser As Setting.Authentication.User.FEdit = New Setting.Authentication.User.FEdit(m_ParameterInfo, m_DeviceInfo)
                With dlgUser
                    ' The new user's position is the current row count, which is the index it gets
                    ' when appended to the collection.
                    .ListIndex = Me.lstUser.Items.Count
                    .TrackInfoCollection = m_DeviceInfo.DeviceData.Authentication.TrackCollection.Copy
                    ' The edit and original values are filled from two separate Copy calls on the
                    ' template values.
                    .EditUserInfo = objDefaultUserInfo.Copy
                    .OriginalUserInfo = objDefaultUserInfo.Copy
                    .IsSingleEdit = True
                    If .ShowDialog = DialogResult.OK Then
                        ' New users are flagged Edited, the same flag SetList and SingleEdit give
                        ' users beyond the end of the original collection.
                        .EditUserInfo.EditFlag = BT.PSA.V2.DataObject.Device.Common.CEnumDefine.EEditFlag.Edited
                        m_DeviceInfo.DeviceData.Authentication.UserCollection.Add(.EditUserInfo)
                        'データカウントの更新
                        ' 追加後の総数をセット
                        Me.GetDataCount()
                        ' リスビュー再表示
                        Me.DispListView()
                        ' 選択行のクリア
                        ' (2008/09/29)追加行は最終行とする
                        ' 追加情報の反映
                        Call ClearSelectedRow()
                        ' After the rebuild the appended user is the last row, so it becomes the
                        ' only selected row. ClearSelectedRow first removes the first-row
                        ' selection that DispListView sets.
                        Me.lstUser.Items.Item(Me.lstUser.Items.Count - 1).Selected = True

                        ' ボタン制御
                        Me.SetButtonsEnabled()
                        ' データ更新(確認処理待ちなし)
                        Me.m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
                    End If
                End With
            End Using
        End If

        'ListFocus
        lstUser.Focus()


    End Sub

    ''--------------------------------------------------------------------------
    ' 関数名   ：ClearSelectedRow
    ' 機能     ：選択行のクリア
    ' 返り値   ：なし
    ' 引数     ：なし
    '--------------------------------------------------------------------------
    Private Sub ClearSelectedRow()
        Dim objItem As ListViewItem
        For Each objItem In Me.lstUser.SelectedItems
            objItem.Selected = False
        Next
    End Sub

    Private Sub btnEdit_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit_AcsD.Click
        ' The number of selected rows picks the mode: none shows an error, one opens the
        ' single-user editor, and two or more open the shared multi-user editor.
        Select Case lstUser.SelectedItems.Count
            Case 0
                ' 未選択時
                myMessageBox.ShowErrorMsg("Error_NoSelectItem", "")

            Case 1
                ' 1行選択
                Me.SingleEdit()

            Case Else
                ' 複数行選択
                Me.MultiEdit()

        End Select
    End Sub

    ''' <summary>
    ''' Edits several users at once. GetList merges the selection into one record and passes each
    ''' field to objEditState. After OK, SetList writes back into every selected user through the
    ''' same state object, rows are redrawn in place, and the tree is updated.
    ''' </summary>
    Private Sub MultiEdit()
        ' A new state object is created for each multi-edit, so no comparison from an earlier
        ' selection carries over.
        Dim objEditState As New GUI.Setting.Authentication.Parameter.CUserEditState()
        Dim objEdit As Device.UserAuth.CUserInfo = GetList(objEditState)
        '--- 編集ダイアログオブジェクトの生成
        Dim dlg As Setting.Authentication.User.FEdit
        dlg = New Setting.Authentication.User.FEdit(m_ParameterInfo, m_DeviceInfo)
        With dlg
            .TrackInfoCollection = m_DeviceInfo.DeviceData.Authentication.TrackCollection.Copy

            ' -1 is passed instead of a row position because several rows are being edited.
            .ListIndex = -1
            .EditState = objEditState
            .EditUserInfo = objEdit
            .OriginalUserInfo = objEdit.Copy
            .IsSingleEdit = False
            '--- ダイアログの表示
            If .ShowDialog() = DialogResult.OK Then
                SetList(.EditUserInfo, objEditState)

                Me.UpDateListView()
                Me.lstUser.Focus()
                m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
            End If
        End With
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Applies the merged record to each selected user. For each field, the matching Move of
    ''' objEditState receives the edited value and the user's value, so this must be the same state
    ''' object GetList filled. Each user is then validated and its flag recomputed.
    ''' </summary>
    Private Sub SetList(ByVal objEdit As Device.UserAuth.CUserInfo, ByVal objEditState As GUI.Setting.Authentication.Parameter.CUserEditState)
        Dim intIndex As Integer
        Dim intSelectedIndex As Integer

        Dim objData As Device.UserAuth.CUserInfo
        Dim strErr As String
        strErr = ""
        For intSelectedIndex = 0 To Me.lstUser.SelectedItems.Count - 1
            ' The loop position within SelectedItems is turned into a collection index through the
            ' row's Tag.
            intIndex = SelectedObjectIndex(intSelectedIndex)
            objData = Me.GetObject(intIndex)

            With objEditState
                .PasswordText.Move(objEdit.AuthUserSetting.Password, objData.AuthUserSetting.Password)
                .MailAddressText.Move(objEdit.AuthUserSetting.Address, objData.AuthUserSetting.Address)
                .TrackCombo.Move(objEdit.AuthUserSetting.TrackName, objData.AuthUserSetting.TrackName)
                .ColorEnabledCheck.Move(objEdit.AuthUserSetting.ColorPrint.IsPrint, objData.AuthUserSetting.ColorPrint.IsPrint)
                .BwEnabledCheck.Move(objEdit.AuthUserSetting.BwPrint.IsPrint, objData.AuthUserSetting.BwPrint.IsPrint)
                .CopyEnabledCheck.Move(objEdit.AuthUserSetting.FunctionLimit.IsEnableCopy, objData.AuthUserSetting.FunctionLimit.IsEnableCopy)
                .ScanEnabledCheck.Move(objEdit.AuthUserSetting.FunctionLimit.IsEnableScan, objData.AuthUserSetting.FunctionLimit.IsEnableScan)
                .FaxEnabledCheck.Move(objEdit.AuthUserSetting.FunctionLimit.IsEnableFaxSend, objData.AuthUserSetting.FunctionLimit.IsEnableFaxSend)
                .BoxEnabledCheck.Move(objEdit.AuthUserSetting.FunctionLimit.IsEnableBox, objData.AuthUserSetting.FunctionLimit.IsEnableBox)
                .PrintEnabledCheck.Move(objEdit.AuthUserSetting.FunctionLimit.IsEnablePrint, objData.AuthUserSetting.FunctionLimit.IsEnablePrint)
                .PrintSendEnabledCheck.Move(objEdit.AuthUserSetting.FunctionLimit.IsEnablePrintSend, objData.AuthUserSetting.FunctionLimit.IsEnablePrintSend)
                .ColorSendEnabledCheck.Move(objEdit.AuthUserSetting.ColorSend.IsSend, objData.AuthUserSetting.ColorSend.IsSend)
                .LimitSetting.Move(objEdit.AuthUserSetting, objData.AuthUserSetting, objEdit.IsExecuteCounterClear, objData.IsExecuteCounterClear)
            End With
            ' A failed validation marks the user Error. strErr receives the validator's message.
            If CUser.Validator(objData, m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Security, m_DeviceInfo.DeviceData.Authentication.AuthSetting, intIndex, m_DeviceInfo.DeviceData.Authentication.UserCollection, m_DeviceInfo.DeviceData.Authentication.TrackCollection, CUser.IsVisibleTrackSetting(m_DeviceInfo), strErr) = False Then
                objData.EditFlag = BT.PSA.V2.DataObject.Device.Common.CEnumDefine.EEditFlag.Error
            Else
                ' An index past the end of the original collection has no counterpart there, so
                ' the user is flagged Edited. With 10 original users, index 10 gives 11 > 10.
                ' Otherwise equality with the original user at that index chooses Exist or
                ' Updated.
                If intIndex + 1 > Me.GetOriginalCollection.Count Then
                    objData.EditFlag = BT.PSA.V2.DataObject.Device.Common.CEnumDefine.EEditFlag.Edited
                Else
                    If objData.Equals(Me.GetOriginalInfo(intIndex)) Then
                        objData.EditFlag = BT.PSA.V2.DataObject.Device.Common.CEnumDefine.EEditFlag.Exist
                    Else
                        objData.EditFlag = BT.PSA.V2.DataObject.Device.Common.CEnumDefine.EEditFlag.Updated
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the record the multi-edit dialog shows. It copies the first selected user, replaces
    ''' the name with the fixed text "U", then passes each field of that copy and of every other
    ''' selected user to the matching Compare member of objEditState, whose state SetList later uses
    ''' through Move.
    ''' </summary>
    Private Function GetList(ByVal objEditState As GUI.Setting.Authentication.Parameter.CUserEditState) As Device.UserAuth.CUserInfo
        Dim intIndex As Integer
        Dim objList As Device.UserAuth.CUserInfo = Me.GetObject(SelectedObjectIndex(0)).Copy
        Dim objEdit As Device.UserAuth.CUserInfo

        objList.AuthUserSetting.UserName = "U"
        ' Starts at 1 because selection 0 is the base copy; with one selected row the loop does
        ' not run.
        For intIndex = 1 To Me.lstUser.SelectedItems.Count - 1
            objEdit = Me.GetObject(SelectedObjectIndex(intIndex))

            With objEditState
                .PasswordText.Compare(objList.AuthUserSetting.Password, objEdit.AuthUserSetting.Password)
                .MailAddressText.Compare(objList.AuthUserSetting.Address, objEdit.AuthUserSetting.Address)
                .TrackCombo.Compare(objList.AuthUserSetting.TrackName, objEdit.AuthUserSetting.TrackName)
                .ColorEnabledCheck.Compare(objList.AuthUserSetting.ColorPrint.IsPrint, objEdit.AuthUserSetting.ColorPrint.IsPrint)
                .BwEnabledCheck.Compare(objList.AuthUserSetting.BwPrint.IsPrint, objEdit.AuthUserSetting.BwPrint.IsPrint)
                .CopyEnabledCheck.Compare(objList.AuthUserSetting.FunctionLimit.IsEnableCopy, objEdit.AuthUserSetting.FunctionLimit.IsEnableCopy)
                .ScanEnabledCheck.Compare(objList.AuthUserSetting.FunctionLimit.IsEnableScan, objEdit.AuthUserSetting.FunctionLimit.IsEnableScan)
                .FaxEnabledCheck.Compare(objList.AuthUserSetting.FunctionLimit.IsEnableFaxSend, objEdit.AuthUserSetting.FunctionLimit.IsEnableFaxSend)
                .BoxEnabledCheck.Compare(objList.AuthUserSetting.FunctionLimit.IsEnableBox, objEdit.AuthUserSetting.FunctionLimit.IsEnableBox)
                .PrintEnabledCheck.Compare(objList.AuthUserSetting.FunctionLimit.IsEnablePrint, objEdit.AuthUserSetting.FunctionLimit.IsEnablePrint)
                .PrintSendEnabledCheck.Compare(objList.AuthUserSetting.FunctionLimit.IsEnablePrintSend, objEdit.AuthUserSetting.FunctionLimit.IsEnablePrintSend)
                .ColorSendEnabledCheck.Compare(objList.AuthUserSetting.ColorSend.IsSend, objEdit.AuthUserSetting.ColorSend.IsSend)
                .LimitSetting.Compare(objList.AuthUserSetting, objEdit.AuthUserSetting, objList.IsExecuteCounterClear, objEdit.IsExecuteCounterClear)
            End With
        Next
        GetList = objList
    End Function

    ''' <summary>
    ''' The DeviceDataB02 collection is the reference for edit flags: a user equal to the entry at
    ''' its own index is Exist, otherwise Updated.
    ''' </summary>
    Private Function GetOriginalCollection() As Device.UserAuth.CUserInfoCollection
        Return m_DeviceInfo.DeviceDataB02.Authentication.UserCollection
    End Function

    Private Function GetOriginalInfo(ByVal intIndex As Integer) As Device.UserAuth.CUserInfo
        ' An index past the end returns Nothing. The delete handler treats Nothing as a user with
        ' no counterpart in this collection.
        If intIndex > Me.GetOriginalCollection.Count - 1 Then
            Return Nothing
        Else
            Return Me.GetOriginalCollection.Item(intIndex)
        End If
    End Function


    ''' <summary>
    ''' Edits the one selected user on a copy, which replaces the collection entry only after OK.
    ''' </summary>
    Private Sub SingleEdit()
        '--- 編集ダイアログオブジェクトの生成
        Dim dlgUser As Setting.Authentication.User.FEdit = New Setting.Authentication.User.FEdit(m_ParameterInfo, m_DeviceInfo)
        Dim intListIndex As Integer = Me.SelectedObjectIndex(0)
        With dlgUser
            .TrackInfoCollection = m_DeviceInfo.DeviceData.Authentication.TrackCollection.Copy
            .ListIndex = intListIndex
            .EditUserInfo = Me.GetObject(intListIndex).Copy
            ' For a user in error, or one flagged Edited, the dialog's baseline is a fresh default
            ' user. Otherwise the baseline is a copy of the original entry at the same index.
            If Me.GetObject(intListIndex).IsError Then
                Dim objDefaultUserInfo As New BT.PSA.V2.DataObject.Device.UserAuth.CUserInfo
                objDefaultUserInfo.SetDefault()
                .OriginalUserInfo = objDefaultUserInfo
            Else
                If Me.GetObject(intListIndex).EditFlag = Device.Common.CEnumDefine.EEditFlag.Edited Then
                    Dim objDefaultUserInfo As New BT.PSA.V2.DataObject.Device.UserAuth.CUserInfo
                    objDefaultUserInfo.SetDefault()
                    .OriginalUserInfo = objDefaultUserInfo
                Else
                    .OriginalUserInfo = Me.GetOriginalInfo(intListIndex).Copy
                End If
            End If
            .IsSingleEdit = True
            '--- ダイアログの表示
            If .ShowDialog() = DialogResult.OK Then
                ' Same flag rule as SetList: an index past the original collection gives Edited,
                ' equality with the original gives Exist, and anything else gives Updated.
                If intListIndex + 1 > Me.GetOriginalCollection.Count Then
                    .EditUserInfo.EditFlag = BT.PSA.V2.DataObject.Device.Common.CEnumDefine.EEditFlag.Edited
                Else
                    If .EditUserInfo.Equals(Me.GetOriginalInfo(intListIndex)) Then
                        .EditUserInfo.EditFlag = BT.PSA.V2.DataObject.Device.Common.CEnumDefine.EEditFlag.Exist
                    Else
                        .EditUserInfo.EditFlag = BT.PSA.V2.DataObject.Device.Common.CEnumDefine.EEditFlag.Updated
                    End If
                End If
                ' The property setter puts the edited user into the collection at the same index,
                ' so the row's Tag stays valid and only that row is redrawn.
                Me.GetObject(intListIndex) = .EditUserInfo
                Me.GetDataCount()
                Me.DispListViewItem(lstUser.SelectedItems.Item(0))
            End If
        End With
        ' ボタン制御
        Me.SetButtonsEnabled()
        dlgUser.Dispose()
        dlgUser = Nothing

        'ListFocus
        lstUser.Focus()

        ' データ更新(確認処理待ちなし)
        m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
    End Sub


    ''' <summary>
    ''' Asks CUser.DataCount for the maximum, entry, empty and clear counts. It keeps the entry and
    ''' empty counts in the fields that IsDataFull and SetButtonsEnabled read, updates the label,
    ''' and returns the entry count.
    ''' </summary>
    Private Function GetDataCount() As Integer
        'データ数と使用データ数の取得
        Dim intMaxCount As Integer
        Dim intClearCount As Integer

        'データ数と残りのデータ数の取得
        CUser.DataCount(m_DeviceInfo.DeviceData.Authentication, intMaxCount, myEntryCount, myEmptyCount, intClearCount)
        'データ数の表示
        Me.DispEntryCount(myEntryCount, intMaxCount)

        Return myEntryCount
    End Function

    Private Sub DispEntryCount(ByVal intEntryCount As Integer, ByVal intMaxCount As Integer)
        ' 12 entries and a maximum of 100 give "12 / 100" followed by myItemUnit.
        lblUserItemCount.Text = intEntryCount.ToString & mySpltUnit & intMaxCount.ToString & myItemUnit
    End Sub

    ''' <summary>
    ''' Deletes the selected users after a yes/no confirmation. Users with no counterpart in the
    ''' original collection are removed from the collection and the list. Users that have one are
    ''' only flagged Deleted and redrawn, keeping their AuthNo.
    ''' </summary>
    Private Sub btnDelete_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete_Acs.Click
        Dim intListViewIndex As Integer             '行番号ID
        Dim intListIndex As Integer                 'リストのインデックス

        ' 削除確認（2008.08.04 バウンド処理追加）
        If myMessageBox.ShowYesNoMsg("Message_DeleteAddressItem") = DialogResult.Yes Then
            ' Walks the selection from last to first, so removing a row does not shift the
            ' positions still to be visited. With rows 2 and 5 selected, row 5 is handled before
            ' row 2.
            For intListIndex = Me.lstUser.SelectedItems.Count - 1 To 0 Step -1
                Dim objEdit As Device.UserAuth.CUserInfo = SelectedObject(intListIndex)
                Dim objData As Device.UserAuth.CUserInfo = Me.GetOriginalInfo(SelectedObjectIndex(intListIndex))
                Dim strAuthNo As String = objEdit.AuthUserSetting.AuthNo
                If objData Is Nothing Then
                    m_DeviceInfo.DeviceData.Authentication.UserCollection.Remove(objEdit)
                    ' SelectedIndices turns the selection position into a view index, and the row
                    ' is deselected before Remove.
                    intListViewIndex = lstUser.SelectedIndices(intListIndex)
                    lstUser.Items(intListViewIndex).Selected = False
                    lstUser.Items(intListViewIndex).Remove()
                Else
                    With objEdit
                        .EditFlag = BT.PSA.V2.DataObject.Device.Common.CEnumDefine.EEditFlag.Deleted
                        .AuthUserSetting.AuthNo = strAuthNo
                    End With
                    DispListViewItem(lstUser.SelectedItems.Item(intListIndex))
                End If
            Next
            '(削除処理後のリストのインデックスを振り直し)
            ' 末尾より上位に行がある場合はTAG番号の振り直し
            With m_DeviceInfo.DeviceData.Authentication
                If .UserCollection.Count > 0 Then
                    ' The remaining rows are renumbered in order, so each Tag is again its
                    ' collection index. This relies on rows and collection sharing one order, as
                    ' DispListView builds them. The Tag is stored as text here, and GetObjectIndex
                    ' converts it back.
                    For intListViewIndex = 0 To .UserCollection.Count - 1
                        lstUser.Items(intListViewIndex).Tag = intListViewIndex.ToString
                    Next
                End If
            End With
            'データカウントの更新
            Me.GetDataCount()
            ' ボタン制御
            Me.SetButtonsEnabled()
            'ListFocus
            lstUser.Focus()
            ' データ更新(確認処理待ちなし)
            m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
        End If
    End Sub
#End Region ' "イベント処理"

#Region "リスト操作"
    ''' <summary>
    ''' Indexed access to the working user collection by collection index; the setter replaces the
    ''' entry in place.
    ''' </summary>
    Private Property GetObject(ByVal intObjectIndex As Integer) As Device.UserAuth.CUserInfo
        Get
            Return m_DeviceInfo.DeviceData.Authentication.UserCollection.Item(intObjectIndex)
        End Get
        Set(ByVal Value As Device.UserAuth.CUserInfo)
            m_DeviceInfo.DeviceData.Authentication.UserCollection.Item(intObjectIndex) = Value
        End Set
    End Property

    Private Function GetObjectIndex(ByVal intListViewItem As System.Windows.Forms.ListViewItem) As Integer
        ' CType accepts both the Integer Tag set by DispListView and the text Tag set after a
        ' delete.
        Return CType(intListViewItem.Tag, Integer)
    End Function

    ''' <summary>
    ''' Returns Nothing when SelectedObjectIndex reports -1, meaning the list is empty or nothing is
    ''' selected.
    ''' </summary>
    Private Function SelectedObject(ByVal intSelectedIndex As Integer) As Device.UserAuth.CUserInfo
        Dim intObjectIndex As Integer = SelectedObjectIndex(intSelectedIndex)
        If intObjectIndex < 0 Then
            Return Nothing
        Else
            Return Me.GetObject(intObjectIndex)
        End If
    End Function

    ''' <summary>
    ''' intSelectedIndex is a position within SelectedItems, not a row number. The result is the
    ''' collection index held in that row's Tag.
    ''' </summary>
    Private Function SelectedObjectIndex(ByVal intSelectedIndex As Integer) As Integer
        If lstUser.Items.Count = 0 Then
            Return -1
        ElseIf lstUser.SelectedItems.Count = 0 Then
            Return -1

        Else
            Return Me.GetObjectIndex(lstUser.SelectedItems.Item(intSelectedIndex))
        End If
    End Function

    ''' <summary>
    ''' Sets Edit, Delete, Add and Copy from the selection and the flags of the selected users, then
    ''' Paste and column settings. Add follows IsDataFull in every case. Copy is finally forced off
    ''' when any selected user is flagged Error or Warning.
    ''' </summary>
    Public Sub SetButtonsEnabled()
        Dim bolAllEdited As Boolean
        Dim bolDeleted As Boolean
        Dim objDataEmpty As CParameterInfo.DataEmptyStatus
        Dim objDataExist As CParameterInfo.DataExistStatus

        Select Case lstUser.SelectedItems.Count
            Case 0
                ' 未選択時
                Me.SetEnabledEditButton(False)
                Me.SetEnabledDeleteButton(False)
                Me.SetEnabledAddButton(IsDataFull)
                Me.SetEnabledCopyButton(False)

            Case 1
                ' 1行選択
                Call Me.GetSelectedRowStatus(objDataExist, bolAllEdited, bolDeleted)
                ' Exactly one row is selected in this branch, so SelectedObject(0) resolves to
                ' that row's user.
                Dim objEdit As Device.UserAuth.CUserInfo = SelectedObject(0)
                ' With one row, Edit, Delete and Copy need a user with IsExist and no Deleted
                ' flag; a user without IsExist disables all three.
                If objEdit.IsExist Then
                    ' 編集欄に値が入っている場合
                    Me.SetEnabledEditButton(Not bolDeleted)
                    Me.SetEnabledDeleteButton(Not bolDeleted)
                    Me.SetEnabledAddButton(IsDataFull)
                    Me.SetEnabledCopyButton(Not bolDeleted)
                Else
                    ' 編集欄にデータが入っていない場合
                    Me.SetEnabledEditButton(False)
                    Me.SetEnabledDeleteButton(False)
                    Me.SetEnabledAddButton(IsDataFull)
                    Me.SetEnabledCopyButton(False)
                End If

            Case Else
                ' 複数行選択
                Call Me.GetSelectedRowStatus(objDataExist, bolAllEdited, bolDeleted)
                ' With several rows, Edit needs every selected user to have IsEntry and none
                ' Deleted, while Delete and Copy only need none Deleted. Three rows with one
                ' Deleted disable all three.
                Me.SetEnabledEditButton(bolAllEdited And Not bolDeleted)
                Me.SetEnabledDeleteButton(Not bolDeleted)
                Me.SetEnabledAddButton(IsDataFull)
                Me.SetEnabledCopyButton(Not bolDeleted)

        End Select

        Me.SetEnabledPasteButton(IsExistCopyData(objDataEmpty))
        Me.SetEnabledSetDispItemButton(True)

        If Me.isSelectedErrorData() Then
            Me.SetEnabledCopyButton(False)
        End If

    End Sub
    ''' <summary>
    ''' Returns True at the first selected user flagged Error or Warning. An empty selection returns
    ''' False.
    ''' </summary>
    Private Function isSelectedErrorData() As Boolean
        Dim objItem As ListViewItem
        For Each objItem In Me.lstUser.SelectedItems
            Select Case Me.GetObject(Me.GetObjectIndex(objItem)).EditFlag
                Case BT.PSA.V2.DataObject.Device.Common.CEnumDefine.EEditFlag.Error, _
                     BT.PSA.V2.DataObject.Device.Common.CEnumDefine.EEditFlag.Warning
                    Return True
            End Select
        Next
        Return False
    End Function
    ''' <summary>
    ''' Returns False when the user clipboard count is 0 or the status is LimitOver, and True for
    ''' Normal. Any other status reaches End Function without a Return and yields the Boolean
    ''' default, False.
    ''' </summary>
    Private Function IsExistCopyData(ByVal objDataEmpty As CParameterInfo.DataEmptyStatus) As Boolean
        '関数名    ：IsExistCopyData
        '機能      ：コピー情報の存在チェック
        '返り値    ：情報あり     : True
        '          ：情報なし     : False
        '引数      ：なし
        Dim intclipCount As Integer             'コピー情報数
        intclipCount = m_ParameterInfo.FDeviceView.ClipBoardCountUser
        If intclipCount = 0 Then
            Return False
        End If

        ' 空き件数による制御
        Select Case objDataEmpty
            Case CParameterInfo.DataEmptyStatus.LimitOver
                Return False
            Case CParameterInfo.DataEmptyStatus.Normal
                Return True
        End Select

    End Function

    ''' <summary>
    ''' Normal gives True and LimitOver gives False; any other status falls through to the Boolean
    ''' default, False.
    ''' </summary>
    Private Function IsEmptyPastedData(ByVal objDataEmpty As CParameterInfo.DataEmptyStatus) As Boolean

        '関数名    ：IsEmptyPastedData
        '機能      ：貼り付け情報の存在チェック
        '返り値    ：情報あり     : True
        '          ：情報なし     : False
        '引数      ：なし
        ' 空き件数による制御
        Select Case objDataEmpty
            Case CParameterInfo.DataEmptyStatus.LimitOver
                Return False
            Case CParameterInfo.DataEmptyStatus.Normal
                Return True
        End Select
    End Function

    ''' <summary>
    ''' ExistEntryData gives True and NoEntryData gives False; any other value falls through to
    ''' False.
    ''' </summary>
    Private Function IsExistRegistedData(ByVal objDataExist As CParameterInfo.DataExistStatus) As Boolean
        '関数名    ：IsExistRegistedData
        '機能      ：登録データの存在チェック
        '返り値    ：選択行の中に登録情報があれば : True
        '          ：なければ                     : False
        '引数      ：なし

        Select Case objDataExist
            Case CParameterInfo.DataExistStatus.NoEntryData
                Return False
            Case CParameterInfo.DataExistStatus.ExistEntryData
                Return True
        End Select

    End Function

    ''' <summary>
    ''' Returns True while at least one empty slot remains (myEmptyCount is not 0) and False once
    ''' none is left. SetButtonsEnabled passes the result straight to the Add state.
    ''' </summary>
    Private Function IsDataFull() As Boolean
        If myEmptyCount = 0 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Counts how many selected users have IsEntry, IsExist and IsDeleted. The data status is
    ''' ExistEntryData when any of them exists, bolAllEdited is True only when every one has
    ''' IsEntry, and bolDeleted is True when at least one is deleted. Three entries with none
    ''' deleted give True and False.
    ''' </summary>
    Private Sub GetSelectedRowStatus(ByRef objDataExist As CParameterInfo.DataExistStatus, ByRef bolAllEdited As Boolean, ByRef bolDeleted As Boolean)
        '関数名    ：GetSelectedRowStatus
        '機能      ：選択行の状態取得
        '返り値    ：なし
        '引数      ：objDataExist  : データなし(0)、データあり(1)
        '          ：bolAllEdited  : True          : 全てのデータ変更可能
        '          ：bolDeleted    : True          : 削除を実行
        Dim intSelect As Integer
        Dim intEntry As Integer             ' 入力された行数のカウント
        Dim intExist As Integer             ' データが存在する行数のカウント
        Dim intDelete As Integer            ' 削除された行数のカウント

        intEntry = 0
        intExist = 0
        intDelete = 0
        For intSelect = 0 To Me.lstUser.SelectedItems.Count - 1
            With SelectedObject(intSelect)

                ' データが入力されている場合
                If .IsEntry Then
                    intEntry = intEntry + 1
                End If

                ' エントリデータ存在の判定
                If .IsExist Then
                    intExist = intExist + 1
                End If

                ' 削除状態の判定
                If .IsDeleted Then
                    intDelete = intDelete + 1
                End If

            End With

        Next

        ' ---データ有無の判定
        If intExist = 0 Then
            objDataExist = CParameterInfo.DataExistStatus.NoEntryData
        Else
            objDataExist = CParameterInfo.DataExistStatus.ExistEntryData
        End If

        ' ---入力欄がすべて変更可能かを判定
        If intEntry = lstUser.SelectedItems.Count Then
            bolAllEdited = True
        Else
            bolAllEdited = False
        End If

        ' ---削除の存在判定
        If intDelete > 0 Then
            bolDeleted = True
        Else
            bolDeleted = False
        End If
    End Sub

    ''' <summary>
    ''' Each enable setter updates the form button, the list context menu item and the device view's
    ''' menu item together.
    ''' </summary>
    Private Sub SetEnabledEditButton(ByVal blnEnabled As Boolean)
        Me.btnEdit_AcsD.Enabled = blnEnabled
        Me.ctmEdit.Enabled = blnEnabled
        m_ParameterInfo.FDeviceView.mnuEditModify.Enabled = blnEnabled
    End Sub

    Private Sub SetEnabledDeleteButton(ByVal blnEnabled As Boolean)
        Me.btnDelete_Acs.Enabled = blnEnabled
        Me.ctmRemove.Enabled = blnEnabled
        m_ParameterInfo.FDeviceView.mnuEditRemove.Enabled = blnEnabled
    End Sub

    Private Sub SetEnabledAddButton(ByVal blnEnabled As Boolean)
        Me.btnAdd_AcsD.Enabled = blnEnabled
        Me.ctmAppend.Enabled = blnEnabled
        m_ParameterInfo.FDeviceView.mnuEditAdd.Enabled = blnEnabled
    End Sub

    Private Sub SetEnabledSetDispItemButton(ByVal blnEnabled As Boolean)
        Me.btnListColumnSetting_AcsD.Enabled = blnEnabled
        Me.ctmListColumnSetting.Enabled = blnEnabled
        m_ParameterInfo.FDeviceView.mnuListColumnSetting.Enabled = blnEnabled

    End Sub

    ''' <summary>
    ''' Copy and Paste have no form button, only the context menu item and the device view menu
    ''' item.
    ''' </summary>
    Private Sub SetEnabledCopyButton(ByVal bEnabled As Boolean)
        Me.ctmCopy.Enabled = bEnabled
        m_ParameterInfo.FDeviceView.mnuEditCopy.Enabled = bEnabled
    End Sub

    Private Sub SetEnabledPasteButton(ByVal bEnabled As Boolean)
        Me.ctmPaste.Enabled = bEnabled
        m_ParameterInfo.FDeviceView.mnuEditPaste.Enabled = bEnabled
    End Sub

    ''' <summary>リストビューのキーボード入力イベント</summary>
    Private Sub lstUser_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' ボタン制御
        Me.SetButtonsEnabled()
    End Sub
    ''' <summary>リストビューのマウスUpイベント</summary>
    Private Sub lstUser_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' ボタン制御
        Me.SetButtonsEnabled()
    End Sub

    ''' <summary>
    ''' Double-click runs the Edit button, so it follows the same selection-count rules.
    ''' PerformClick raises no click while the button is disabled.
    ''' </summary>
    Private Sub lstUser_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        btnEdit_AcsD.PerformClick()
    End Sub

#End Region 'リスト操作

#Region "カウンタークリア処理"
    ''--------------------------------------------------------------------------
    ' カウンタークリア処理
    '--------------------------------------------------------------------------
    Public Sub ClearCounterProcess()

        ' リストにデータ無し
        If m_DeviceInfo.DeviceData.Authentication.UserCollection.Count = 0 Then
            ' メッセージ表示(なし=>エラー)
            myMessageBox.ShowErrorMsg("Error_NoData", "")
            Exit Sub
        End If

        '--- この画面で設定されたカウンタークリア値の取得
        With Me.myResultCounterLimitSetting
            ' The target is the selection when any row is selected, otherwise all rows. The
            ' per-type limit counts are filled into the result object that the dialog receives.
            .SelectedItemCount = lstUser.SelectedItems.Count
            If .SelectedItemCount > 0 Then
                .Target = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.CResultCounterLimitSetting.TargetType.SelectedItem
            Else
                .Target = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.CResultCounterLimitSetting.TargetType.AllItem
            End If
            Me.GetCountType(.Target, .TotalSettingItemCount, .ColorSettingItemCount, .BwSettingItemCount, .DataCount)
        End With

        '--- ダイアログの生成
        Dim dlg As New GUI.Setting.Authentication.User.FCounterClear(Me.m_ParameterInfo, Me.m_DeviceInfo, Me.myResultCounterLimitSetting)
        Dim intIndex As Integer

        '--- ダイアログの表示
        With dlg
            Dim intListIndex As Integer
            ' After OK, the settings held in myResultCounterLimitSetting are applied either to the
            ' user of every row or to the selected users only. Each row is redrawn right after its
            ' user changes.
            If .ShowDialog() = DialogResult.OK Then
                ' データの更新を行う
                Select Case Me.myResultCounterLimitSetting.Target
                    Case GUI.Setting.Authentication.CResultCounterLimitSetting.TargetType.AllItem
                        ' AllItem walks rows by position and uses that position as the collection
                        ' index, which holds while rows and collection share one order.
                        For intListIndex = 0 To Me.lstUser.Items.Count - 1
                            ' データの書き換え
                            Me.myResultCounterLimitSetting.UpdateCounterClearSettingUser(Me.GetObject(intListIndex))
                            ' 画面表示の更新
                            Me.DispListViewItem(Me.lstUser.Items.Item(intListIndex))
                        Next

                    Case GUI.Setting.Authentication.CResultCounterLimitSetting.TargetType.SelectedItem
                        For intIndex = 0 To Me.lstUser.SelectedItems.Count - 1
                            ' データの書き換え
                            Me.myResultCounterLimitSetting.UpdateCounterClearSettingUser(Me.SelectedObject(intIndex))
                            ' 画面表示の更新
                            Me.DispListViewItem(Me.lstUser.SelectedItems.Item(intIndex))
                        Next

                End Select
            End If
        End With

        ' ボタンの操作
        Me.SetButtonsEnabled()
        dlg.Dispose()
        dlg = Nothing

        'ListFocus
        lstUser.Focus()

        ' データ更新(確認処理待ちなし)
        Me.m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
    End Sub
#End Region

#Region "リミット設定処理"
    ''--------------------------------------------------------------------------
    ' リミット設定処理
    '--------------------------------------------------------------------------
    Public Sub CounterLimitSettingProcess()


        ' リストにデータ無し
        If m_DeviceInfo.DeviceData.Authentication.UserCollection.Count = 0 Then
            ' メッセージ表示(なし=>エラー)
            myMessageBox.ShowErrorMsg("Error_NoData", "")
            Exit Sub
        End If


        '--- この画面で設定されたカウンタークリア値の取得
        With Me.myResultCounterLimitSetting
            ' Same target choice and counting as ClearCounterProcess. The shared
            ' myResultCounterLimitSetting fields are set again here, so they reflect the current
            ' selection.
            .SelectedItemCount = lstUser.SelectedItems.Count
            If .SelectedItemCount > 0 Then
                .Target = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.CResultCounterLimitSetting.TargetType.SelectedItem
            Else
                .Target = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.CResultCounterLimitSetting.TargetType.AllItem
            End If
            Me.GetCountType(.Target, .TotalSettingItemCount, .ColorSettingItemCount, .BwSettingItemCount, .DataCount)
        End With


        '--- ダイアログの生成
        Dim dlg As New GUI.Setting.Authentication.User.FCounterLimit(Me.m_ParameterInfo, Me.m_DeviceInfo, Me.myResultCounterLimitSetting)
        Dim intIndex As Integer

        '--- ダイアログの表示
        With dlg
            Dim intListIndex As Integer
            ' On OK, UpdateLimitSettingUser applies the chosen limits to each target user, and
            ' that row is redrawn.
            If .ShowDialog() = DialogResult.OK Then
                ' データの更新を行う
                Select Case Me.myResultCounterLimitSetting.Target
                    Case GUI.Setting.Authentication.CResultCounterLimitSetting.TargetType.AllItem
                        For intListIndex = 0 To Me.lstUser.Items.Count - 1
                            ' データの書き換え
                            Me.myResultCounterLimitSetting.UpdateLimitSettingUser(Me.GetObject(intListIndex))
                            ' 画面表示の更新
                            Me.DispListViewItem(Me.lstUser.Items.Item(intListIndex))
                        Next

                    Case GUI.Setting.Authentication.CResultCounterLimitSetting.TargetType.SelectedItem
                        For intIndex = 0 To Me.lstUser.SelectedItems.Count - 1
                            ' データの書き換え
                            Me.myResultCounterLimitSetting.UpdateLimitSettingUser(Me.SelectedObject(intIndex))

                            ' 画面表示の更新
                            Me.DispListViewItem(Me.lstUser.SelectedItems.Item(intIndex))

                        Next

                End Select
            End If
        End With

        ' ボタンの操作
        Me.SetButtonsEnabled()
        dlg.Dispose()
        dlg = Nothing

        'ListFocus
        lstUser.Focus()

        ' データ更新(確認処理待ちなし)
        Me.m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
    End Sub
#End Region

    ''' <summary>
    ''' Counts how many target users have the total, color and monochrome limits on, and sets
    ''' intDataCount to the number of targets. Five selected users, two with a total limit and one
    ''' with a color limit, give 2, 1, 0 and 5. intDataCount is left unchanged for a target type
    ''' other than these two.
    ''' </summary>
    Private Sub GetCountType(ByVal objTargetType As GUI.Setting.Authentication.CResultCounterLimitSetting.TargetType, _
                             ByRef intTotalLimitOnCount As Integer, _
                             ByRef intColorLimitOnCount As Integer, _
                             ByRef intBwLimitOnCount As Integer, _
                             ByRef intDataCount As Integer)
        intTotalLimitOnCount = 0
        intColorLimitOnCount = 0
        intBwLimitOnCount = 0
        Dim intIndex As Integer
        Select Case objTargetType
            Case GUI.Setting.Authentication.CResultCounterLimitSetting.TargetType.AllItem
                intDataCount = Me.lstUser.Items.Count
                For intIndex = 0 To Me.lstUser.Items.Count - 1
                    With GetObject(intIndex).AuthUserSetting
                        If .TotalPrint.IsLimitOn Then
                            intTotalLimitOnCount += 1
                        End If
                        If .ColorPrint.IsLimitOn Then
                            intColorLimitOnCount += 1
                        End If
                        If .BwPrint.IsLimitOn Then
                            intBwLimitOnCount += 1
                        End If
                    End With

                Next
            Case GUI.Setting.Authentication.CResultCounterLimitSetting.TargetType.SelectedItem
                intDataCount = Me.lstUser.SelectedItems.Count
                For intIndex = 0 To Me.lstUser.SelectedItems.Count - 1
                    With Me.SelectedObject(intIndex).AuthUserSetting
                        If .TotalPrint.IsLimitOn Then
                            intTotalLimitOnCount += 1
                        End If
                        If .ColorPrint.IsLimitOn Then
                            intColorLimitOnCount += 1
                        End If
                        If .BwPrint.IsLimitOn Then
                            intBwLimitOnCount += 1
                        End If
                    End With

                Next
        End Select
    End Sub

#Region "ListView contextmenu"
    ''' <summary>
    ''' Context menu items forward to the form buttons, so both paths share one handler and its
    ''' enable state.
    ''' </summary>
    Private Sub ctmEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmEdit.Click
        btnEdit_AcsD.PerformClick()
    End Sub

    Private Sub ctmRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmRemove.Click
        btnDelete_Acs.PerformClick()
    End Sub

    Private Sub ctmListColumnSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmListColumnSetting.Click
        btnListColumnSetting_AcsD.PerformClick()
    End Sub

    Private Sub ctmAppend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmAppend.Click
        btnAdd_AcsD.PerformClick()
    End Sub

    ''' <summary>
    ''' Pastes clipboard users into the list. Users that CUser.GetPasteEnableData accepts are
    ''' written, starting from the first selected row, into the next rows whose user lacks IsExist.
    ''' When no such row is left, they are appended until the entry count reaches the maximum. Each
    ''' pasted user takes the AuthNo of its slot, is flagged Updated or Edited, and is validated.
    ''' </summary>
    Public Sub PasteProcess()

        '関数名    ：pastProcess
        '機能      ：貼り付け処理
        '返り値    ：なし
        '引数      ：なし
        Dim objEntryStatus As BT.PSA.V2.DataObject.Device.Common.CEnumDefine.EEditFlag 'オブジェクトのステータス
        Dim intList As Integer                  'リスト操作位置

        Dim intIndex As Integer

        Dim objPasteEnableList As Device.UserAuth.CUserInfoCollection

        Dim intEntryCount As Integer            ' 登録数
        Dim intClearCount As Integer            ' クリア数
        Dim intEmptyCount As Integer            ' 空き数
        Dim intMaxCount As Integer              ' 最大数

        Dim intPasteItemIndex As Integer        ' 貼り付けのターゲットアイテムのインデックス
        Dim intPasteEndObjIndex As Integer      ' 貼り付けオブジェクトのインデックス

        objPasteEnableList = CUser.GetPasteEnableData(m_ParameterInfo.FDeviceView.ClipBoardDeviceManagementInfo, m_ParameterInfo.FDeviceView.ClipBoardPasteUser(), m_DeviceInfo, m_DeviceManagementInfo)
        ' When fewer users can be pasted than were copied, the user chooses whether to go on with
        ' the rest.
        If objPasteEnableList.Count <> m_ParameterInfo.FDeviceView.ClipBoardCountUser() Then
            '一部のデータがコピーされない旨のメッセージを表示
            If (myMessageBox.ShowYesNoMsg("Error_NothingCopyData") = DialogResult.No) Then
                Exit Sub
            End If
        End If

        If objPasteEnableList.Count = 0 Then
            Exit Sub
        End If

        '貼り付け行のチェック
        If lstUser.SelectedItems.Count = 0 Then
            ' With no selection the search starts past the last row, so every pasted user is
            ' appended.
            intList = lstUser.Items.Count
        Else
            ' SelectedIndices(0) is the lowest selected row, where the search for free slots
            ' begins.
            intList = lstUser.SelectedIndices(0)
        End If

        '選択されている行の番号を取得する
        Dim objReturn As String
        Dim strErr As String = ""
        Dim intAryCount As Integer
        ' The array has one more slot than there are selected rows. Slot 0 stays unused and slots
        ' 1 to n hold view indices, so a UBound above 0 later means a row was selected. With rows
        ' 3 and 7 selected, the array holds 0, 3, 7.
        Dim intListSelect(lstUser.SelectedItems.Count) As Integer
        If lstUser.SelectedItems.Count > 0 Then
            For intAryCount = 0 To lstUser.SelectedItems.Count - 1
                intListSelect(intAryCount + 1) = CType(lstUser.SelectedIndices(intAryCount), Integer)
            Next
        End If

        'データ数と空き容量の取得
        Call CUser.DataCount(m_DeviceInfo.DeviceData.Authentication, intMaxCount, intEntryCount, intEmptyCount, intClearCount)

        For intIndex = 0 To objPasteEnableList.Count - 1
            ' Looks for the next row at or after intList whose user lacks IsExist; -1 means there
            ' is none.
            intPasteItemIndex = Me.SearchPasteItemByList(intList)

            ' ターゲットリストが最終行の次になる場合
            If intPasteItemIndex < 0 Then
                ' intEntryCount is raised by hand for each appended user, so the maximum check
                ' works without a recount. Reaching the maximum stops the paste for all remaining
                ' users.
                If intEntryCount >= intMaxCount Then
                    ' 最大数を超える場合は、貼り付け終了
                    Exit For
                Else
                    ' 新規貼り付け
                    m_DeviceInfo.DeviceData.Authentication.UserCollection.Add(objPasteEnableList(intIndex).Copy)
                    intEntryCount += 1
                    intPasteEndObjIndex = m_DeviceInfo.DeviceData.Authentication.UserCollection.Count - 1
                    ' An appended user's AuthNo becomes the new collection count as text: 26 after
                    ' appending to 25 users.
                    objReturn = m_DeviceInfo.DeviceData.Authentication.UserCollection.Count.ToString
                    objEntryStatus = BT.PSA.V2.DataObject.Device.Common.CEnumDefine.EEditFlag.Edited
                End If
            Else
                ' アドレスNo
                intPasteEndObjIndex = intPasteItemIndex
                ' The slot's AuthNo is read before the slot is overwritten and written back below,
                ' so the pasted user keeps that slot's number.
                objReturn = m_DeviceInfo.DeviceData.Authentication.UserCollection.Item(intPasteEndObjIndex).AuthUserSetting.AuthNo
                objEntryStatus = BT.PSA.V2.DataObject.Device.Common.CEnumDefine.EEditFlag.Updated
                m_DeviceInfo.DeviceData.Authentication.UserCollection.Item(intPasteEndObjIndex) = objPasteEnableList.Item(intIndex).Copy
            End If

            With m_DeviceInfo.DeviceData.Authentication.UserCollection.Item(intPasteEndObjIndex)
                .AuthUserSetting.AuthNo = objReturn
                .EditFlag = objEntryStatus
                ' Pasted users never carry a pending counter clear.
                .IsExecuteCounterClear = False '常に指定しない。
            End With

            ' Validation runs against the whole collection with the pasted user in place. A
            ' failure marks the user Error but keeps it.
            If CUser.Validator(m_DeviceInfo.DeviceData.Authentication.UserCollection.Item(intPasteEndObjIndex), m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Security, m_DeviceInfo.DeviceData.Authentication.AuthSetting, intPasteEndObjIndex, m_DeviceInfo.DeviceData.Authentication.UserCollection, m_DeviceInfo.DeviceData.Authentication.TrackCollection, CUser.IsVisibleTrackSetting(m_DeviceInfo), strErr) = False Then
                With m_DeviceInfo.DeviceData.Authentication.UserCollection.Item(intPasteEndObjIndex)
                    .EditFlag = BT.PSA.V2.DataObject.Device.Common.CEnumDefine.EEditFlag.Error
                End With
            End If

            ' After filling an existing slot, the next search starts at the following row. After
            ' an append intList is unchanged, and because rows are not rebuilt until the loop
            ' ends, the search keeps returning -1.
            If intPasteItemIndex >= 0 Then intList = intPasteItemIndex + 1
        Next

        ' Rows are rebuilt once, after all changes. The earlier selection is then restored by view
        ' index, which still names the same rows because appended rows come last.
        Me.DispListView()

        ' 選択行をクリア
        lstUser.SelectedItems.Clear()

        '選択されていた行を選択状態にする
        If UBound(intListSelect) > 0 Then
            For intAryCount = 1 To UBound(intListSelect)
                lstUser.Items(intListSelect(intAryCount)).Selected = True
            Next
        End If
        ' データ数更新
        Me.GetDataCount()
        ' ボタン制御
        Me.SetButtonsEnabled()

        'ListFocus
        lstUser.Focus()

        ' データ更新(確認処理待ちなし)
        Me.m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
    End Sub

    ''' <summary>
    ''' Searches rows from intFirstListIndex to the end. A start at or past the row count returns -1
    ''' without looping.
    ''' </summary>
    Private Function SearchPasteItemByList(ByVal intFirstListIndex As Integer) As Integer
        Dim intSelect As Integer

        Dim intReturnIndex As Integer = -1
        If intFirstListIndex <= lstUser.Items.Count - 1 Then
            For intSelect = intFirstListIndex To lstUser.Items.Count - 1
                If Me.GetObject(Me.GetObjectIndex(lstUser.Items(intSelect))).IsExist = False Then
                    intReturnIndex = intSelect
                    Exit For
                End If
            Next
        End If
        Return intReturnIndex
    End Function

    ''' <summary>
    ''' Collects the selected users that have IsEntry, each taken through its Copy method, into a
    ''' new collection and hands it to the device view's clipboard. It then re-evaluates the buttons
    ''' so Paste follows the new clipboard count.
    ''' </summary>
    Public Sub CopyProcess()

        '関数名    ：copyProcess
        '機能      ：コピー処理
        '返り値    ：なし
        '引数      ：なし
        Dim intSelect As Integer
        Dim objUserInfo As Device.UserAuth.CUserInfo
        Dim objClipBoard As Device.UserAuth.CUserInfoCollection
        objClipBoard = New Device.UserAuth.CUserInfoCollection
        For intSelect = 0 To lstUser.SelectedItems.Count - 1
            objUserInfo = SelectedObject(intSelect).Copy
            If objUserInfo.IsEntry Then     'データが入力されている場合
                objClipBoard.Add(objUserInfo)
            End If
        Next
        m_ParameterInfo.FDeviceView.ClipBoardCopyUser(objClipBoard)

        'ここは一度ボタンの制御を入れる。コピー不可の制御のため---ここから----
        ' ボタン制御
        Me.SetButtonsEnabled()
        'ここ以降はコピー=>プラグイン上部以外は貼り付けボタンの制御---ここまで---
    End Sub
    ''' <summary>
    ''' The Copy and Paste menu items call the public routines directly, since they have no form
    ''' button.
    ''' </summary>
    Private Sub ctmCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCopy.Click

        CopyProcess()

    End Sub

    Private Sub ctmPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmPaste.Click

        PasteProcess()

    End Sub

#End Region
End Class
End Namespace
