' Lists the device's scan subject (email title) settings in a list view, marks the default one,
' and lets the user edit, delete or choose the default subject. Load fills the list through
' DispListView, and each row's Tag holds a zero-based index into SubjectSettingList that GetObject
' and SelectedObject use to reach the backing object. Changes go to DeviceData, while
' DeviceDataB02 is read as a comparison copy when an edit decides the new edit flag. After each
' action the affected rows are redrawn, SetButtonsEnabled syncs the buttons, context menu and
' main-window menu, and UpdateTree is called. myDefaultSubjectNo is cached by DispListView and
' read by GetItemData and SetButtonsEnabled, so it must be set before either runs.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility

Namespace GUI.MdiChild.AddressSetting
Public Class MfpTitleSetting
    Inherits GUI.MdiChild.AbstractMfpView

    '定数定義
    '

    Private Const IMAGE_INDEX_REGISTED As Integer = 0
    Private Const IMAGE_INDEX_DELETE As Integer = 1
    Private Const IMAGE_INDEX_NO_ENTRY As Integer = 2

    '変数定義
    '

    Private myMessageBox As GsLpPh20Plugin.Library.CMessageBox

    ''' <summary>
    ''' Subject number of the default email subject, cached by DispListView; IsDefault compares
    ''' against it to put "*" on a row and to disable the default button for that row.
    ''' </summary>
    Private myDefaultSubjectNo As String


    'コンストラクタ
    '

    Public Sub New(ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, _
                         ByVal _DeviceInfo As DataObject.CDevice, _
                         ByVal _ParameterInfo As CParameterInfo)

        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        InitializeComponent()

        ' Runs after InitializeComponent because it works on the controls and context menu created
        ' there.
        myInit()

    End Sub

    '初期化処理
    '

    Private Sub myInit()

        Me.myMessageBox = New Library.CMessageBox(m_ParameterInfo.MessageBoxTitle)

        Library.CFormUtility.SetControlStyle(Me, Me.ToolTip1)
        Library.CFormUtility.SetResourceContext(Me, EditContextMenu)

        Me.InitListView()

        ' Selection can change by mouse or keyboard, so both events refresh the enabled state of
        ' the buttons; double click opens the edit dialog.
        AddHandler Me.lstTitle.MouseUp, AddressOf lstTitle_MouseUp
        AddHandler Me.lstTitle.KeyUp, AddressOf lstTitle_KeyUp
        AddHandler Me.lstTitle.DoubleClick, AddressOf lstTitle_DoubleClick

    End Sub
    Private Sub InitListView()
        Library.CFormUtility.SetListViewStyle(Me.lstTitle, Me.EditContextMenu, Me.imgState, True)
        ' Columns come from SubjectListColumn, the same list DispListView and DispListViewItem
        ' walk, so sub items line up with the visible headers.
        Utility.CSubjectContent.ResetListColumns(Me.m_ParameterInfo.SubjectListColumn, Me.lstTitle)

    End Sub

    '一覧格納処理
    '

    Private Function GetItemData(ByVal objSubjectSetting As DataObject.Device.AdminSetting.Permanent.Parameter.CSubjectSetting, ByVal intItemNo As Integer) As String

        ' intItemNo is a column's ItemNo: 0 is the status text, 1 the subject number, 2 the title;
        ' any other number gives an empty cell.
        Select Case intItemNo

            Case 0
                Return Me.m_ParameterInfo.GetStatusMessage(objSubjectSetting.EditFlag)

            Case 1

                ' Example: SubjectNo "3" becomes "03", then "*" is appended if it is the default
                ' subject or a space otherwise.
                Dim myCellStr As String = objSubjectSetting.SubjectNo.PadLeft(2, "0"c)

                If objSubjectSetting.IsDefault(myDefaultSubjectNo) Then
                    myCellStr += "*"
                Else
                    myCellStr += Space(1)
                End If

                Return myCellStr

            Case 2
                Return objSubjectSetting.SubjectTitle

            Case Else
                Return ""

        End Select

    End Function

    Private Function GetImageIndex(ByVal objSubjectSetting As DataObject.Device.AdminSetting.Permanent.Parameter.CSubjectSetting) As Integer
        ' R gives the no-entry image and D the delete image; any other flag shows registered only
        ' when IsEntry is set.
        Dim intIndex As Integer = IMAGE_INDEX_NO_ENTRY

        With objSubjectSetting

            Select Case .EditFlag
                Case DataObject.Device.Common.CEnumDefine.EEditFlag.R
                    intIndex = IMAGE_INDEX_NO_ENTRY

                Case DataObject.Device.Common.CEnumDefine.EEditFlag.D
                    intIndex = IMAGE_INDEX_DELETE

                Case Else
                    If .IsEntry Then
                        intIndex = IMAGE_INDEX_REGISTED
                    Else
                        intIndex = IMAGE_INDEX_NO_ENTRY
                    End If

            End Select

        End With

        Return intIndex
    End Function

    Private Sub DispListView()
        Me.Cursor = Cursors.WaitCursor
        ' Refreshed before rows are built because GetItemData marks the default row and
        ' SetButtonsEnabled reads it afterwards.
        Me.myDefaultSubjectNo = Me.m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.ScanDefault.SendDetailMode.Email.SubjectNo

        With lstTitle
            .BeginUpdate()
            .Items.Clear()
            ' Sorting is switched off so rows keep the order of SubjectSettingList while they are
            ' added.
            .ListViewItemSorter = Nothing
            Dim myListViewItem As ListViewItem

            For Each myCSubjectSetting As DataObject.Device.AdminSetting.Permanent.Parameter.CSubjectSetting In Me.m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.SubjectSettingList
                myListViewItem = .Items.Add(GetItemData(myCSubjectSetting, 0), GetImageIndex(myCSubjectSetting))

                With myListViewItem

                    Dim i As Integer
                    ' Column 0 was already filled by Items.Add; only visible columns get a sub
                    ' item, so sub item positions follow the visible column order.
                    For i = 1 To Me.m_ParameterInfo.SubjectListColumn.Count - 1
                        If Me.m_ParameterInfo.SubjectListColumn(i).ColumnVisible Then
                            .SubItems.Add(GetItemData(CType(myCSubjectSetting, DataObject.Device.AdminSetting.Permanent.Parameter.CSubjectSetting), Me.m_ParameterInfo.SubjectListColumn(i).ItemNo))
                        End If
                    Next

                    ' Subject number minus one, e.g. subject "5" gives Tag 4; GetObject uses this
                    ' Tag directly as the list index, so numbering must match list order.
                    .Tag = CInt(myCSubjectSetting.SubjectNo) - 1
                End With
            Next

            .EndUpdate()

            ' Clearing the items removes any selection, so the first row is selected to keep the
            ' buttons usable.
            If .Items.Count > 0 AndAlso .SelectedItems.Count = 0 Then
                .Items(0).Selected = True
            End If

        End With
        SetButtonsEnabled()
        Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Redraws one existing row in place; intColumnIndex counts only visible columns, matching the
    ''' sub items DispListView created.
    ''' </summary>
    Private Sub DispListViewItem(ByVal objListViewItem As ListViewItem)
        Dim objSubjectSetting As DataObject.Device.AdminSetting.Permanent.Parameter.CSubjectSetting = Me.GetObject(Me.GetObjectIndex(objListViewItem))

        With objListViewItem

            .ImageIndex = Me.GetImageIndex(objSubjectSetting)

            With .SubItems
                Dim intColumnIndex As Integer = 0
                Dim i As Integer

                .Item(intColumnIndex).Text = Me.GetItemData(objSubjectSetting, 0)

                For i = 1 To Me.m_ParameterInfo.SubjectListColumn.Count - 1
                    If Me.m_ParameterInfo.SubjectListColumn(i).ColumnVisible Then
                        intColumnIndex += 1
                        .Item(intColumnIndex).Text = Me.GetItemData(objSubjectSetting, Me.m_ParameterInfo.SubjectListColumn(i).ItemNo)
                    End If
                Next

            End With

        End With
    End Sub

    '一覧制御
    '

    Private Property GetObject(ByVal intObjectIndex As Integer) As DataObject.Device.AdminSetting.Permanent.Parameter.CSubjectSetting
        Get
            Return Me.m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.SubjectSettingList(intObjectIndex)
        End Get
        Set(ByVal Value As DataObject.Device.AdminSetting.Permanent.Parameter.CSubjectSetting)
            Me.m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.SubjectSettingList(intObjectIndex) = Value
        End Set
    End Property

    Private Function GetObjectIndex(ByVal intListViewItem As ListViewItem) As Integer
        Return CInt(intListViewItem.Tag)
    End Function

    ''' <summary>
    ''' Returns Nothing when no row is selected, otherwise the object behind the given selected row.
    ''' </summary>
    Private Function SelectedObject(ByVal intSelectedIndex As Integer) As DataObject.Device.AdminSetting.Permanent.Parameter.CSubjectSetting
        Dim intObjectIndex As Integer = SelectedObjectIndex(intSelectedIndex)
        If intObjectIndex < 0 Then
            Return Nothing
        Else
            Return Me.GetObject(intObjectIndex)
        End If
    End Function

    Private Function SelectedObjectIndex(ByVal intSelectedIndex As Integer) As Integer
        If lstTitle.SelectedItems.Count = 0 Then
            Return -1
        Else
            ' intSelectedIndex is a position within SelectedItems, not within the whole list.
            Return Me.GetObjectIndex(lstTitle.SelectedItems(intSelectedIndex))
        End If
    End Function

    Private Sub MfpTitleSetting_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
    End Sub

    Private Sub MfpTitleSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DispListView()
    End Sub

    Public Sub SetButtonsEnabled()
        With lstTitle
            ' Edit and default setting need exactly one selected row; delete is allowed whenever a
            ' selected entry exists on the device.
            Select Case .SelectedItems.Count
                Case 0
                    SetEnabledEditButton(False)
                    SetEnabledDeleteButton(False)
                    SetEnabledDefaultSettingButton(False)

                Case 1

                    Dim objSubjectSetting As DataObject.Device.AdminSetting.Permanent.Parameter.CSubjectSetting = SelectedObject(0)
                    SetEnabledEditButton(True)
                    ' The default button is disabled when the selected subject is already the
                    ' default.
                    SetEnabledDefaultSettingButton(Not objSubjectSetting.IsDefault(Me.myDefaultSubjectNo))

                    If objSubjectSetting.IsExist Then
                        SetEnabledDeleteButton(True)
                    Else
                        SetEnabledDeleteButton(False)
                    End If

                Case Else
                    SetEnabledEditButton(False)
                    SetEnabledDefaultSettingButton(False)

                    ' Deletion is offered when at least one selected entry has IsExist set to true.
                    Dim blnDeletable As Boolean = False
                    For i As Integer = 0 To .SelectedItems.Count - 1
                        If SelectedObject(i).IsExist Then
                            blnDeletable = True
                        End If
                    Next
                    SetEnabledDeleteButton(blnDeletable)

            End Select
        End With
    End Sub

    Private Sub SetEnabledEditButton(ByVal blnEnabled As Boolean)
        btnEdit_AcsD.Enabled = blnEnabled
        ctmEdit.Enabled = blnEnabled
        Me.m_ParameterInfo.FDeviceView.mnuEditModify.Enabled = blnEnabled

    End Sub

    Private Sub SetEnabledDeleteButton(ByVal bEnabled As Boolean)
        btnDelete_Acs.Enabled = bEnabled
        ctmDelete.Enabled = bEnabled
        Me.m_ParameterInfo.FDeviceView.mnuEditRemove.Enabled = bEnabled
    End Sub

    Private Sub SetEnabledDefaultSettingButton(ByVal bEnabled As Boolean)
        btnDefaultSetting_Acs.Enabled = bEnabled
        ctmDefaultSetting.Enabled = bEnabled
        Me.m_ParameterInfo.FDeviceView.mnuEditSetDefault.Enabled = bEnabled
    End Sub

    Private Sub lstTitle_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        btnEdit_AcsD.PerformClick()
        SetButtonsEnabled()
    End Sub

    Private Sub lstTitle_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        SetButtonsEnabled()
    End Sub

    Private Sub lstTitle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        SetButtonsEnabled()
    End Sub

    '各種処理（コンテキストメニュー）
    '

    'Public Event Click As EventHandlerの対象となるイベント
    Private Sub ctmEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmEdit.Click
        btnEdit_AcsD.PerformClick()
    End Sub

    Private Sub ctmDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmDelete.Click
        btnDelete_Acs.PerformClick()
    End Sub

    Private Sub ctmDefaultSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmDefaultSetting.Click
        btnDefaultSetting_Acs.PerformClick()
    End Sub

    '各種処理（右Pボタン押下）
    '

    Private Sub btnDelete_Acs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete_Acs.Click

        ' Nothing changes unless the user answers Yes.
        If Not (myMessageBox.ShowYesNoMsg("Message_DeleteAddressItem") = Windows.Forms.DialogResult.Yes) Then
            Return
        End If

        Dim i As Integer
        For i = 0 To Me.lstTitle.SelectedItems.Count - 1
            With Me.SelectedObject(i)
                ' Existing entries (E, M) are marked for deletion; added ones (A, AM, AD) go back
                ' to R, the unregistered state; any other flag is left as it is.
                Select Case .EditFlag
                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.E, DataObject.Device.Common.CEnumDefine.EEditFlag.M
                        .EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.D

                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.A
                        .EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.R

                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.AM, DataObject.Device.Common.CEnumDefine.EEditFlag.AD
                        .EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.R
                End Select

                ' A deleted subject loses its default mark before the row is redrawn.
                .SetDefault(False)
                DispListViewItem(lstTitle.SelectedItems(i))

            End With
        Next

        Me.SetButtonsEnabled()
        Me.lstTitle.Focus()

        ' Lets the tree in the main view reflect the changed settings.
        Me.m_ParameterInfo.UpdateTree(Me.m_DeviceInfo, False, False)
    End Sub

    Private Sub btnDefaultSetting_Acs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDefaultSetting_Acs.Click
        ' DispListView rebuilds the list and selects the first row, so the current position is
        ' saved to restore the selection afterwards.
        Dim selectedIndex As Integer = Me.lstTitle.SelectedIndices(0)
        With Me.m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.ScanDefault.SendDetailMode.Email
            ' The number is read back from the subject number column and stored without zero
            ' padding, e.g. cell "03" stores "3".
            .SubjectNo = CInt(Me.lstTitle.SelectedItems(0).SubItems(1).Text).ToString()
        End With
        Me.DispListView()

        Me.lstTitle.SelectedItems.Clear()
        ' The rebuild keeps list order, so the saved position points at the same subject again.
        Me.lstTitle.Items(selectedIndex).Selected = True

        Me.SetButtonsEnabled()
        Me.lstTitle.Focus()

        Me.m_ParameterInfo.UpdateTree(Me.m_DeviceInfo, False, False)
    End Sub

    Private Function GetOriginalInfo(ByVal intIndex As Integer) As DataObject.Device.AdminSetting.Permanent.Parameter.CSubjectSetting
        Return Me.m_DeviceInfo.DeviceDataB02.DeviceAdminSetting.PermanentSetting.Scan.SubjectSettingList(intIndex)
    End Function

    Private Sub btnEdit_AcsD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit_AcsD.Click
        Dim objEdit As GUI.Setting.Address.SubjectContext.FSubjectEdit
        Dim intIndex As Integer
        Dim objNowEditFlag As DataObject.Device.Common.CEnumDefine.EEditFlag

        ' The dialog gets copies of the working and comparison Scan settings, so a cancelled
        ' dialog leaves DeviceData unchanged.
        objEdit = New GUI.Setting.Address.SubjectContext.FSubjectEdit(Me.m_ParameterInfo, Me.m_DeviceInfo, Define.Validater.DefDevicePermanentSetting_Scan.SubjectInfoList.SubjectInfo.SubjectTitle)
        ' Index of the single selected row; edit is enabled only when exactly one row is selected.
        intIndex = Me.SelectedObjectIndex(0)

        With objEdit
            .EditIndex = intIndex
            .EditScan = Me.m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.Copy
            .OriginalScan = Me.m_DeviceInfo.DeviceDataB02.DeviceAdminSetting.PermanentSetting.Scan.Copy

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                With Me.GetObject(intIndex)
                    ' The flag is decided against the comparison data: if the title equals the
                    ' comparison title, its flag is restored; if it differs and that flag was E or
                    ' R, the entry becomes A; otherwise the current flag is kept.
                    objNowEditFlag = Me.GetOriginalInfo(intIndex).EditFlag
                    If objEdit.EditScan.SubjectSettingList(intIndex).SubjectTitle.Equals(Me.GetOriginalInfo(intIndex).SubjectTitle) Then
                        .EditFlag = objNowEditFlag
                    Else
                        Select Case objNowEditFlag
                            Case DataObject.Device.Common.CEnumDefine.EEditFlag.E
                                .EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.A
                            Case DataObject.Device.Common.CEnumDefine.EEditFlag.R
                                .EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.A
                        End Select
                    End If

                    ' The edited title is copied from the dialog's copy into the working data, and
                    ' IsEntry makes the row show the registered image.
                    .SubjectTitle = objEdit.EditScan.SubjectSettingList(intIndex).SubjectTitle
                    .IsEntry = True
                End With
                Me.DispListViewItem(Me.lstTitle.SelectedItems(0))
            End If
        End With

        Me.SetButtonsEnabled()
        ' Disposed in both outcomes because ShowDialog does not dispose the form.
        objEdit.Dispose()
        Me.lstTitle.Focus()
        Me.m_ParameterInfo.UpdateTree(Me.m_DeviceInfo, False, False)
    End Sub

End Class
End Namespace
