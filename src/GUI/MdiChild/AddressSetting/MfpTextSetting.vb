' This form shows the scan e-mail body texts from the device's working ContentSettingList in a
' ListView and lets the user edit, delete or set the default text. DispListView runs on Load. It
' records the default content number in myDefaultContentNo, builds one row per entry and stores in
' each row's Tag the zero-based list index taken from ContentNo. Selection helpers map selected
' rows back to entries through that Tag. Edits are made on copies in FContentEdit, and the
' EditFlag is then worked out against the DeviceDataB02 list. After every change the row or list
' is redrawn, SetButtonsEnabled syncs all edit controls, and UpdateTree is called.
Imports System
Imports System.Drawing

Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.WebPage
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement

Imports PsaAppInterface = DRADEVIO.bt.psa.v2.PluginAppInterface

Namespace GUI.MdiChild.AddressSetting

  Public Class MfpTextSetting
    Inherits AbstractMfpView

#Region "Member"

    ''' <summary>
    ''' Row icon indexes, chosen by GetImageIndex from an entry's EditFlag and IsEntry.
    ''' </summary>
    Private Const IMAGE_INDEX_REGISTED As Integer = 0
    Private Const IMAGE_INDEX_DELETE As Integer = 1
    Private Const IMAGE_INDEX_NO_ENTRY As Integer = 2

    Private myMessageBox As CMessageBox
    ''' <summary>
    ''' Content number of the e-mail default. Only DispListView refreshes it, and GetItemData and
    ''' SetButtonsEnabled pass it to IsDefault.
    ''' </summary>
    Private myDefaultContentNo As String

#End Region

#Region "Constractor"

    Public Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, ByVal _DeviceInfo As DataObject.CDevice, ByVal _ParameterInfo As CParameterInfo)

      MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
      InitializeComponent()
      ' myInit runs after InitializeComponent because it uses designer controls such as lstTitle,
      ' ToolTip1 and EditContextMenu.
      myInit()
    End Sub

#End Region

#Region "Init"

    Private Sub myInit()

      ' The title comes from the parameter info, and the box is used for the delete confirmation.
      myMessageBox = New CMessageBox(m_ParameterInfo.MessageBoxTitle)

      '各コントロールのスタイルを設定
      CFormUtility.SetControlStyle(Me, ToolTip1)
      '各コントロールのコンテキストメニューを設定
      CFormUtility.SetResourceContext(Me, EditContextMenu)

      'ListView初期化
      InitListView()

      ''-----------------------------------------------------------
      '' ListView 操作に関するイベントを設定
      ''-----------------------------------------------------------
      AddHandler lstTitle.MouseUp, AddressOf lstTitle_MouseUp
      ' These handlers are wired here rather than with Handles. Each one refreshes button state
      ' after the selection may have changed.
      AddHandler lstTitle.KeyUp, AddressOf lstTitle_KeyUp
      ' A double click opens the editor through the edit button.
      AddHandler lstTitle.DoubleClick, AddressOf lstTitle_DoubleClick
      ''-----------------------------------------------------------

    End Sub

    Private Sub InitListView()

      CFormUtility.SetListViewStyle(lstTitle, EditContextMenu, imgState, True)
      ' Columns are built from ContentListColumn. DispListView and DispListViewItem walk the same
      ' list with the same ColumnVisible rule, so subitems line up with columns.
      CSubjectContent.ResetListColumns(m_ParameterInfo.ContentListColumn, Me.lstTitle)

    End Sub

#End Region

#Region "Disp"

    ''' <summary>
    ''' Maps an item number to cell text: 0 is the status message for EditFlag, 1 is the content
    ''' number, 2 is the body text, and any other number gives an empty string.
    ''' </summary>
    Private Function GetItemData(ByVal objContentSetting As CContentSetting, ByVal intItemNo As Integer) As String

      Select Case intItemNo
        Case 0
          Return m_ParameterInfo.GetStatusMessage(objContentSetting.EditFlag)
        Case 1
          ' Pads to at least two digits and appends "*" for the default or a space otherwise.
          ' ContentNo "3" gives "03*" when IsDefault holds and "03 " otherwise, while "12" stays
          ' "12".
          Dim strContentNo As String = objContentSetting.ContentNo.PadLeft(2, "0"c)

          If objContentSetting.IsDefault(myDefaultContentNo) = True Then
            strContentNo &= "*"
          Else
            strContentNo &= Space(1)
          End If
          Return strContentNo
        Case 2
          Return objContentSetting.Content
        Case Else
          Return ""
      End Select

    End Function

    ''' <summary>
    ''' UndoEntry and Delete decide the icon first. Otherwise only IsEntry = True gives the
    ''' registered icon, and any other IsEntry value gives the no-entry icon.
    ''' </summary>
    Private Function GetImageIndex(ByVal objContentSetting As CContentSetting) As Integer

      Dim IMAGE_INDEX_UNREGISTED As Integer = IMAGE_INDEX_NO_ENTRY
      With objContentSetting
        Select Case .EditFlag
          Case EEditFlag.UndoEntry
            Return IMAGE_INDEX_NO_ENTRY
          Case EEditFlag.Delete
            Return IMAGE_INDEX_DELETE
          Case Else
            Select Case .IsEntry
              Case Nothing
                Return IMAGE_INDEX_UNREGISTED
              Case True
                Return IMAGE_INDEX_REGISTED
              Case Else
                Return IMAGE_INDEX_UNREGISTED
            End Select
        End Select
      End With

    End Function

    Private Sub DispListView()

      Me.Cursor = Cursors.WaitCursor

      ' Read before the rows are built so the "*" markers and the default button state match the
      ' current default.
      myDefaultContentNo = m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.ScanDefault.SendDetailMode.Email.ContentNo

      With lstTitle
        .BeginUpdate()
        .Items.Clear()

        ' With no sorter, rows keep the order they are added in, which is ContentSettingList
        ' order.
        .ListViewItemSorter = Nothing

        '現在保持しているデータに合わせて表示を行う
        For Each objContentSetting As DataObject.Device.AdminSetting.Permanent.Parameter.CContentSetting In m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.ContentSettingList
          ' Column 0 always holds the status text, with the row icon from GetImageIndex. The Tag
          ' set below is ContentNo - 1, so ContentNo "05" gives Tag 4. GetObject then reads index
          ' 4, which assumes content numbers are 1-based list positions.
          Dim objAddItem As ListViewItem = .Items.Add(GetItemData(objContentSetting, 0), GetImageIndex(objContentSetting))

          '-----------------------------------------------------------
          ' SubItems の追加は項目順に行う
          '-----------------------------------------------------------
          For i As Integer = 1 To m_ParameterInfo.ContentListColumn.Count - 1
            ' Hidden columns get no subitem, so subitem k is the k-th visible column after column
            ' 0.
            If CBool(m_ParameterInfo.ContentListColumn(i).ColumnVisible) = True Then
              ' 表示対象の場合、項目を追加する
              objAddItem.SubItems.Add(GetItemData(objContentSetting, m_ParameterInfo.ContentListColumn(i).ItemNo))
            End If
          Next
          '-----------------------------------------------------------
          objAddItem.Tag = CInt(objContentSetting.ContentNo) - 1
        Next
        ' The first row is selected only when the list has rows and none is selected yet.
        .EndUpdate()

        '一覧の最上位項目を選択する
        If (.Items.Count > 0) AndAlso (.SelectedItems.Count = 0) Then .Items(0).Selected = True
      End With

      '編集モードに応じたボタンの表示制御を行う
      SetButtonsEnabled()

      Me.Cursor = Cursors.Default

    End Sub

    '指定されたListViewItemを描画する
    Private Sub DispListViewItem(ByVal objListViewItem As ListViewItem)

      ' The row's Tag gives the list index, so the row is redrawn in place without rebuilding the
      ' list.
      Dim objContentSetting As DataObject.Device.AdminSetting.Permanent.Parameter.CContentSetting = Me.GetObject(GetObjectIndex(objListViewItem))

      With objListViewItem
        .ImageIndex = GetImageIndex(objContentSetting)
        ' The index advances only for visible columns, under the same rule DispListView used to
        ' create the subitems, so each write hits an existing subitem.
        Dim intSubItemIndex As Integer = 0

        With .SubItems
          .Item(intSubItemIndex).Text = GetItemData(objContentSetting, 0)

          For i As Integer = 1 To m_ParameterInfo.ContentListColumn.Count - 1
            If CBool(m_ParameterInfo.ContentListColumn(i).ColumnVisible) Then
              intSubItemIndex += 1
              .Item(intSubItemIndex).Text = Me.GetItemData(objContentSetting, m_ParameterInfo.ContentListColumn(i).ItemNo)
            End If
          Next

        End With
      End With

    End Sub

    ''' <summary>
    ''' Default indexer over the working ContentSettingList. The index is a list index taken from a
    ''' row Tag, not a ListView position.
    ''' </summary>
    Default Friend Property GetObject(ByVal intObjectIndex As Integer) As DataObject.Device.AdminSetting.Permanent.Parameter.CContentSetting
      Get
        Return m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.ContentSettingList(intObjectIndex)
      End Get
      Set(ByVal Value As DataObject.Device.AdminSetting.Permanent.Parameter.CContentSetting)
        m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.ContentSettingList(intObjectIndex) = Value
      End Set

    End Property

    Private Function GetObjectIndex(ByVal intListViewItem As ListViewItem) As Integer

      Return CInt(intListViewItem.Tag)

    End Function

    ''' <summary>
    ''' Returns Nothing when no row is selected. SetButtonsEnabled calls it only when at least one
    ''' row is selected.
    ''' </summary>
    Private Function SelectedObject(ByVal intSelectedIndex As Integer) As DataObject.Device.AdminSetting.Permanent.Parameter.CContentSetting

      Dim intObjectIndex As Integer = Me.SelectedObjectIndex(intSelectedIndex)

      If intObjectIndex < 0 Then
        Return Nothing
      Else
        Return Me.GetObject(intObjectIndex)
      End If

    End Function

    ''' <summary>
    ''' intSelectedIndex is a position within SelectedItems. The result is the list index stored in
    ''' that row's Tag, or -1 when nothing is selected.
    ''' </summary>
    Private Function SelectedObjectIndex(ByVal intSelectedIndex As Integer) As Integer

      If Me.lstTitle.SelectedItems.Count = 0 Then
        Return -1
      End If
      Return Me.GetObjectIndex(Me.lstTitle.SelectedItems(intSelectedIndex))

    End Function

#End Region

#Region "Proc"

    Private Sub MfpTitleSetting_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

    End Sub

    ''' <summary>
    ''' The first display also sets myDefaultContentNo and the initial button state.
    ''' </summary>
    Private Sub MfpTitleSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

      DispListView()

    End Sub

    ''' <summary>
    ''' With no selection, everything is off. With one row, edit is on, set-default is on unless the
    ''' row is already the default, and delete follows IsExist. With several rows, edit and
    ''' set-default are off and delete is on if any selected entry IsExist.
    ''' </summary>
    Public Sub SetButtonsEnabled()

      Select Case Me.lstTitle.SelectedItems.Count
        Case 0
          '未選択の場合
          Me.SetEnabledEditButton(False)
          Me.SetEnabledDeleteButton(False)
          Me.SetEnabledDefaultSettingButton(False)
        Case 1
          Dim objContentSetting As DataObject.Device.AdminSetting.Permanent.Parameter.CContentSetting = SelectedObject(0)

          Me.SetEnabledEditButton(True)
          Me.SetEnabledDefaultSettingButton(Not objContentSetting.IsDefault(myDefaultContentNo))
          If objContentSetting.IsExist = True Then
            Me.SetEnabledDeleteButton(True)
          Else
            Me.SetEnabledDeleteButton(False)
          End If
        Case Else
          ' 複数選択時
          Me.SetEnabledEditButton(False)
          Me.SetEnabledDefaultSettingButton(False)
          ' Clearing is offered when at least one selected text exists.
          Dim blnDeletable As Boolean = False
          ' The loop keeps going after a match, which does not change the result.
          For i As Integer = 0 To Me.lstTitle.SelectedItems.Count - 1
            If SelectedObject(i).IsExist = True Then
              blnDeletable = True
            End If
          Next
          Me.SetEnabledDeleteButton(blnDeletable)
      End Select

    End Sub

    ''' <summary>
    ''' Each of these setters changes the form button, the context menu item and the main view menu
    ''' item together, so every entry point agrees.
    ''' </summary>
    Private Sub SetEnabledEditButton(ByVal blnEnabled As Boolean)

      Me.btnEdit_AcsD.Enabled = blnEnabled
      Me.ctmEdit.Enabled = blnEnabled
      m_ParameterInfo.FDeviceView.mnuEditModify.Enabled = blnEnabled

    End Sub

    Private Sub SetEnabledDeleteButton(ByVal bEnabled As Boolean)

      Me.btnDelete_Acs.Enabled = bEnabled
      Me.ctmDelete.Enabled = bEnabled
      m_ParameterInfo.FDeviceView.mnuEditRemove.Enabled = bEnabled

    End Sub

    Private Sub SetEnabledDefaultSettingButton(ByVal bEnabled As Boolean)

      Me.btnDefaultSetting_Acs.Enabled = bEnabled
      Me.ctmDefaultSetting.Enabled = bEnabled
      m_ParameterInfo.FDeviceView.mnuEditSetDefault.Enabled = bEnabled

    End Sub

    Private Sub lstTitle_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

      ' PerformClick does nothing when the button is disabled, so a double click edits only when
      ' exactly one row is selected.
      btnEdit_AcsD.PerformClick()
      SetButtonsEnabled()

    End Sub

    Private Sub lstTitle_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

      SetButtonsEnabled()

    End Sub

    Private Sub lstTitle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

      SetButtonsEnabled()

    End Sub

#Region "メニュー操作"

    Private Sub ctmEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                   Handles ctmEdit.Click

      ' Context menu items go through the buttons so each action's logic lives in one handler.
      btnEdit_AcsD.PerformClick()

    End Sub

    Private Sub ctmDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                   Handles ctmDelete.Click

      btnDelete_Acs.PerformClick()

    End Sub

    Private Sub ctmDefaultSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                   Handles ctmDefaultSetting.Click

      btnDefaultSetting_Acs.PerformClick()

    End Sub

    Private Sub btnDelete_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                    Handles btnDelete_Acs.Click

      ' 選択されているオブジェクトの情報を更新
      If myMessageBox.ShowYesNoMsg("Message_DeleteAddressItem") <> Windows.Forms.DialogResult.Yes Then
        ' 削除を選択しなかった
        Exit Sub
      End If

      ' 削除対象のデータの情報を変更
      For i As Integer = 0 To lstTitle.SelectedItems.Count - 1

        ' i is a position in SelectedItems. The same i picks the row redrawn below, so entry and
        ' row stay paired.
        Dim objSelectedTitle As DataObject.Device.AdminSetting.Permanent.Parameter.CContentSetting = SelectedObject(i)

        ' Registered (Setting) and changed (Update) texts become Delete. Entry, UndoDelete and
        ' UndoModify become UndoEntry. Other flags are left as they are.
        Select Case objSelectedTitle.EditFlag
          Case EEditFlag.Setting, EEditFlag.Update
            objSelectedTitle.EditFlag = EEditFlag.Delete
          Case EEditFlag.Entry
            objSelectedTitle.EditFlag = EEditFlag.UndoEntry
          Case EEditFlag.UndoDelete, EEditFlag.UndoModify
            objSelectedTitle.EditFlag = EEditFlag.UndoEntry
        End Select
        objSelectedTitle.SetDefault(False)

        objSelectedTitle = Nothing

        ' 再表示
        DispListViewItem(lstTitle.SelectedItems(i))

      Next

      'ボタン表示更新
      SetButtonsEnabled()

      Me.lstTitle.Focus()
      ' As after every change in this form, the device is passed to UpdateTree.
      m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)

    End Sub

    Private Sub btnDefaultSetting_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                    Handles btnDefaultSetting_Acs.Click

      ' Remembers the row position to reselect after DispListView rebuilds the list. This needs
      ' one selected row, which the button state ensures.
      Dim intFocusIndex As Integer = lstTitle.SelectedIndices(0)

      ' The new default number is parsed from the row's SubItems(1) text, which assumes the number
      ' column is the first visible column after column 0. The button is enabled only for a
      ' non-default row, so the text has a trailing space and no "*": "04 " parses to 4 and is
      ' stored as "4".
      Dim ScanDefault As DataObject.Device.AdminSetting.Permanent.Parameter.CEMailDefault = m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.ScanDefault.SendDetailMode.Email
      '本文No設定
      ScanDefault.ContentNo = CInt(Me.lstTitle.SelectedItems(0).SubItems(1).Text).ToString

      ' 再表示
      Me.DispListView()

      ' フォーカス
      Me.lstTitle.SelectedItems.Clear()
      ' Rows are rebuilt in the same list order, so the remembered position still points at the
      ' same entry.
      Me.lstTitle.Items(intFocusIndex).Selected = True

      'ボタン表示更新
      Me.SetButtonsEnabled()

      Me.lstTitle.Focus()
      m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)

    End Sub

    ''' <summary>
    ''' Reads the DeviceDataB02 entry at the same list index as the working entry.
    ''' </summary>
    Private Function GetOriginalInfo(ByVal intIndex As Integer) As DataObject.Device.AdminSetting.Permanent.Parameter.CContentSetting

      Return m_DeviceInfo.DeviceDataB02.DeviceAdminSetting.PermanentSetting.Scan.ContentSettingList(intIndex)

    End Function

    Private Sub btnEdit_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                   Handles btnEdit_AcsD.Click

      Dim fContentEdit As New Setting.Address.SubjectContext.FContentEdit(m_ParameterInfo, m_DeviceInfo, Validater.DefDevicePermanentSetting_Scan.ContentInfoList.ContentInfo.Content)
      ' The list index comes from the first selected row's Tag. The button is enabled only with
      ' one row selected.
      Dim intEditIndex As Integer = SelectedObjectIndex(0)
      Dim flag As EEditFlag

      With fContentEdit
        .EditIndex = intEditIndex
        ' The dialog works on copies, so the working data changes only on OK, and only for this
        ' entry. The DeviceDataB02 copy is given to the dialog as well.
        .EditScan = m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.Copy
        .OriginalScan = m_DeviceInfo.DeviceDataB02.DeviceAdminSetting.PermanentSetting.Scan.Copy

        Select Case .ShowDialog()
          Case Windows.Forms.DialogResult.OK
            With GetObject(intEditIndex)

              ' Baseline flag from DeviceDataB02. For example, Setting with changed text becomes
              ' Update, and changing the text back to the DeviceDataB02 text restores Setting.
              flag = Me.GetOriginalInfo(intEditIndex).EditFlag

              ' Unchanged text puts back the edit flag the original copy had. Changed text turns
              ' an original Setting into Update and UndoEntry into Entry. Any other flag keeps its
              ' current value.
              If fContentEdit.EditScan.ContentSettingList(intEditIndex).Content.Equals(Me.GetOriginalInfo(intEditIndex).Content) Then
                .EditFlag = flag
              Else
                Select Case flag
                  Case EEditFlag.Setting
                    .EditFlag = EEditFlag.Update
                  Case EEditFlag.UndoEntry
                    .EditFlag = EEditFlag.Entry
                End Select
              End If

              ' The text is copied whatever the flag outcome. IsEntry becomes True, yet an
              ' unchanged entry whose DeviceDataB02 flag is UndoEntry keeps UndoEntry and still
              ' shows the no-entry icon.
              .Content = fContentEdit.EditScan.ContentSettingList(intEditIndex).Content

              .IsEntry = True
            End With
            DispListViewItem(lstTitle.SelectedItems(0))
        End Select
      End With

      '設定したボタン表示更新
      SetButtonsEnabled()
      ' The dialog is disposed on every dialog result, not only on OK.
      fContentEdit.Dispose()
      fContentEdit = Nothing

      Me.lstTitle.Focus()
      m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)

    End Sub

#End Region

#End Region

  End Class
End Namespace
