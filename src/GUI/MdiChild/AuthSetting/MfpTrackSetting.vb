' Lets the user view and change the track entries in the device's authentication data through a
' ListView, with dialogs for add, single and multi edit, delete, copy and paste, counter clear and
' counter limit. Each row's Tag holds the index of its CTrackInfo in TrackCollection. Every object
' gets a row in collection order, so row i and object i are the same entry, and the index helpers
' and several loops depend on that. Edit flags come from comparing an entry with the entry at the
' same index in the DeviceDataB02 collection, which serves as the baseline. After a change the
' view redraws the affected rows, refreshes the entry counts, recomputes which commands are
' enabled and asks the parameter info to update its tree.
Option Strict On
Option Explicit On 

Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.Track
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.Track.Template
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.Template

Namespace GUI.MdiChild.AuthSetting

Public Class MfpTrackSetting
    Inherits AbstractMfpView

#Region "Declare"

    ''' <summary>
    ''' Shows messages under the title taken from the parameter info.
    ''' </summary>
    Private myMessageBox As CMessageBox
    ''' <summary>
    ''' Unit suffix for the count label. myInit captures it from the label's designer text before
    ''' DispEntryCount first overwrites that text.
    ''' </summary>
    Private myItemUnit As String
    ''' <summary>
    ''' Separator placed between the entry count and the maximum in the count label.
    ''' </summary>
    Private mySpltUnit As String
    ''' <summary>
    ''' Number of empty slots last reported by CTrack.DataCount; IsDataFull reads it to decide
    ''' whether adding is allowed.
    ''' </summary>
    Private myEmptyCount As Integer
    ''' <summary>
    ''' Number of registered entries last reported by CTrack.DataCount and shown in the count label.
    ''' </summary>
    Private myEntryCount As Integer
    ''' <summary>
    ''' Shared by the counter clear and counter limit dialogs. Its target and counts are overwritten
    ''' before each dialog opens, and its update methods then apply the dialog's result to the
    ''' targeted entries.
    ''' </summary>
    Private myResultCounterLimitSetting As CResultCounterLimitSetting

#End Region

    ''' <summary>
    ''' The base constructor stores the device and parameter info before myInit runs, since myInit
    ''' reads m_ParameterInfo.
    ''' </summary>
    Public Sub New(ByVal _DeviceManagementInfo As psa.v2.Plugin.InterfaceDefine.DeviceManagement.CDeviceManagementInfo, _
                   ByVal _DeviceInfo As DataObject.CDevice, _
                   ByVal _ParameterInfo As CParameterInfo)

        '内部用ConstructorでこのMdiChildを生成します。
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化処理は必ずInitializeComponent()呼び出しの後に記述する。
        myInit()
    End Sub

#Region "Method"

#Region "初期化処理"

    ''' <summary>
    ''' Sets up the view once the designer controls exist. It reads the count label's text as the
    ''' unit suffix, so it must run before the first GetDataCount rewrites the label.
    ''' </summary>
    Private Sub myInit()

        myMessageBox = New CMessageBox(m_ParameterInfo.MessageBoxTitle)
        myResultCounterLimitSetting = New CResultCounterLimitSetting

        'コントロールのスタイル設定
        Call CFormUtility.SetControlStyle(Me, ToolTip1)

        'コンテキストメニューのスタイル設定
        Call CFormUtility.SetResourceContext(Me, EditContextMenuTrack)

        'ListViewの設定
        Call InitListView()

        ' アイテムの単位 
        myItemUnit = Space(1) + lblTrackItemCount.Text
        mySpltUnit = Space(1) + "/" + Space(1)

        ' These handlers have no Handles clause, so this wiring is the only thing that connects
        ' them to the ListView's mouse, key and double click events.
        AddHandler Me.lstTrack.MouseUp, AddressOf lstTrack_MouseUp
        AddHandler Me.lstTrack.KeyUp, AddressOf lstTrack_KeyUp
        AddHandler Me.lstTrack.DoubleClick, AddressOf Me.lstTrack_DoubleClick

    End Sub

#End Region

