' Edits a device's working-day calendar. For each day of a chosen month, the user marks whether
' the device runs, and the choices are held in a date-keyed table. On load, ObjectToGUI fills
' mySettingInfo from the device's working-day list and DispListView draws one row for each day
' that passes the weekday filter. Selection changes recompute the on/off buttons, and StatusChange
' writes the table, redraws the touched rows and notifies the control helper. GUIToObject copies
' the table back onto a given admin-setting list, and ReviewSubItem compares two stored lists to
' report whether anything changed.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Library.Combo
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent

Namespace GUI.MdiChild.AdminSetting.PowerManage
Partial Public Class MfpRunSetting
    Inherits AbstractMfpView

    Private myMessageBox As CMessageBox
    Private myWeekDayFilter As CWeekDayFilter
    ''' <summary>
    ''' Keys are "yyyy/MM/dd" strings from GetDateString and values are Boolean running flags; a
    ''' date with no key counts as off. The table is only created in ObjectToGUI, so every reader
    ''' relies on the Load handler having run first.
    ''' </summary>
    Private mySettingInfo As Hashtable
    Private myControl As CControl

    ''' <summary>
    ''' These are indexes into the row image list. GetSelectedRowStatus compares against the
    ''' literals 0 and 1, so these values must stay in step with it.
    ''' </summary>
    Const IMAGE_INDEX_ON As Integer = 0
    Const IMAGE_INDEX_OFF As Integer = 1

#Region " コンストラクタ"

    Sub New(ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, _
            ByVal _DeviceInfo As DRADEVIO.bt.psa.v2.DataObject.CDevice, _
            ByVal _ParameterInfo As CParameterInfo)
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        myInit()
        AddHandler lstDay.DoubleClick, AddressOf lstDay_DoubleClick
    End Sub

#End Region

    Private Sub myInit()
        myMessageBox = New CMessageBox(m_ParameterInfo.MessageBoxTitle)
        ' This helper is told of every edit through DataChengedProcess at the end of StatusChange.
        myControl = New CControl(Me, m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, lstDay, m_ParameterInfo, -1)
        myWeekDayFilter = New CWeekDayFilter(clbWeekDayFilter, m_ParameterInfo)

        'コントロールの外観を設定
        CFormUtility.SetControlStyle(Me, ToolTip1)
        'ローカライズ
        CFormUtility.SetResourceContext(Me, EditContextMenu)
        CTitle.InitPanel(lblTitle_Acs, Nothing, Nothing)

        '一覧初期設定
        InitListView()
        'フィルタリングの初期設定
        myWeekDayFilter.Initialize()
        ' The handler is attached only after Initialize, so any check changes Initialize makes
        ' never reach DispListView, which needs mySettingInfo to exist.
        AddHandler clbWeekDayFilter.ItemCheck, AddressOf clbWeekDayFilter_ItemCheck

    End Sub

    ''' <summary>
    ''' The year combo must be filled before the month combo, because CreateMonthCombo reads
    ''' cmbYear.SelectedValue to decide which months to offer.
    ''' </summary>
    Private Sub InitListView()

        '動作日一覧
        CFormUtility.SetListViewStyle(lstDay, EditContextMenu, imgSetting, True)

        'リストビューの項目を設定
        CRunSetting.ResetListColumns(m_ParameterInfo.RunSettingColumn, lstDay)

        '年コンボボックスの設定
        CreateYearCombo()

        '月コンボボックスの設定
        CreateMonthCombo()

    End Sub

    Private Sub CreateYearCombo()

        '設定する年のリストを作成
        Dim objYearList As New ArrayList()
        Dim intYear As Integer = Date.Today.Year

        ' The list holds the current year and the two after it; if today's year is Y, the items
        ' are Y, Y+1 and Y+2.
        For i As Integer = intYear To intYear + 2
            objYearList.Add(New CComboBoxListItem(i.ToString(), i.ToString()))
        Next

        'コンボボックスに項目を設定する
        CFormUtility.SetComboBoxItem(cmbYear, objYearList)

        '選択値を設定
        cmbYear.SelectedValue = m_ParameterInfo.RunSettingDispYear.ToString()

    End Sub

    Private Sub CreateMonthCombo()

        Dim intStartMonth As Integer
        Dim intYear As Integer = CInt(cmbYear.SelectedValue)
        ' For the current year, months already past are left out; any other year offers all
        ' twelve. If today is in month 9, the items are 9 to 12.
        If intYear = Date.Today.Year Then
            intStartMonth = Date.Today.Month
        Else
            intStartMonth = 1
        End If

        '設定する月のリストを作成
        Dim objMonthList As New ArrayList()
        For i As Integer = intStartMonth To 12
            objMonthList.Add(New CComboBoxListItem(i.ToString(), i.ToString()))
        Next

        'コンボボックスに項目を設定する
        CFormUtility.SetComboBoxItem(cmbMonth, objMonthList)

        ' A remembered month earlier than the first offered one would match no item, so it is
        ' raised. For example, remembered 3 with start 9 becomes 9.
        If intStartMonth > m_ParameterInfo.RunSettingDispMonth Then
            m_ParameterInfo.RunSettingDispMonth = intStartMonth
        End If

        '初期選択値を設定
        cmbMonth.SelectedValue = m_ParameterInfo.RunSettingDispMonth.ToString()

    End Sub

    ''' <summary>
    ''' Each part is zero-padded, so 5, 3, 7 gives "0005/03/07". Loading, saving, row tags and CDate
    ''' parsing all use this format, so table keys only match while it stays the same.
    ''' </summary>
    Private Function GetDateString(ByVal intYear As Integer, ByVal intMonth As Integer, ByVal intDay As Integer) As String
        Return intYear.ToString().PadLeft(4, "0"c) & "/" & intMonth.ToString().PadLeft(2, "0"c) & "/" & intDay.ToString().PadLeft(2, "0"c)
    End Function

    ''' <summary>
    ''' Rebuilds every row for the selected year and month. Each row's Tag holds its date key, and
    ''' all later lookups and edits go through that key rather than through the visible text.
    ''' </summary>
    Public Sub DispListView()
        Dim intYear As Integer = CInt(cmbYear.SelectedValue)
        Dim intMonth As Integer = CInt(cmbMonth.SelectedValue)

        '月の日数を取得
        Dim intDayCount As Integer = DateTime.DaysInMonth(intYear, intMonth)

        Me.Cursor = Cursors.WaitCursor

        With lstDay
            Dim strDate As String
            Dim objViewItem As ListViewItem
            .BeginUpdate()
            .Items.Clear()
            ' With the sorter removed, rows stay in the order they are added, which is ascending
            ' day.
            .ListViewItemSorter = Nothing

            '一覧表示
            For i As Integer = 1 To intDayCount
                strDate = GetDateString(intYear, intMonth, i)
                'フィルタリング
                If IsView(strDate) = True Then
                    ' The first column shows the status message and the image shows the on/off
                    ' icon, both read from mySettingInfo. The subitems add the day number and the
                    ' weekday name.
                    objViewItem = .Items.Add(GetItemData(strDate), GetImageIndex(strDate))
                    With objViewItem
                        .SubItems.Add(i.ToString())
                        .SubItems.Add(m_ParameterInfo.GetWeekDayNameByDate(strDate))
                        .Tag = strDate
                        ' Past days are greyed even when they fall on a weekend. Weekend colouring
                        ' only applies from today onward.
                        If CDate(strDate) < Date.Today Then
                            .ForeColor = SystemColors.ControlDark
                        Else
                            Select Case CDate(strDate).DayOfWeek
                                Case DayOfWeek.Saturday, DayOfWeek.Sunday
                                    .ForeColor = Color.Red
                                Case Else
                                    .ForeColor = SystemColors.WindowText
                            End Select
                        End If
                    End With
                End If
            Next
            .EndUpdate()

            ' The shown month is remembered so that ObjectToGUI and the combo builders reopen on
            ' it.
            m_ParameterInfo.RunSettingDispYear = intYear
            m_ParameterInfo.RunSettingDispMonth = intMonth

            'ボタン制御
            SetButtonsEnabled()

            Me.Cursor = Cursors.Default
        End With
    End Sub

    ''' <summary>
    ''' After DispListView clears the list nothing is selected, so this path disables both buttons
    ''' and both menu items.
    ''' </summary>
    Private Sub SetButtonsEnabled()

        With lstDay
            '選択行数をチェック
            Select Case .SelectedItems.Count
                Case 0
                    'ボタンすべて無効
                    SetEnableOnButton(False)
                    SetEnableOffButton(False)
                Case Else
                    '選択行の状態から有効を設定
                    Dim blnOnEnable As Boolean
                    Dim blnOffEnable As Boolean
                    GetSelectedRowStatus(blnOnEnable, blnOffEnable)
                    SetEnableOnButton(blnOnEnable)
                    SetEnableOffButton(blnOffEnable)
            End Select
        End With

    End Sub
    Private Sub SetEnableOnButton(ByVal blnEnable As Boolean)
        btnOn_Acs.Enabled = blnEnable
        'メニュー
        ctmOn.Enabled = blnEnable
    End Sub
    Private Sub SetEnableOffButton(ByVal blnEnable As Boolean)
        btnOff_Acs.Enabled = blnEnable
        'メニュー
        ctmOff.Enabled = blnEnable
    End Sub

    ''' <summary>
    ''' Both flags stay False when any selected day is past or when the selection mixes on and off
    ''' days. Otherwise On is enabled unless every selected day is on, and Off is enabled unless
    ''' every one is off. For example, three selected future days that are all off give On True and
    ''' Off False.
    ''' </summary>
    Private Sub GetSelectedRowStatus(ByRef blnOnEnable As Boolean, ByRef blnOffEnable As Boolean)

        Dim intOnButtonCount As Integer = 0
        Dim intOffButtonCount As Integer = 0
        Dim blnPastDateSelected As Boolean = False

        Dim i As Integer

        blnOnEnable = False
        blnOffEnable = False

        With lstDay
            For i = 0 To .SelectedItems.Count - 1
                Dim strDate As String = CStr(.SelectedItems(i).Tag)
                Select Case GetImageIndex(strDate)
                    Case 0
                        intOnButtonCount = intOnButtonCount + 1
                    Case 1
                        intOffButtonCount = intOffButtonCount + 1
                End Select
                ' 過去の日付の場合
                If blnPastDateSelected = False AndAlso CDate(strDate) < Date.Today Then
                    blnPastDateSelected = True
                End If
            Next
        End With

        ' 過去の日付の場合
        If blnPastDateSelected = True Then
            Exit Sub
        End If

        ' A mixed selection has no single state to switch to, so both actions stay disabled.
        If intOnButtonCount > 0 And intOffButtonCount > 0 Then Exit Sub

        If intOnButtonCount = lstDay.SelectedItems.Count Then
            blnOnEnable = False
        Else
            blnOnEnable = True
        End If

        If intOffButtonCount = lstDay.SelectedItems.Count Then
            blnOffEnable = False
        Else
            blnOffEnable = True
        End If

    End Sub

    Private Function IsView(ByVal strDate As String) As Boolean
        Return myWeekDayFilter.IsView(CDate(strDate).DayOfWeek)
    End Function

    ''' <summary>
    ''' A date missing from the table shows the same message as a date stored as False.
    ''' </summary>
    Private Function GetItemData(ByVal strDate As String) As String
        If mySettingInfo.ContainsKey(strDate) Then
            If CBool(mySettingInfo(strDate)) = True Then
                Return m_ParameterInfo.GetStartRunningMessage
            Else
                Return m_ParameterInfo.GetNoSettingMessage
            End If
        Else
            Return m_ParameterInfo.GetNoSettingMessage
        End If
    End Function

    Private Function GetImageIndex(ByVal strDate As String) As Integer
        If mySettingInfo.ContainsKey(strDate) Then
            If CBool(mySettingInfo(strDate)) = True Then
                Return IMAGE_INDEX_ON
            Else
                Return IMAGE_INDEX_OFF
            End If
        Else
            Return IMAGE_INDEX_OFF
        End If
    End Function

    ''' <summary>
    ''' Any exception is caught and ignored. A duplicate date in the device list would make
    ''' Hashtable.Add throw, leaving the table partly filled and DispListView not run.
    ''' </summary>
    Private Sub ObjectToGUI()
        Try
            'Hashtableを初期化
            mySettingInfo = New Hashtable

            '情報を取得
            With m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.WorkingDaySetting.WorkingDaySettingList
                Dim i As Integer
                Dim objSetting As CWorkingDay
                For i = 0 To .Count - 1
                    objSetting = .Item(i)
                    mySettingInfo.Add(GetDateString(objSetting.Year, objSetting.Month, objSetting.Day), objSetting.IsEnable)
                Next
            End With

            ' These selections are restored before the redraw because DispListView reads the month
            ' and year from the combos, not from the parameter object.
            With m_ParameterInfo
                'コンボボックスを初期化
                cmbYear.SelectedValue = .RunSettingDispYear.ToString
                cmbMonth.SelectedValue = .RunSettingDispMonth.ToString
            End With

            '一覧再表示
            DispListView()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only entries already present in the target list are updated. Dates added to the table by
    ''' StatusChange that are absent from that list are not written. A list date with no key yields
    ''' CBool(Nothing), which is False.
    ''' </summary>
    Public Sub GUIToObject(ByRef objDeviceAdminSetting As CDeviceAdminSetting)
        With objDeviceAdminSetting.PermanentSetting.WorkingDaySetting.WorkingDaySettingList
            Dim i As Integer
            For i = 0 To .Count - 1
                With .Item(i)
                    .IsEnable = CBool(mySettingInfo(GetDateString(.Year, .Month, .Day)))
                End With
            Next
        End With

    End Sub

    ''' <summary>
    ''' The result depends entirely on how the list type implements Equals between the DeviceData
    ''' copy and the DeviceDataB02 copy.
    ''' </summary>
    Public Function ReviewSubItem() As EEditFlag
        With m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.WorkingDaySetting.WorkingDaySettingList
            If .Equals(m_DeviceInfo.DeviceDataB02.DeviceAdminSetting.PermanentSetting.WorkingDaySetting.WorkingDaySettingList) Then
                Return EEditFlag.UnChanged
            Else
                Return EEditFlag.Changed
            End If
        End With
    End Function

    ''' <summary>
    ''' ItemCheck fires before the box applies the new state, so the filter is updated from the
    ''' event arguments before the list is redrawn.
    ''' </summary>
    Private Sub clbWeekDayFilter_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
        'ListViewのイベントを発生させたくないため、Me.Visible=Falseは使わない
        myWeekDayFilter.SetFilterItem(e)
        DispListView()
    End Sub

    ''' <summary>
    ''' A year change can alter which months are valid, so the month list is rebuilt and possibly
    ''' re-selected before the redraw.
    ''' </summary>
    Private Sub cmbYear_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbYear.SelectionChangeCommitted
        '年の変更は月のリストの再設定を行う
        CreateMonthCombo()
        DispListView()
    End Sub

    Private Sub cmbMonth_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMonth.SelectionChangeCommitted
        DispListView()
    End Sub

    Private Sub MfpRunSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ObjectToGUI()
    End Sub

    ''' <summary>
    ''' Selection can change by keyboard or by mouse, so both events recompute the button state.
    ''' </summary>
    Private Sub lstDay_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstDay.KeyUp
        SetButtonsEnabled()
    End Sub

    Private Sub lstDay_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstDay.MouseUp
        SetButtonsEnabled()
    End Sub

    ''' <summary>
    ''' ダブルクリックで選択行の稼働/休業を反転する
    ''' </summary>
    Private Sub lstDay_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Reverse toggles each selected day without applying the past-day rule that governs the
        ' buttons.
        StatusChange(ChangeType.Reverse)
        SetButtonsEnabled()
    End Sub

    ''' <summary>
    ''' Every selected row is updated in the table and redrawn one at a time. Reverse on a date with
    ''' no key reads CBool(Nothing) as False, so that date becomes True.
    ''' </summary>
    Private Sub StatusChange(ByVal enmChangeType As ChangeType)
        Dim blnStatus As Boolean
        For Each row As ListViewItem In lstDay.SelectedItems
            Dim strDate As String = CStr(row.Tag)
            Select Case enmChangeType
                Case ChangeType.OffToOn
                    blnStatus = True
                Case ChangeType.OnToOff
                    blnStatus = False
                Case ChangeType.Reverse
                    blnStatus = Not CBool(mySettingInfo(strDate))
            End Select

            'Hashtableに存在するか確認
            If mySettingInfo.ContainsKey(strDate) Then
                mySettingInfo(strDate) = blnStatus
            Else
                mySettingInfo.Add(strDate, blnStatus)
            End If
            '行を再描画
            DispListViewItem(row)
        Next
        'コントロールを変更した後に呼び出す必要有り
        myControl.DataChengedProcess(GUI.MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlWorkingDaySettingEnable, m_ParameterInfo, m_DeviceInfo)
    End Sub

    ''' <summary>
    ''' Only the status text and the image are refreshed. The row's colour and its day and weekday
    ''' columns stay as DispListView drew them.
    ''' </summary>
    Private Sub DispListViewItem(ByVal objItem As ListViewItem)
        With objItem
            Dim strDate As String = CStr(.Tag)
            .ImageIndex = GetImageIndex(strDate)
            .SubItems(0).Text = GetItemData(strDate)
        End With
    End Sub

    Private Enum ChangeType
        OnToOff
        OffToOn
        Reverse
    End Enum

    Private Sub btnOn_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOn_Acs.Click
        StatusChange(ChangeType.OffToOn)
        'ボタンコントロール
        SetButtonsEnabled()
    End Sub

    Private Sub btnOff_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOff_Acs.Click
        StatusChange(ChangeType.OnToOff)
        'ボタンコントロール
        SetButtonsEnabled()
    End Sub

    ''' <summary>
    ''' The menu items go through the button click path, so both routes run the same StatusChange
    ''' and button update.
    ''' </summary>
    Private Sub ctmOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmOn.Click
        btnOn_Acs.PerformClick()
    End Sub

    Private Sub ctmOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmOff.Click
        btnOff_Acs.PerformClick()
    End Sub


End Class
End Namespace
