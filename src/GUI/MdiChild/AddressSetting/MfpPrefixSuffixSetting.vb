' Shows a device's scan prefix and suffix pairs in a ListView, one row per list index, and lets
' the user edit or clear them. Each row joins the prefix and suffix entries at the same index in
' the working data (DeviceData) and compares them with the baseline copy (DeviceDataB02) to choose
' an edit flag. Load fills the whole list. The edit and delete handlers change the working data,
' redraw only the affected row, recompute button state and refresh the device tree. Row flags are
' read and written only through the default indexer Me(i), which keeps the prefix and suffix flags
' in step.
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.PrefixSuffix
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility

Namespace GUI.MdiChild.AddressSetting
	Public Class MfpPrefixSuffixSetting
		Inherits AbstractMfpView
#Region " Windows フォーム デザイナで生成されたコード "

		''' <summary>
		''' The base constructor stores the device and parameter objects before InitializeComponent.
		''' myInit must run after InitializeComponent because it uses the controls that call
		''' creates.
		''' </summary>
		Public Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, ByVal _DeviceInfo As CDevice, ByVal _ParameterInfo As CParameterInfo)
			MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

			' この呼び出しは、Windows フォーム デザイナで必要です。
			InitializeComponent()

			' InitializeComponent() 呼び出しの後で初期化を追加します。
			myInit()

		End Sub

#End Region

#Region "デバイス状態アイコンイメージリストのインデックス定数"

		''' <summary>
		''' デバイス状態アイコンイメージリストのインデックス：登録済み
		''' </summary>
		''' <remarks></remarks>
		Private Const IMAGE_INDEX_REGISTED As Integer = 0

		''' <summary>
		''' デバイス状態アイコンイメージリストのインデックス：削除
		''' </summary>
		''' <remarks></remarks>
		Private Const IMAGE_INDEX_DELETE As Integer = 1

		''' <summary>
		''' デバイス状態アイコンイメージリストのインデックス：登録なし
		''' </summary>
		''' <remarks></remarks>
		Private Const IMAGE_INDEX_NO_ENTRY As Integer = 2

#End Region

		''' <summary>
		''' Created in myInit with the parameter object's title; used only to confirm deletion.
		''' </summary>
		Private myMessageBox As CMessageBox

		''' <summary>
		''' Styles and list columns are set up before the mouse, key and double-click handlers are
		''' attached with AddHandler, so no handler runs against an unprepared list.
		''' </summary>
		Private Sub myInit()
			myMessageBox = New CMessageBox(m_ParameterInfo.MessageBoxTitle)
			CFormUtility.SetControlStyle(Me, ToolTip1)
			CFormUtility.SetResourceContext(Me, EditContextMenu)
			InitListView()
			AddHandler lstData.MouseUp, AddressOf lstData_MouseUp
			AddHandler lstData.KeyUp, AddressOf lstData_KeyUp
			AddHandler lstData.DoubleClick, AddressOf lstData_DoubleClick
		End Sub

		Private Sub InitListView()
			CFormUtility.SetListViewStyle(lstData, EditContextMenu, imgState, True)
			CPrefixSuffix.ResetListColumns(m_ParameterInfo.PrefixSuffixListColumn, lstData)
		End Sub

		Public ReadOnly Property DataCount() As Integer
			Get
				' Returns the last valid index, not the count: 10 prefix entries give 9, the upper
				' bound of the For loop in DispListView. An empty list gives -1, so no rows are
				' built. The suffix list is indexed with the same range.
				Return m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.PrefixSettingList.Count - 1
			End Get
		End Property

		''' <summary>
		''' Merges the two flags of one row. If both are NoEntry the result is NoEntry; a NoChange
		''' paired with a NoEntry gives NoChange; in every other case the prefix flag wins, so
		''' prefix NoEntry with suffix Modify gives NoEntry. The setter writes the same value to
		''' both entries, so any flag set here makes them agree.
		''' </summary>
		Default Friend Property EditFlagData(ByVal intIndex As Integer) As CEnumDefine.EEditFlag
			Get
				Dim ePrefixFlag As CEnumDefine.EEditFlag = m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.PrefixSettingList(intIndex).EditFlag
				Dim eSuffixFlag As CEnumDefine.EEditFlag = m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.SuffixSettingList(intIndex).EditFlag
				If ePrefixFlag = CEnumDefine.EEditFlag.NoEntry And eSuffixFlag = CEnumDefine.EEditFlag.NoEntry Then
					Return CEnumDefine.EEditFlag.NoEntry
				End If
				If ePrefixFlag = CEnumDefine.EEditFlag.NoChange And eSuffixFlag = CEnumDefine.EEditFlag.NoEntry Then
					Return CEnumDefine.EEditFlag.NoChange
				End If
				If ePrefixFlag = CEnumDefine.EEditFlag.NoEntry And eSuffixFlag = CEnumDefine.EEditFlag.NoChange Then
					Return CEnumDefine.EEditFlag.NoChange
				End If
				Return ePrefixFlag
			End Get
			Set(ByVal Value As CEnumDefine.EEditFlag)
				m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.PrefixSettingList(intIndex).EditFlag = Value
				m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.SuffixSettingList(intIndex).EditFlag = Value
			End Set
		End Property

		''' <summary>
		''' The baseline flag is used to decide how an edit changes a row's state. Only prefix
		''' NoEntry with suffix NoChange is collapsed to NoChange; every other pair returns the
		''' prefix flag.
		''' </summary>
		Private ReadOnly Property OriginalEditFlagData(ByVal intIndex As Integer) As CEnumDefine.EEditFlag
			Get
				Dim ePrefixFlag As CEnumDefine.EEditFlag = m_DeviceInfo.DeviceDataB02.DeviceAdminSetting.PermanentSetting.Scan.PrefixSettingList(intIndex).EditFlag
				Dim eSuffixFlag As CEnumDefine.EEditFlag = m_DeviceInfo.DeviceDataB02.DeviceAdminSetting.PermanentSetting.Scan.SuffixSettingList(intIndex).EditFlag
				If ePrefixFlag = CEnumDefine.EEditFlag.NoEntry And eSuffixFlag = CEnumDefine.EEditFlag.NoChange Then
					Return CEnumDefine.EEditFlag.NoChange
				End If
				Return ePrefixFlag
			End Get
		End Property

		Private Property PrefixData(ByVal intIndex As Integer) As String
			Get
				Return m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.PrefixSettingList(intIndex).Prefix
			End Get
			Set(ByVal Value As String)
				m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.PrefixSettingList(intIndex).Prefix = Value
			End Set
		End Property

		Private Property SuffixData(ByVal intIndex As Integer) As String
			Get
				Return m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.SuffixSettingList(intIndex).Suffix
			End Get
			Set(ByVal Value As String)
				m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.SuffixSettingList(intIndex).Suffix = Value
			End Set
		End Property

		Private ReadOnly Property OriginalPrefixData(ByVal intIndex As Integer) As String
			Get
				Return m_DeviceInfo.DeviceDataB02.DeviceAdminSetting.PermanentSetting.Scan.PrefixSettingList(intIndex).Prefix
			End Get
		End Property

		Private ReadOnly Property OriginalSuffixData(ByVal intIndex As Integer) As String
			Get
				Return m_DeviceInfo.DeviceDataB02.DeviceAdminSetting.PermanentSetting.Scan.SuffixSettingList(intIndex).Suffix
			End Get
		End Property

		''' <summary>
		''' Item 0 is the status text for the merged flag. Item 1 is the one-based row number padded
		''' to two digits: index 4 gives "05", while index 99 gives "100" because PadLeft never
		''' truncates. Items 2 and 3 are the prefix and suffix; any other number gives an empty
		''' string.
		''' </summary>
		Private Function GetItemData(ByVal intIndex As Integer, ByVal intItemNo As Integer) As String
			Select Case intItemNo
				Case 0
					Return m_ParameterInfo.GetStatusMessage(Me(intIndex))
				Case 1
					Return (intIndex + 1).ToString().PadLeft(2, "0"c)
				Case 2
					Return PrefixData(intIndex)
				Case 3
					Return SuffixData(intIndex)
				Case Else
					Return ""
			End Select
		End Function

		''' <summary>
		''' NoEntry and NotSupport use the no-entry icon and Delete uses the delete icon. Any other
		''' flag, including Add, Modify, NoChange and Failure, uses the registered icon.
		''' </summary>
		Private Function GetImageIndex(ByVal intIndex As Integer) As Integer
			Dim intImageIndex As Integer = IMAGE_INDEX_NO_ENTRY
			Select Case Me(intIndex)
				Case CEnumDefine.EEditFlag.NoEntry
					intImageIndex = IMAGE_INDEX_NO_ENTRY
				Case CEnumDefine.EEditFlag.Delete
					intImageIndex = IMAGE_INDEX_DELETE
				Case CEnumDefine.EEditFlag.NotSupport
					intImageIndex = IMAGE_INDEX_NO_ENTRY
				Case Else
					intImageIndex = IMAGE_INDEX_REGISTED
			End Select
			Return intImageIndex
		End Function

		''' <summary>
		''' Rebuilds every row. The first column is always filled through Items.Add; later columns
		''' are added only when visible, and their ItemNo selects the data. Clearing the sorter
		''' keeps rows in index order, and Tag stores the data index that the other handlers read
		''' back.
		''' </summary>
		Private Sub DispListView()
			Me.Cursor = Cursors.WaitCursor
			Dim intCol As Integer
			Dim intRow As Integer
			Dim objItem As ListViewItem
			With lstData
				.BeginUpdate()
				.Items.Clear()
				.ListViewItemSorter = Nothing
				For intRow = 0 To DataCount
					objItem = .Items.Add(GetItemData(intRow, 0), GetImageIndex(intRow))
					With objItem
						For intCol = 1 To m_ParameterInfo.PrefixSuffixListColumn.Count - 1
							If m_ParameterInfo.PrefixSuffixListColumn(intCol).ColumnVisible Then
								.SubItems.Add(GetItemData(intRow, m_ParameterInfo.PrefixSuffixListColumn(intCol).ItemNo))
							End If
						Next
						.Tag = intRow
					End With
				Next
				.EndUpdate()
				' Selecting the first row when nothing is selected gives the buttons a target
				' right after loading.
				If .Items.Count > 0 AndAlso .SelectedItems.Count = 0 Then
					.Items(0).Selected = True
				End If
			End With
			SetButtonsEnabled()
			Me.Cursor = Cursors.Default
		End Sub

		''' <summary>
		''' Updates one existing row in place. Sub-item positions are counted over visible columns
		''' only, so they match the layout that DispListView built as long as column visibility is
		''' the same.
		''' </summary>
		Private Sub DispListViewItem(ByVal objListViewItem As ListViewItem)
			Dim intCol As Integer
			Dim intIndex As Integer = CInt(objListViewItem.Tag)
			Dim intSubIndex As Integer
			With objListViewItem
				.ImageIndex = GetImageIndex(intIndex)
				With .SubItems
					intSubIndex = 0
					.Item(intSubIndex).Text = GetItemData(intIndex, 0)
					For intCol = 1 To m_ParameterInfo.PrefixSuffixListColumn.Count - 1
						If m_ParameterInfo.PrefixSuffixListColumn(intCol).ColumnVisible Then
							intSubIndex += 1
							.Item(intSubIndex).Text = GetItemData(intIndex, m_ParameterInfo.PrefixSuffixListColumn(intCol).ItemNo)
						End If
					Next
				End With
			End With
		End Sub

		Private Sub MfpTitleSetting_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
		End Sub

		''' <summary>
		''' The list is filled only when the form loads; later changes update single rows.
		''' </summary>
		Private Sub MfpTitleSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
			DispListView()
		End Sub

		''' <summary>
		''' Edit needs exactly one selected row. With several rows selected, Delete needs at least one
		''' row that can be cleared.
		''' </summary>
		Public Sub SetButtonsEnabled()
			' NoChange and the other editable flags enable Delete for a single row. In a multi-row
			' selection, one row that is not already Delete or NoEntry is enough to enable Delete.
			Select Case lstData.SelectedItems.Count
				Case 0
					SetEnabledEditButton(False)
					SetEnabledDeleteButton(False)
				Case 1
					SetEnabledEditButton(True)
					Dim intIndex As Integer = CInt(lstData.SelectedItems(0).Tag)
					Select Case Me(intIndex)
						Case CEnumDefine.EEditFlag.Delete, CEnumDefine.EEditFlag.NoEntry
							SetEnabledDeleteButton(False)
						Case CEnumDefine.EEditFlag.NoChange
							SetEnabledDeleteButton(True)
						Case Else
							SetEnabledDeleteButton(True)
					End Select
				Case Else
					SetEnabledEditButton(False)
					Dim blnDeletable As Boolean = False
					For i As Integer = 0 To lstData.SelectedItems.Count - 1
						Select Case Me(CInt(lstData.SelectedItems(i).Tag))
							Case CEnumDefine.EEditFlag.Delete, CEnumDefine.EEditFlag.NoEntry
							Case Else
								blnDeletable = True
						End Select
					Next
					SetEnabledDeleteButton(blnDeletable)
			End Select
		End Sub

		''' <summary>
		''' Keeps the button, the context menu item and the device view's menu item in step.
		''' </summary>
		Private Sub SetEnabledEditButton(ByVal blnEnabled As Boolean)
			btnEdit_AcsD.Enabled = blnEnabled
			ctmEdit.Enabled = blnEnabled
			m_ParameterInfo.FDeviceView.mnuEditModify.Enabled = blnEnabled
		End Sub

		Private Sub SetEnabledDeleteButton(ByVal bEnabled As Boolean)
			btnDelete_Acs.Enabled = bEnabled
			ctmDelete.Enabled = bEnabled
			m_ParameterInfo.FDeviceView.mnuEditRemove.Enabled = bEnabled
		End Sub

		''' <summary>
		''' Edit works on SelectedItems(0), so this relies on the Edit button being enabled only
		''' when exactly one row is selected.
		''' </summary>
		Private Sub lstData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
			btnEdit_AcsD.PerformClick()
			SetButtonsEnabled()
		End Sub

		Private Sub lstData_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
			SetButtonsEnabled()
		End Sub

		Private Sub lstData_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
			SetButtonsEnabled()
		End Sub

		''' <summary>
		''' The context menu items go through the buttons' Click handlers, so the edit and delete
		''' logic lives in one place.
		''' </summary>
		Private Sub ctmEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmEdit.Click
			btnEdit_AcsD.PerformClick()
		End Sub

		Private Sub ctmDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmDelete.Click
			btnDelete_Acs.PerformClick()
		End Sub

		''' <summary>
		''' Rows that exist in the baseline (Modify or NoChange) become Delete. Rows that were only
		''' added, or that are NotSupport or Failure, drop to NoEntry. Rows already Delete or
		''' NoEntry keep their flag. The text is cleared in every case before the row is redrawn.
		''' </summary>
		Private Sub btnDelete_Acs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete_Acs.Click
			If myMessageBox.ShowYesNoMsg("Message_DeleteAddressItem") = DialogResult.Yes Then
				Dim intIndex As Integer
				Dim i As Integer
				For i = 0 To lstData.SelectedItems.Count - 1
					intIndex = CInt(lstData.SelectedItems(i).Tag)
					Select Case Me(intIndex)
						Case CEnumDefine.EEditFlag.Modify, CEnumDefine.EEditFlag.NoChange
							Me(intIndex) = CEnumDefine.EEditFlag.Delete
						Case CEnumDefine.EEditFlag.Add
							Me(intIndex) = CEnumDefine.EEditFlag.NoEntry
						Case CEnumDefine.EEditFlag.NotSupport, CEnumDefine.EEditFlag.Failure
							Me(intIndex) = CEnumDefine.EEditFlag.NoEntry
					End Select
					PrefixData(intIndex) = ""
					SuffixData(intIndex) = ""
					DispListViewItem(lstData.SelectedItems(i))
				Next
				SetButtonsEnabled()
				lstData.Focus()
				' The tree is refreshed once after all selected rows are processed.
				m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
			End If
		End Sub

		''' <summary>
		''' The dialog works on copies of the working and baseline scan settings, so pressing Cancel
		''' leaves the working data untouched.
		''' </summary>
		Private Sub btnEdit_AcsD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit_AcsD.Click
			Dim frmEdit As New FSingleEdit(m_ParameterInfo, m_DeviceInfo)
			' Assumes exactly one selected row, which SetButtonsEnabled ensures by enabling Edit
			' only in that case.
			Dim intIndex As Integer = CInt(lstData.SelectedItems(0).Tag)
			Dim eOriginalFlag As CEnumDefine.EEditFlag
			With frmEdit
				.EditIndex = intIndex
				.EditScan = m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.Copy()
				.OriginalScan = m_DeviceInfo.DeviceDataB02.DeviceAdminSetting.PermanentSetting.Scan.Copy()
				If .ShowDialog() = DialogResult.OK Then
					eOriginalFlag = OriginalEditFlagData(intIndex)
					' If the edited pair equals the baseline pair under Equals, the baseline flag
					' is restored, so a change that is undone does not stay marked. Otherwise
					' NoChange becomes Modify and NoEntry becomes Add; for other baseline flags
					' the current flag is left unchanged. For example, if the baseline is NoEntry
					' and the user types a prefix, the row becomes Add; clearing it again back to
					' the baseline returns it to NoEntry.
					If .EditScan.PrefixSettingList(intIndex).Equals(m_DeviceInfo.DeviceDataB02.DeviceAdminSetting.PermanentSetting.Scan.PrefixSettingList(intIndex)) And .EditScan.SuffixSettingList(intIndex).Equals(m_DeviceInfo.DeviceDataB02.DeviceAdminSetting.PermanentSetting.Scan.SuffixSettingList(intIndex)) Then
						Me(intIndex) = eOriginalFlag
					Else
						Select Case eOriginalFlag
							Case CEnumDefine.EEditFlag.NoChange
								Me(intIndex) = CEnumDefine.EEditFlag.Modify
							Case CEnumDefine.EEditFlag.NoEntry
								Me(intIndex) = CEnumDefine.EEditFlag.Add
						End Select
					End If
					' Only the prefix and suffix text are copied back from the edited copy; the
					' flag has already been set through the indexer.
					PrefixData(intIndex) = .EditScan.PrefixSettingList(intIndex).Prefix
					SuffixData(intIndex) = .EditScan.SuffixSettingList(intIndex).Suffix
					DispListViewItem(lstData.SelectedItems(0))
				End If
			End With
			SetButtonsEnabled()
			' A form shown with ShowDialog is not disposed when it closes, so it is released here
			' explicitly.
			frmEdit.Dispose()
			frmEdit = Nothing
			lstData.Focus()
			m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
		End Sub
	End Class

End Namespace