#Region "List View処理"

    ''' <summary>
    ''' Applies the shared list style and builds the columns from the stored column settings;
    ''' DispListView fills the rows later.
    ''' </summary>
    Private Sub InitListView()

        Call CFormUtility.SetListViewStyle(lstTrack, EditContextMenuTrack, imgAccountTrack, True)
        Call CTrack.ResetListColumns(m_ParameterInfo.TrackListColumn, lstTrack)

    End Sub

    ''' <summary>
    ''' Returns True for every entry, so every object in the collection gets a row and row positions
    ''' stay equal to object indexes.
    ''' </summary>
    Private Function IsView(ByVal objTrackInfo As CTrackInfo) As Boolean

        IsView = True

    End Function

    ''' <summary>
    ''' Returns the text for one column, chosen by the column's ItemNo rather than its position.
    ''' Item numbers without a case, such as 3 or 5, give an empty string.
    ''' </summary>
    Private Function GetItemData(ByVal objTrackInfo As CTrackInfo, ByVal intItemNo As Integer) As String

        With objTrackInfo
            Select Case intItemNo
                Case 0  'データ状態
                    Return m_ParameterInfo.GetStatusMessage(.EditFlag)

                Case 1  '部門番号/パスワード
                    'タイプPASSWORDの場合はパスワード表示
                    If m_ParameterInfo.IsTrackTypePassword(m_DeviceInfo) Then
                        ' The second column shows the track info text when the device's track type
                        ' is password, and the track name otherwise.
                        Return .TrackSetting.TrackInfo
                    Else
                        Return .TrackSetting.TrackName
                    End If

                Case 2  '部門のカラー印刷
                    Return m_ParameterInfo.GetTrackPrintEnabled(.TrackSetting)

                Case 4  '部門のモノクロ印刷
                    Return m_ParameterInfo.GetFunctionEnabled(.TrackSetting.BwPrint.IsPrint)

                Case 6
                    ' The limit column text is built from the total print limit flag, its limit
                    ' and the current total counter.
                    Return m_ParameterInfo.GetCounterLimit(.TrackSetting.TotalPrint.IsLimitOn, .TrackSetting.TotalPrint.Limit, .TrackCounter.TotalCounter)

                Case 9
                    Return .TrackSetting.TrackPassword
            End Select
        End With
        Return ""

    End Function

    ''' <summary>
    ''' Picks the image list index for the row icon: 0 for an empty slot, 2 for an entry marked
    ''' deleted, and 1 for every other flag, including errors and appended entries.
    ''' </summary>
    Private Function GetImageIndex(ByVal objTrackInfo As CTrackInfo) As Integer

        Dim intImgIndex As Integer = 0

        With objTrackInfo
            Select Case .EditFlag
                Case EEditFlag.Empty
                    intImgIndex = 0
                Case EEditFlag.Deleted
                    intImgIndex = 2
                Case Else
                    intImgIndex = 1
            End Select
        End With

        Return intImgIndex
    End Function

    ''' <summary>
    ''' Rebuilds every row from the collection in order. Column 0 of the column settings is the
    ''' status text added with the row, so the loop starts at 1 and adds a sub item only for visible
    ''' columns. Each row's Tag gets its running index, which equals the object index because IsView
    ''' never skips an entry.
    ''' </summary>
    Public Sub DispListView()

        Dim objListItem As ListViewItem
        Dim intCount As Integer
        Dim objItem As CTrackInfo
        Dim i As Integer
        Dim enu As IEnumerator
        Me.Cursor = Cursors.WaitCursor
        With lstTrack
            .BeginUpdate()
            .Items.Clear()
            ' Removing the sorter keeps rows in insertion order, which the row to object mapping
            ' relies on.
            .ListViewItemSorter = Nothing

            intCount = 0
            enu = m_DeviceInfo.DeviceData.Authentication.TrackCollection.GetEnumerator()
            While enu.MoveNext
                objItem = CType(enu.Current, CTrackInfo)

                If IsView(objItem) = True Then
                    objListItem = .Items.Add(GetItemData(objItem, 0), GetImageIndex(objItem))
                    With objListItem
                        For i = 1 To m_ParameterInfo.TrackListColumn.Count - 1
                            If m_ParameterInfo.TrackListColumn(i).ColumnVisible Then
                                .SubItems.Add(GetItemData(objItem, m_ParameterInfo.TrackListColumn(i).ItemNo))
                            End If
                        Next
                        .Tag = intCount

                    End With
                    intCount += 1
                End If

            End While
            .EndUpdate()

            'データが1件以上で選択項目がない場合は、先頭をselect状態にする
            If .Items.Count > 0 AndAlso .SelectedItems.Count = 0 Then
                ' The rows were just cleared, so a rebuilt list with any rows always ends with row
                ' 0 selected; callers that want another selection clear it afterwards.
                .Items.Item(0).Selected = True
            End If

        End With

        ' Buttons are set before the counts are refreshed, so they use the empty count stored by
        ' the previous GetDataCount call.
        SetButtonsEnabled()
        GetDataCount()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rewrites the text and icon of one existing row from its object. Sub item positions are found
    ''' by counting only visible columns, in the order DispListView added them, so the row must have
    ''' been built with the current column settings.
    ''' </summary>
    Private Sub DispListViewItem(ByVal objListViewItem As ListViewItem)

        Dim col As Integer, itm As Integer
        Dim objTrackInfo As CTrackInfo = Me.GetObject(Me.GetObjectIndex(objListViewItem))

        ' アイテムに情報を設定
        With objListViewItem
            ' アイコン
            .ImageIndex = GetImageIndex(objTrackInfo)

            With .SubItems
                itm = 0

                ' 状態
                .Item(itm).Text = GetItemData(objTrackInfo, 0)

                ' ユーザー情報
                For col = 1 To m_ParameterInfo.TrackListColumn.Count - 1
                    If m_ParameterInfo.TrackListColumn(col).ColumnVisible = True Then
                        itm += 1
                        .Item(itm).Text = GetItemData(objTrackInfo, m_ParameterInfo.TrackListColumn(col).ItemNo)
                    End If
                Next
            End With
        End With
    End Sub

    ''' <summary>
    ''' Redraws every row in place without rebuilding; a multi edit uses it because any selected row
    ''' may have changed.
    ''' </summary>
    Private Sub UpDateListView()
        Dim objListViewItem As ListViewItem
        Dim enu As IEnumerator
        enu = lstTrack.Items.GetEnumerator
        While enu.MoveNext
            objListViewItem = CType(enu.Current, ListViewItem)
            Call DispListViewItem(objListViewItem)
        End While
    End Sub

#End Region

    Private Sub MfpTrackSetting_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
    End Sub

    ''' <summary>
    ''' Counts are read before the list is built, so the button state set inside DispListView sees
    ''' the current empty count.
    ''' </summary>
    Private Sub MfpTrackSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call GetDataCount()
        Call DispListView()
    End Sub

#End Region

#Region "ボタン処理"

    ''' <summary>
    ''' On OK the new column collection replaces the stored one and the list is rebuilt from
    ''' scratch. Existing rows have sub items laid out for the old columns, and DispListViewItem
    ''' would place text wrongly on them.
    ''' </summary>
    Private Sub btnListColumnSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListColumnSetting_AcsD.Click
        Dim objFEdit As New FListColumnSetting(m_ParameterInfo.TrackListColumn, m_ParameterInfo.HelpFolderPath)

        Try
            With objFEdit
                If .ShowDialog() = DialogResult.OK Then
                    m_ParameterInfo.TrackListColumn = .ListColumnCollection
                    CTrack.ResetListColumns(m_ParameterInfo.TrackListColumn, lstTrack)
                    CParameterInfo.ChangeListViewSize(m_ParameterInfo.TrackListColumn, lstTrack)
                    DispListView()
                    Call m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
                End If
            End With
        Catch ex As System.Exception
        Finally
            ' The dialog is disposed whether it closed with OK, was cancelled or raised an
            ' exception.
            objFEdit.Dispose()
            objFEdit = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Takes a template entry, either the default template when auto apply is set or one picked in
    ''' the template list dialog, then opens the edit dialog on a copy. Nothing is added if the
    ''' template dialog is cancelled.
    ''' </summary>
    Private Sub btnAdd_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd_AcsD.Click
        Dim objFList As FList
        Dim objFEdit As FEdit
        Dim addTrackInfo As CTrackInfo = Nothing
        Dim addPosition As Integer = 0
        Dim template As CTemplate = m_ParameterInfo.FDeviceView.GetTemplate

        If template.TrackTemplateAutoApply = True Then
            ' The copy keeps the template itself unchanged while the new entry is edited.
            addTrackInfo = template.TrackTemplateList(template.TrackTemplateList.DefaultIndex).Template.Copy
        Else
            objFList = New FList(m_ParameterInfo, m_DeviceInfo)

            With objFList
                If .ShowDialog() = DialogResult.OK Then
                    addTrackInfo = .SelectedTemplate.Template.Copy
                End If
                .Dispose()
            End With
            objFList = Nothing
        End If

        If (addTrackInfo IsNot Nothing) Then
            objFEdit = New FEdit(m_ParameterInfo, m_DeviceInfo)

            With objFEdit
                ' The new entry will sit after the last row, so the current row count is the index
                ' it will take.
                .ListIndex = lstTrack.Items.Count
                ' Separate copies let the dialog change EditTrackInfo while OriginalTrackInfo
                ' keeps the template values for comparison.
                .EditTrackInfo = addTrackInfo.Copy
                .OriginalTrackInfo = addTrackInfo.Copy
                .IsSingleEdit = True

                If .ShowDialog() = DialogResult.OK Then
                    '追加データは必ず、"!"フラグ
                    .EditTrackInfo.EditFlag = EEditFlag.Append
                    m_DeviceInfo.DeviceData.Authentication.TrackCollection.Add(.EditTrackInfo)

                    ' The new entry is the last object in the collection, and row i shows object i,
                    ' so the row at the collection count minus one is selected.
                    addPosition = m_DeviceInfo.DeviceData.Authentication.TrackCollection.Count
                    Call DispListView()
                    ' DispListView has selected row 0, so that selection is removed before the new
                    ' row is selected.
                    Call ClearSelectedRow()
                    lstTrack.Items(addPosition - 1).Selected = True

                    SetButtonsEnabled()
                    m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
                End If
            End With

            Call objFEdit.Dispose()
            objFEdit = Nothing
        End If
        lstTrack.Focus()
    End Sub

    ''' <summary>
    ''' Deselects every selected row.
    ''' </summary>
    Private Sub ClearSelectedRow()
        Dim objItem As ListViewItem
        Dim enu As IEnumerator
        enu = lstTrack.SelectedItems.GetEnumerator
        While enu.MoveNext
            objItem = CType(enu.Current, ListViewItem)
            objItem.Selected = False
        End While
    End Sub

    ''' <summary>
    ''' With no row selected an error is shown; one row opens the single entry editor, and two or
    ''' more open the shared multi edit.
    ''' </summary>
    Private Sub btnEdit_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit_AcsD.Click

        With lstTrack.SelectedItems
            Select Case .Count
                Case 0
                    Call myMessageBox.ShowErrorMsg("Error_NoSelectItem", "")
                Case 1
                    Call SingleEdit()
                Case Else
                    Call MultiEdit()
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Builds one combined entry from the selected rows, edits it in the dialog, then writes the
    ''' changes back to each selected entry through SetList. GetList fills the edit state with what
    ''' it found for each field across the selection, and the same state is passed to the dialog and
    ''' to SetList so both work on the same field states.
    ''' </summary>
    Private Sub MultiEdit()

        Dim objFEdit As FEdit
        Dim objList As CTrackInfo
        Dim objEditState As New CTrackEditState

        objList = GetList(objEditState)
        objFEdit = New FEdit(m_ParameterInfo, m_DeviceInfo)
        With objFEdit
            ' An index of -1 tells the dialog that several rows are being edited.
            .ListIndex = -1            ' 複数選択
            .EditState = objEditState
            .EditTrackInfo = objList
            .OriginalTrackInfo = objList.Copy
            .IsSingleEdit = False       'マルチ設定にする

            If .ShowDialog() = DialogResult.OK Then     'OKボタン
                Call SetList(.EditTrackInfo, objEditState)
                Call UpDateListView()
                lstTrack.Focus()
                Call m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
            End If
        End With
        objFEdit.Dispose()
        objFEdit = Nothing

    End Sub

    ''' <summary>
    ''' For each selected row, moves the edited field values into that row's object through the
    ''' matching edit state member, then validates the object and sets its edit flag.
    ''' </summary>
    Private Sub SetList(ByVal objEdit As CTrackInfo, ByVal objEditState As CTrackEditState)

        Dim intObjIndex As Integer
        Dim i As Integer
        Dim ObjSource As CTrackInfo
        Dim strMsg As String = ""

        For i = 0 To lstTrack.SelectedItems.Count - 1
            intObjIndex = Me.SelectedObjectIndex(i)
            ObjSource = Me.GetObject(intObjIndex)

            With objEditState
                .PasswordText.Move(objEdit.TrackSetting.TrackPassword, ObjSource.TrackSetting.TrackPassword)
                .TrackInfoText.Move(objEdit.TrackSetting.TrackInfo, ObjSource.TrackSetting.TrackInfo)
                .ColorEnabledCheck.Move(objEdit.TrackSetting.ColorPrint.IsPrint, ObjSource.TrackSetting.ColorPrint.IsPrint)
                .BwEnabledCheck.Move(objEdit.TrackSetting.BwPrint.IsPrint, ObjSource.TrackSetting.BwPrint.IsPrint)
                .ColorSendEnabledCheck.Move(objEdit.TrackSetting.ColorSend.IsSend, ObjSource.TrackSetting.ColorSend.IsSend)
                ' Limit settings and the counter clear flag are moved together through one edit
                ' state member.
                .LimitSetting.Move(objEdit.TrackSetting, ObjSource.TrackSetting, objEdit.IsExecuteCounterClear, ObjSource.IsExecuteCounterClear)
            End With

            ' 検証
            If CTrack.Validator(m_DeviceInfo.DeviceData.Authentication.AuthSetting, m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Security, ObjSource, intObjIndex, m_DeviceInfo.DeviceData.Authentication.TrackCollection, strMsg) = False Then
                ' 検証にエラーがあった場合
                ObjSource.EditFlag = EEditFlag.Error
            Else
                ' Example: with 10 baseline entries, object index 10 gives 11, which is greater
                ' than 10, so the entry is treated as appended. Index 9 gives 10 and is compared
                ' with baseline entry 9.
                If ((intObjIndex + 1) > Me.GetOriginalCollection.Count) Then            ' 新規行
                    ObjSource.EditFlag = EEditFlag.Append
                ElseIf ObjSource.Equals(Me.GetOriginalInfo(intObjIndex)) = True Then     ' もとに戻った
                    ObjSource.EditFlag = EEditFlag.Original
                Else                                    ' 変更された
                    ObjSource.EditFlag = EEditFlag.Edit
                End If
            End If

        Next i
    End Sub

    ''' <summary>
    ''' Needs at least one selected row. The combined entry starts as a copy of the first selected
    ''' object, and each further selection is compared field by field with it so the edit state can
    ''' record which fields differ.
    ''' </summary>
    Private Function GetList(ByVal objEditState As CTrackEditState) As CTrackInfo

        Dim ReturnObj As CTrackInfo ' 返却オブジェクト
        Dim i As Integer
        Dim ObjSource As CTrackInfo

        ReturnObj = Me.GetObject(Me.SelectedObjectIndex(0)).Copy
        ' Only the copy's name is replaced; the selected objects keep their own names.
        ReturnObj.TrackSetting.TrackName = "T"

        For i = 1 To lstTrack.SelectedItems.Count - 1
            ObjSource = Me.GetObject(Me.SelectedObjectIndex(i))

            With objEditState
                .PasswordText.Compare(ReturnObj.TrackSetting.TrackPassword, ObjSource.TrackSetting.TrackPassword)
                .TrackInfoText.Compare(ReturnObj.TrackSetting.TrackInfo, ObjSource.TrackSetting.TrackInfo)
                .ColorEnabledCheck.Compare(ReturnObj.TrackSetting.ColorPrint.IsPrint, ObjSource.TrackSetting.ColorPrint.IsPrint)
                .BwEnabledCheck.Compare(ReturnObj.TrackSetting.BwPrint.IsPrint, ObjSource.TrackSetting.BwPrint.IsPrint)
                .ColorSendEnabledCheck.Compare(ReturnObj.TrackSetting.ColorSend.IsSend, ObjSource.TrackSetting.ColorSend.IsSend)
                .LimitSetting.Compare(ReturnObj.TrackSetting, ObjSource.TrackSetting, ReturnObj.IsExecuteCounterClear, ObjSource.IsExecuteCounterClear)
            End With
        Next

        Return ReturnObj
    End Function

    ''' <summary>
    ''' The DeviceDataB02 collection is the baseline that edit flags are compared against. Object
    ''' indexes at or past its count belong to entries that have no baseline counterpart.
    ''' </summary>
    Private Function GetOriginalCollection() As CTrackInfoCollection
        Return m_DeviceInfo.DeviceDataB02.Authentication.TrackCollection
    End Function


    ''' <summary>
    ''' Example: with 10 baseline entries, index 9 returns the last one and index 10 returns
    ''' Nothing.
    ''' </summary>
    Private Function GetOriginalInfo(ByVal intIndex As Integer) As CTrackInfo

        If intIndex > Me.GetOriginalCollection.Count - 1 Then
            Return Nothing
        End If

        Return Me.GetOriginalCollection.Item(intIndex)

    End Function

    ''' <summary>
    ''' Edits one selected entry in the dialog on a copy, and puts the edited copy into the
    ''' collection only when the dialog returns OK.
    ''' </summary>
    Private Sub SingleEdit()

        Dim objFEdit As FEdit = New FEdit(m_ParameterInfo, m_DeviceInfo)
        Dim intObjIndex As Integer = SelectedObjectIndex(0)

        With objFEdit
            .ListIndex = intObjIndex
            .EditTrackInfo = Me.GetObject(intObjIndex).Copy
            Dim defaultData As CTrackInfo

            ' Entries in error and appended entries get a freshly defaulted object as the dialog's
            ' original; other entries get a copy of their baseline entry.
            If Me.GetObject(intObjIndex).IsError Then
                defaultData = New CTrackInfo
                defaultData.SetDefault()
            ElseIf (Me.GetObject(intObjIndex).EditFlag = EEditFlag.Append) Then
                defaultData = New CTrackInfo
                defaultData.SetDefault()
            Else
                defaultData = Me.GetOriginalInfo(intObjIndex).Copy
            End If
            .OriginalTrackInfo = defaultData

            .IsSingleEdit = True        'シングル設定にする

            If .ShowDialog() = DialogResult.OK Then     'OKボタン
                ' Uses the same flag rules as SetList: past the baseline is Append, equal to the
                ' baseline is Original, anything else is Edit. No validator is called at this
                ' point.
                If ((intObjIndex + 1) > Me.GetOriginalCollection.Count) Then
                    '追加データは必ず、"!"フラグ
                    .EditTrackInfo.EditFlag = EEditFlag.Append
                ElseIf .EditTrackInfo.Equals(Me.GetOriginalInfo(intObjIndex)) = True Then     ' もとに戻った
                    .EditTrackInfo.EditFlag = EEditFlag.Original
                Else                                    ' 変更された
                    .EditTrackInfo.EditFlag = EEditFlag.Edit
                End If
                ' The property setter puts the edited object into the collection at the same
                ' index.
                Me.GetObject(intObjIndex) = .EditTrackInfo
                ' Counts are refreshed because an edit can turn an empty slot into an entry.
                Call GetDataCount()
                Call DispListViewItem(lstTrack.SelectedItems(0))
            End If

        End With

        ' ボタンの制御
        SetButtonsEnabled()

        objFEdit.Dispose()
        objFEdit = Nothing
        lstTrack.Focus()
        ' The tree is updated even when the dialog was cancelled.
        Call m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
    End Sub

    ''' <summary>
    ''' Asks CTrack.DataCount for the maximum, entry, empty and a fourth count through ByRef
    ''' arguments, keeps the entry and empty counts in the fields, shows entry and maximum in the
    ''' label, and returns the entry count.
    ''' </summary>
    Private Function GetDataCount() As Integer

        Dim intMaxCount As Integer
        Dim intNopCount As Integer

        CTrack.DataCount(m_DeviceInfo.DeviceData.Authentication, intMaxCount, myEntryCount, myEmptyCount, intNopCount)
        Call DispEntryCount(myEntryCount, intMaxCount)
        GetDataCount = myEntryCount
    End Function

    Private Sub DispEntryCount(ByVal intEntryCount As Integer, ByVal intMaxCount As Integer)
        ' Example: an entry count of 3, a maximum of 100 and a label suffix of " items" give "3 /
        ' 100 items".
        lblTrackItemCount.Text = intEntryCount.ToString & mySpltUnit & intMaxCount.ToString & myItemUnit
    End Sub

    ''' <summary>
    ''' After confirmation, handles the selected rows from last to first. Entries with no baseline
    ''' counterpart are removed from both the collection and the list. Entries that have one are
    ''' only marked Deleted and redrawn, so they stay in place.
    ''' </summary>
    Private Sub btnDelete_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete_Acs.Click
        If myMessageBox.ShowYesNoMsg("Message_DeleteAddressItem") = DialogResult.Yes Then
            Dim intRowIndex As Integer
            Dim i As Integer
            Dim intObjIndex As Integer
            Dim ObjSource As CTrackInfo
            Dim ObjOriginal As CTrackInfo
            Dim trackId As String
            ' Walking backwards means removing a row never shifts the selection positions still to
            ' be visited.
            For i = lstTrack.SelectedItems.Count - 1 To 0 Step -1
                ObjSource = SelectedObject(i)
                ObjOriginal = Me.GetOriginalInfo(Me.SelectedObjectIndex(i))
                trackId = ObjSource.TrackSetting.TrackID

                ' A missing baseline entry means the object's index is at or past the baseline
                ' count. All such objects sit at the end of the collection, so removing them never
                ' moves an object that has a baseline counterpart, and comparisons by index stay
                ' valid.
                If ObjOriginal Is Nothing Then
                    m_DeviceInfo.DeviceData.Authentication.TrackCollection.Remove(ObjSource)
                    intRowIndex = lstTrack.SelectedIndices(i)
                    lstTrack.Items.Item(intRowIndex).Selected = False
                    lstTrack.Items.Item(intRowIndex).Remove()
                Else
                    ObjSource.EditFlag = EEditFlag.Deleted
                    ObjSource.TrackSetting.TrackID = trackId
                    Call DispListViewItem(lstTrack.SelectedItems(i))
                End If
            Next

            ' Removals shift the rows after them, so every Tag is renumbered to match its object
            ' index again. These Tags are strings while DispListView stores integers;
            ' GetObjectIndex converts both with CInt.
            With (m_DeviceInfo.DeviceData.Authentication)
                If .TrackCollection.Count > 0 Then
                    For intObjIndex = 0 To .TrackCollection.Count - 1
                        lstTrack.Items.Item(intObjIndex).Tag = intObjIndex.ToString
                    Next
                End If
            End With

            Call GetDataCount()
            Call SetButtonsEnabled()
            lstTrack.Focus()
            m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
        End If
    End Sub

#End Region

#Region "Object Index <-> ListViewItem間のインデックス相互変換"

    ' オブジェクトインデックス（0オリジン）
    Private Property GetObject(ByVal intObjectIndex As Integer) As CTrackInfo
        Get
            ' Reads and writes the collection by object index; the setter is what lets SingleEdit
            ' store its edited copy.
            Return m_DeviceInfo.DeviceData.Authentication.TrackCollection.Item(intObjectIndex)
        End Get
        Set(ByVal value As CTrackInfo)
            'これを入れないと、編集後のデータが入れられない。
            m_DeviceInfo.DeviceData.Authentication.TrackCollection.Item(intObjectIndex) = value
        End Set
    End Property

    ' リストIndex（0オリジン）からオブジェクトインデックス（0オリジン）
    Private Function GetObjectIndex(ByVal intListViewItem As ListViewItem) As Integer
        ' The Tag holds the object index set by DispListView or renumbered after a delete.
        Return CInt(intListViewItem.Tag)
    End Function

    ' オブジェクト
    Private Function SelectedObject(ByVal intSelectedIndex As Integer) As CTrackInfo

        ' Returns Nothing when nothing is selected or the list is empty.
        Dim intObjIndex As Integer = SelectedObjectIndex(intSelectedIndex)
        If intObjIndex < 0 Then
            Return Nothing
        Else
            Return Me.GetObject(intObjIndex)
        End If

    End Function

    '選択されているインデックス（内部ListViewのインデックス）からオブジェクトのインデックスを返す
    Private Function SelectedObjectIndex(ByVal intSelectedIndex As Integer) As Integer

        ' Returns -1 for an empty list or when nothing is selected; otherwise maps the n-th
        ' selected row to its object index through the row's Tag.
        If lstTrack.Items.Count = 0 Then
            Return -1
        ElseIf lstTrack.SelectedItems.Count = 0 Then
            Return -1
        End If

        Return GetObjectIndex(lstTrack.SelectedItems.Item(intSelectedIndex))

    End Function

#End Region

#Region "ボタンの可/不可 制御"
    ''' <summary>
    ''' ボタンの可/不可を制御
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetButtonsEnabled()

        ' Recomputes the enabled state of every edit command from the current selection, the empty
        ' count and the clipboard. Adding is allowed whenever IsDataFull reports a free slot. With
        ' one row, edit, delete and copy need an existing entry that is not deleted. With several
        ' rows, edit also needs every selected row to be an entry, while delete and copy only need
        ' no deleted rows. Copy is turned off at the end if any selected row is in error.
        Dim bolAllEdited As Boolean
        Dim bolDeleted As Boolean

        Select Case lstTrack.SelectedItems.Count
            Case 0
                Call SetEnabledEditButton(False)
                Call SetEnabledDeleteButton(False)
                Call SetEnabledAddButton(Me.IsDataFull)
                Call SetEnabledCopyButton(False)
            Case 1
                Dim selectedRowStatus As CParameterInfo.DataExistStatus
                Call Me.GetSelectedRowStatus(selectedRowStatus, bolAllEdited, bolDeleted)
                Dim objSource As CTrackInfo = Me.SelectedObject(0)
                If (objSource.IsExist) Then
                    Call SetEnabledEditButton(Not bolDeleted)
                    Call SetEnabledDeleteButton(Not bolDeleted)
                    Call SetEnabledAddButton(Me.IsDataFull)
                    Call SetEnabledCopyButton(Not bolDeleted)
                Else
                    Call SetEnabledEditButton(False)
                    Call SetEnabledDeleteButton(False)
                    Call SetEnabledAddButton(Me.IsDataFull)
                    Call SetEnabledCopyButton(False)
                End If
            Case Else
                ' The data exist status is not needed here, so Nothing is passed for it and the
                ' value is discarded.
                Call GetSelectedRowStatus(Nothing, bolAllEdited, bolDeleted)
                Call SetEnabledEditButton(bolAllEdited And (bolDeleted = False))
                Call SetEnabledDeleteButton(Not bolDeleted)
                Call SetEnabledAddButton(Me.IsDataFull)
                Call SetEnabledCopyButton(Not bolDeleted)
        End Select


        ' Paste depends on the clipboard count and on the status passed to IsExistCopyData.
        If Me.IsExistCopyData(Nothing) Then
            Call Me.SetEnabledPasteButton(True)
        Else
            Call Me.SetEnabledPasteButton(False)
        End If

        Call SetEnabledSetDispItemButton(True)

        If (isSelectedErrorData()) Then
            SetEnabledCopyButton(False)
        End If
    End Sub

    ''' <summary>
    ''' エラー状態のデータが選択中のデータに含まれているかを返す
    ''' </summary>
    ''' <returns>存在する場合はTrue、しない場合はFalse</returns>
    ''' <remarks></remarks>
    Private Function isSelectedErrorData() As Boolean
        ' Stops at the first selected row whose object is flagged Error or Error_Original.
        Dim enumerator As IEnumerator

        enumerator = lstTrack.SelectedItems.GetEnumerator()
        While enumerator.MoveNext
            Dim item As ListViewItem = CType(enumerator.Current, ListViewItem)

            Select Case Me.GetObject(Me.GetObjectIndex(item)).EditFlag()
                Case EEditFlag.Error, EEditFlag.Error_Original
                    Return True
            End Select
        End While
        Return False
    End Function

    ''' <summary>
    ''' クリップボードに別のテンプレートデータが存在するかチェックする
    ''' </summary>
    ''' <param name="objDataEmpty"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function IsExistCopyData(ByVal objDataEmpty As CParameterInfo.DataEmptyStatus) As Boolean

        ' An empty clipboard gives False. Otherwise LimitOver gives False, Normal gives True, and
        ' any other status falls through to the default False.
        Dim count As Integer
        count = m_ParameterInfo.FDeviceView.ClipBoardCountTrack()

        If count = 0 Then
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
    ''' データの空きの状態からペースト可否を返す
    ''' </summary>
    ''' <param name="objDataEmpty">データの状態</param>
    ''' <returns>可能な場合はTrue、不可能な場合はFalse。</returns>
    ''' <remarks></remarks>
    Private Function IsEmptyPastedData(ByVal objDataEmpty As CParameterInfo.DataEmptyStatus) As Boolean
        ' Statuses other than the two listed fall through and return False.
        Select Case objDataEmpty
            Case CParameterInfo.DataEmptyStatus.LimitOver
                Return False
            Case CParameterInfo.DataEmptyStatus.Normal
                Return True
        End Select
    End Function
    ''' <summary>
    ''' 表示中の登録データの状態から編集可否を返す
    ''' </summary>
    ''' <param name="objDataExist">登録データの状態</param>
    ''' <returns>可能な場合はTrue、不可能な場合はFalse。</returns>
    ''' <remarks></remarks>
    Private Function IsExistRegistedData(ByVal objDataExist As CParameterInfo.DataExistStatus) As Boolean
        ' Statuses other than the two listed fall through and return False.
        Select Case objDataExist
            Case CParameterInfo.DataExistStatus.NoEntryData
                Return False
            Case CParameterInfo.DataExistStatus.ExistEntryData
                Return True
        End Select
    End Function

    ''' <summary>
    ''' Returns True when at least one empty slot remains. Example: an empty count of 0 returns
    ''' False, which disables adding.
    ''' </summary>
    Private Function IsDataFull() As Boolean

        Return If(Me.myEmptyCount = 0, False, True)

    End Function

    ''' <summary>
    ''' 選択された行の状態を取得します。
    ''' <list type="bullet">
    ''' <item>データが存在するか。</item>
    ''' <item>全て編集済か。</item>
    ''' <item>削除された行が含まれているか。</item>
    ''' </list>
    ''' </summary>
    ''' <param name="objDataExist"></param>
    ''' <param name="bolAllEdited"></param>
    ''' <param name="bolDeleted"></param>
    ''' <remarks></remarks>
    Private Sub GetSelectedRowStatus(ByRef objDataExist As CParameterInfo.DataExistStatus, ByRef bolAllEdited As Boolean, ByRef bolDeleted As Boolean)

        ' Counts the selected objects that are entries, that exist and that are deleted. Example:
        ' three selected rows that are all entries, one of them deleted, give ExistEntryData, all
        ' edited True and deleted True. In the multi selection case that disables edit, delete and
        ' copy.
        Dim intEntryCount As Integer = 0
        Dim intSelectedCount As Integer = 0
        Dim intDeletedCount As Integer = 0
        Dim i As Integer

        For i = 0 To lstTrack.SelectedItems.Count - 1

            With Me.SelectedObject(i)
                If .IsEntry Then intEntryCount = intEntryCount + 1
                If .IsExist Then intSelectedCount = intSelectedCount + 1
                If .IsDeleted Then intDeletedCount = intDeletedCount + 1
            End With
        Next i

        If intSelectedCount = 0 Then
            objDataExist = CParameterInfo.DataExistStatus.NoEntryData
        Else
            objDataExist = CParameterInfo.DataExistStatus.ExistEntryData
        End If

        If intEntryCount = lstTrack.SelectedItems.Count Then
            bolAllEdited = True
        Else
            bolAllEdited = False
        End If

        If intDeletedCount > 0 Then
            bolDeleted = True
        Else
            bolDeleted = False
        End If

    End Sub


#Region "各ボタンの制御"

    ''' <summary>
    ''' Each of these setters keeps the form button, the context menu item and the main view's menu
    ''' item in step. Copy and paste have no form button, so only their menu items change.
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

    Private Sub SetEnabledAddButton(ByVal blnEnabled As Boolean)
        btnAdd_AcsD.Enabled = blnEnabled
        ctmAppend.Enabled = blnEnabled
        m_ParameterInfo.FDeviceView.mnuEditAdd.Enabled = blnEnabled
    End Sub

    Private Sub SetEnabledSetDispItemButton(ByVal blnEnabled As Boolean)
        btnListColumnSetting_AcsD.Enabled = blnEnabled
        ctmListColumnSetting.Enabled = blnEnabled
        m_ParameterInfo.FDeviceView.mnuListColumnSetting.Enabled = blnEnabled
    End Sub

    Private Sub SetEnabledCopyButton(ByVal bEnabled As Boolean)
        Me.ctmCopy.Enabled = bEnabled
        m_ParameterInfo.FDeviceView.mnuEditCopy.Enabled = bEnabled
    End Sub

    Private Sub SetEnabledPasteButton(ByVal bEnabled As Boolean)
        Me.ctmPaste.Enabled = bEnabled
        m_ParameterInfo.FDeviceView.mnuEditPaste.Enabled = bEnabled
    End Sub

    ''' <summary>
    ''' Selection changes made with the keyboard or the mouse re-evaluate the commands.
    ''' </summary>
    Private Sub lstTrack_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' ボタンの使用可否制御
        SetButtonsEnabled()
    End Sub

    Private Sub lstTrack_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' ボタンの使用可否制御
        SetButtonsEnabled()
    End Sub

#End Region

#End Region

#Region "カウンタクリア"

    ''' <summary>
    ''' Clears counters on the selected entries, or on all entries when nothing is selected. The
    ''' target and the limit counts are stored in the shared settings object before the dialog
    ''' opens, so the dialog sees them. On OK the settings object applies its result to each
    ''' targeted entry and that row is redrawn.
    ''' </summary>
    Public Sub ClearCounterProcess()

        If m_DeviceInfo.DeviceData.Authentication.TrackCollection.Count = 0 Then
            ' データ件数が 0件なので処理続行せず
            Call myMessageBox.ShowErrorMsg("Error_NoData", "")
            Exit Sub
        End If

        Dim objFCounterClear As FCounterClear
        Dim i As Integer

        With myResultCounterLimitSetting
            .SelectedItemCount = lstTrack.SelectedItems.Count
            If .SelectedItemCount > 0 Then
                .Target = CResultCounterLimitSetting.TargetType.SelectedItem
            Else
                .Target = CResultCounterLimitSetting.TargetType.AllItem
            End If
            Me.GetCountType(.Target, .TotalSettingItemCount, .ColorSettingItemCount, .BwSettingItemCount, .DataCount)
        End With

        ' [カウンタクリア]ダイアログ起動
        objFCounterClear = New FCounterClear(m_ParameterInfo, m_DeviceInfo, myResultCounterLimitSetting)
        With objFCounterClear
            If .ShowDialog = DialogResult.OK Then
                ' 選択項目を対象としている場合は 選択行（複数）に値を設定する
                Select Case myResultCounterLimitSetting.Target
                    Case CResultCounterLimitSetting.TargetType.AllItem
                        ' Row i is redrawn after object i is updated, which relies on rows being
                        ' in collection order.
                        For i = 0 To lstTrack.Items.Count - 1
                            ' 選択行すべてに値を設定
                            myResultCounterLimitSetting.UpdateCounterClearSettingTrack(Me.GetObject(i))
                            DispListViewItem(lstTrack.Items(i))
                        Next
                    Case CResultCounterLimitSetting.TargetType.SelectedItem
                        For i = 0 To lstTrack.SelectedItems.Count - 1
                            ' 選択行すべてに値を設定
                            myResultCounterLimitSetting.UpdateCounterClearSettingTrack(SelectedObject(i))
                            DispListViewItem(lstTrack.SelectedItems(i))
                        Next
                End Select
            End If
        End With

        ' ボタンの使用可否制御
        SetButtonsEnabled()

        objFCounterClear.Dispose()
        objFCounterClear = Nothing
        lstTrack.Focus()
        Call m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
    End Sub

#End Region

#Region "リミット設定"

    ''' <summary>
    ''' Works like ClearCounterProcess, but opens the counter limit dialog and applies limit
    ''' settings instead of clearing counters.
    ''' </summary>
    Public Sub CounterLimitSettingProcess()

        If m_DeviceInfo.DeviceData.Authentication.TrackCollection.Count = 0 Then
            ' データ件数が 0件なので処理続行せず
            Call myMessageBox.ShowErrorMsg("Error_NoData", "")
            Exit Sub
        End If
        Dim objFCounterLimit As FCounterLimit
        Dim i As Integer

        With myResultCounterLimitSetting
            .SelectedItemCount = lstTrack.SelectedItems.Count
            If .SelectedItemCount > 0 Then
                .Target = CResultCounterLimitSetting.TargetType.SelectedItem
            Else
                .Target = CResultCounterLimitSetting.TargetType.AllItem
            End If
            Me.GetCountType(.Target, .TotalSettingItemCount, .ColorSettingItemCount, .BwSettingItemCount, .DataCount)
        End With

        ' [カウンタリミット]ダイアログ起動
        objFCounterLimit = New FCounterLimit(m_ParameterInfo, m_DeviceInfo, myResultCounterLimitSetting)
        With objFCounterLimit
            If .ShowDialog = DialogResult.OK Then
                ' 選択項目を対象としている場合は 選択行（複数）に値を設定する
                Select Case myResultCounterLimitSetting.Target
                    Case CResultCounterLimitSetting.TargetType.AllItem
                        For i = 0 To lstTrack.Items.Count - 1
                            ' 選択行すべてに値を設定
                            myResultCounterLimitSetting.UpdateLimitSettingTrack(Me.GetObject(i))
                            DispListViewItem(lstTrack.Items.Item(i))
                        Next
                    Case CResultCounterLimitSetting.TargetType.SelectedItem
                        For i = 0 To lstTrack.SelectedItems.Count - 1
                            ' 選択行すべてに値を設定
                            myResultCounterLimitSetting.UpdateLimitSettingTrack(SelectedObject(i))
                            DispListViewItem(lstTrack.SelectedItems(i))
                        Next
                End Select
            End If
        End With

        ' ボタンの使用可否制御
        SetButtonsEnabled()

        objFCounterLimit.Dispose()
        objFCounterLimit = Nothing
        lstTrack.Focus()
        Call m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
    End Sub

    ''' <summary>
    ''' 対象条件の項目数を返す
    ''' </summary>
    ''' <param name="objTargetType">対象条件</param>
    ''' <param name="intTotalLimitOnCount">対象条件におけるトータル印刷リミットの設定項目数</param>
    ''' <param name="intColorLimitOnCount">対象条件におけるカラー印刷リミットの設定項目数</param>
    ''' <param name="intBwLimitOnCount">対象条件におけるモノクロ印刷リミットの設定項目数</param>
    ''' <param name="intDataCount">対象条件のデータ項目数</param>
    ''' <remarks></remarks>
    Private Sub GetCountType(ByVal objTargetType As CResultCounterLimitSetting.TargetType, _
                             ByRef intTotalLimitOnCount As Integer, ByRef intColorLimitOnCount As Integer, _
                             ByRef intBwLimitOnCount As Integer, ByRef intDataCount As Integer)

        ' Counts, for all rows or only the selected ones, how many entries have the total, color
        ' and monochrome print limits turned on. Example: four rows, two with the total limit on
        ' and one with the color limit on, give 2, 1 and 0, with a data count of 4.
        Dim i As Integer

        intTotalLimitOnCount = 0
        intColorLimitOnCount = 0
        intBwLimitOnCount = 0
        Select Case objTargetType
            Case CResultCounterLimitSetting.TargetType.AllItem
                intDataCount = lstTrack.Items.Count
                For i = 0 To lstTrack.Items.Count - 1
                    With Me.GetObject(i).TrackSetting
                        If .TotalPrint.IsLimitOn = True Then intTotalLimitOnCount += 1
                        If .ColorPrint.IsLimitOn = True Then intColorLimitOnCount += 1
                        If .BwPrint.IsLimitOn = True Then intBwLimitOnCount += 1
                    End With
                Next

            Case CResultCounterLimitSetting.TargetType.SelectedItem
                intDataCount = lstTrack.SelectedItems.Count
                Dim ObjTrackInfo As CTrackInfo
                For i = 0 To lstTrack.SelectedItems.Count - 1
                    ObjTrackInfo = SelectedObject(i)
                    With ObjTrackInfo.TrackSetting
                        If .TotalPrint.IsLimitOn = True Then intTotalLimitOnCount += 1
                        If .ColorPrint.IsLimitOn = True Then intColorLimitOnCount += 1
                        If .BwPrint.IsLimitOn = True Then intBwLimitOnCount += 1
                    End With
                Next
        End Select

    End Sub

#End Region

#Region " ListView上でダブルクリックされた場合の処理 "

    ' ダブルクリックで編集 
    Private Sub lstTrack_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Routes double clicks to the same handler as the Edit button, so the selection count
        ' decides between single and multi edit.
        btnEdit_AcsD.PerformClick()

    End Sub

#End Region

#Region "コンテキストメニュー"

    ''' <summary>
    ''' Each context menu item forwards to the matching form button, so both paths run the same
    ''' handler.
    ''' </summary>
    Private Sub ctmEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmEdit.Click
        Me.btnEdit_AcsD.PerformClick()
    End Sub

    Private Sub ctmRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmRemove.Click
        Me.btnDelete_Acs.PerformClick()
    End Sub

    Private Sub ctmListColumnSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmListColumnSetting.Click
        Me.btnListColumnSetting_AcsD.PerformClick()
    End Sub

    Private Sub ctmAppend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmAppend.Click
        Me.btnAdd_AcsD.PerformClick()
    End Sub

#Region "ペースト"
    ''' <summary>
    ''' ペースト実行
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PasteProcess()

        ' Pastes the clipboard entries that pass CTrack.GetPasteEnableData. Starting at the first
        ' selected row, or after the last row when nothing is selected, each entry fills the next
        ' empty slot. When no empty slot is left, the entry is appended while the entry count is
        ' below the limit. Each pasted entry is validated, then the list is rebuilt and the
        ' previous selection restored.
        Dim i As Integer
        Dim pasteListIndex As Integer
        Dim editFlag As EEditFlag
        Dim trackId As String = ""
        Dim CopyCount As Integer
        Dim EmptyCount As Integer
        Dim EntryCount As Integer
        Dim LimitCount As Integer
        Dim SelectItem() As Integer
        Dim objPasteEnableData As CTrackInfoCollection
        Dim pasteObjIndex As Integer

        '-- ペースト可能なデータの選別 --
        objPasteEnableData = CTrack.GetPasteEnableData(m_ParameterInfo.FDeviceView.ClipBoardDeviceManagementInfo, _
                                                     m_ParameterInfo.FDeviceView.ClipBoardPasteTrack, _
                                                     m_DeviceInfo, m_DeviceManagementInfo)

        '-- ペースト可能なデータが１件も無い場合、ペースト実行の可否をユーザに聞く --
        If objPasteEnableData.Count <> m_ParameterInfo.FDeviceView.ClipBoardCountTrack Then
            ' If some clipboard entries were rejected, the user decides whether to go on; when all
            ' were rejected, the following check stops anyway.
            If myMessageBox.ShowYesNoMsg("Error_NothingCopyData") = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        '-- ペースト可能なデータが０件なら終了 --
        If objPasteEnableData.Count = 0 Then
            Exit Sub
        End If

        '-- 貼り付け先の最初の行番号取得 --
        If lstTrack.SelectedItems.Count = 0 Then
            ' Starting at the row count makes the first search find nothing, so entries are
            ' appended.
            pasteListIndex = lstTrack.Items.Count
        Else
            pasteListIndex = lstTrack.SelectedItems(0).Index
        End If

        '-- 最後に貼り付けを行ったデータの情報を保持 --
        Dim nextPasteIndex As Integer = -1
        Dim LatestTrackID As String = ""

        '-- 選択されている行数分のデータ作成 --
        ReDim SelectItem(lstTrack.SelectedItems.Count)
        ' The array has one more slot than there are selected rows; slot 0 is left unused and rows
        ' go in slots 1 upward. Example: rows 2 and 5 selected put 2 and 5 in slots 1 and 2, with
        ' UBound 2.
        If lstTrack.SelectedItems.Count > 0 Then
            For i = 0 To lstTrack.SelectedItems.Count - 1
                SelectItem(i + 1) = lstTrack.SelectedIndices(i)
            Next
        End If

        '-- データ件数情報取得 --
        CTrack.DataCount(m_DeviceInfo.DeviceData.Authentication, LimitCount, EntryCount, EmptyCount, CopyCount)

        '-- ペースト可能なデータ件数分ループ --
        For i = 0 To objPasteEnableData.Count - 1

            '-- 空エリアの検索 --
            pasteObjIndex = SearchPasteItemByList(pasteListIndex)

            With m_DeviceInfo.DeviceData.Authentication.TrackCollection
                If pasteObjIndex < 0 Then
                    ' Only appends raise EntryCount in this loop; once it reaches the limit, the
                    ' remaining entries are dropped.
                    If EntryCount >= LimitCount Then
                        Exit For
                    End If

                    '-- 空エリアが無い場合、部門情報リストに新規追加 --
                    .Add(objPasteEnableData.Item(i).Copy)
                    EntryCount += 1
                    nextPasteIndex = .Count - 1
                    ' The appended entry's TrackID is the new collection count as text. Example:
                    ' appending to 7 objects gives a count of 8 and the ID "8".
                    LatestTrackID = m_DeviceInfo.DeviceData.Authentication.TrackCollection.Count.ToString
                    editFlag = EEditFlag.Append
                Else
                    ' 空エリアが有る場合は空エリア部分にデータを上書き 
                    nextPasteIndex = pasteObjIndex
                    ' The slot's own TrackID is read before the slot is replaced, because the
                    ' pasted copy carries its source's ID and is given this one below.
                    LatestTrackID = .Item(nextPasteIndex).TrackSetting.TrackID
                    editFlag = EEditFlag.Edit
                    .Item(nextPasteIndex) = objPasteEnableData.Item(i).Copy
                End If

                ' 編集状態と部門ＩＤの設定
                With .Item(nextPasteIndex)
                    .EditFlag = editFlag
                    .TrackSetting.TrackID = LatestTrackID
                    ' Pasted entries never carry a pending counter clear.
                    .IsExecuteCounterClear = False
                End With

                ' 検証
                If CTrack.Validator(m_DeviceInfo.DeviceData.Authentication.AuthSetting, m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Security, _
                                    .Item(nextPasteIndex), nextPasteIndex, m_DeviceInfo.DeviceData.Authentication.TrackCollection, _
                                    trackId) = False Then
                    ' 検証にエラーがあった場合
                    .Item(nextPasteIndex).EditFlag = EEditFlag.Error
                End If
            End With

            ' After an append, pasteObjIndex is -1, so the next search keeps its start row.
            If pasteObjIndex >= 0 Then pasteListIndex = pasteObjIndex + 1
        Next

        '-- 表示更新 --
        DispListView()
        lstTrack.SelectedItems.Clear()
        ' DispListView selected row 0, so the selection is cleared and rebuilt from the saved row
        ' indexes.
        If UBound(SelectItem) > 0 Then
            For i = 1 To UBound(SelectItem)
                lstTrack.Items(SelectItem(i)).Selected = True
            Next
        End If
        Call GetDataCount()
        SetButtonsEnabled()
        lstTrack.Focus()
        Call m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)

    End Sub

    ''' <summary>
    ''' 空きエリア検索(ペースト用)
    ''' </summary>
    ''' <param name="intFirstListIndex">検索開始位置</param>
    ''' <returns>空きエリアのオブジェクトインデックス</returns>
    ''' <remarks></remarks>
    Private Function SearchPasteItemByList(ByVal intFirstListIndex As Integer) As Integer
        ' Scans rows from the start index for the first object that does not exist and returns
        ' that row index, which is also the object index since rows follow collection order.
        ' Returns -1 when the start is past the last row or no empty slot follows it.
        Dim i As Integer
        Dim intObjIndex As Integer = -1

        If intFirstListIndex <= lstTrack.Items.Count - 1 Then
            For i = intFirstListIndex To lstTrack.Items.Count - 1
                With Me.GetObject(Me.GetObjectIndex(lstTrack.Items.Item(i)))
                    If .IsExist = False Then
                        intObjIndex = i
                        Exit For
                    End If
                End With
            Next i
        End If

        Return intObjIndex
    End Function
#End Region

#Region "コピー"
    ''' <summary>
    ''' コピー実行
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CopyProcess()

        ' Copies every selected object that is an entry into a new collection and hands it to the
        ' main view's clipboard; other rows are left out. Example: three selected rows with one
        ' empty slot put two entries on the clipboard. Buttons are refreshed so paste follows the
        ' new clipboard state.
        Dim i As Integer
        Dim ObjSource As CTrackInfo
        Dim objCopyData As New CTrackInfoCollection

        ' クリップボードに退避
        For i = 0 To lstTrack.SelectedItems.Count - 1
            ' Copies are taken so later edits to the list do not change what is on the clipboard.
            ObjSource = SelectedObject(i).Copy
            If ObjSource.IsEntry Then
                objCopyData.Add(ObjSource)
            End If
        Next i
        m_ParameterInfo.FDeviceView.ClipBoardCopyTrack(objCopyData)

        ' ボタンの状態変更
        SetButtonsEnabled()

    End Sub

    Private Sub ctmCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmCopy.Click
        Me.CopyProcess()
    End Sub

    Private Sub ctmPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmPaste.Click
        Me.PasteProcess()
    End Sub

#End Region
#End Region

End Class
End Namespace
