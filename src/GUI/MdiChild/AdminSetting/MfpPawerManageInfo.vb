' Shows a read-only list of power-management settings on a device admin screen, with one row per
' setting holding a localized name and a formatted value. The list is rebuilt on Load and whenever
' ReviewSubItem is called. Each rebuild saves the selected row index, clears the rows, adds four
' rows in a fixed order and reselects the saved row. GetDisplayValue builds each row's value by
' reading the device's permanent power, weekly-timer and working-day settings and mapping them to
' resource strings.
Imports System.Windows.Forms
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common

Namespace GUI.MdiChild.AdminSetting
Public Class MfpPawerManageInfo
    Inherits AbstractMfpView

#Region "定数宣言"

    '' 1回目
    Private Const WorkingDaySetting_FoundSetting As String = "FoundSetting"                 '' 指定された日付範囲内で、一ヶ月に一つでも“稼働日”が存在するとき
    Private Const WorkingDaySetting_NotFoundSetting As String = "NotFoundSetting"           '' 指定された日付範囲内で、一ヶ月に一つも“稼働日”が存在しない場合

    ''' <summary>
    ''' Format-string resource key; its placeholder receives the DispValue of the low-power or
    ''' sleep-mode time.
    ''' </summary>
    Private Const Minutes As String = "Minutes"                                             '' √“xx分”にする                                                                     

    '' 2回目
    Private Const PowerManage_SleepNoSet As String = "PowerManageSleepNoSet"                '' √“しない”にする

    '' 3回目：省略

    '' 4回目
    Private Const WeeklyTimer_Enable As String = "Enable"                                   '' √“ON”にする
    ''' <summary>
    ''' Chosen by the weekly timer's IsEnable flag: True gives the Enable text, False gives the
    ''' Disable text.
    ''' </summary>
    Private Const WeeklyTimer_Disable As String = "Disable"                                 '' √“OFF”にする

    '' 5回目
    Private Const PermanentSetting_Act As String = "PermanentSettingAct"                    '' 設定値が有効な場合
    Private Const PermanentSetting_NotAct As String = "PermanentSettingNotAct"              '' 設定値が無効な場合
#End Region

#Region "メンバ変数宣言"
    Private myMessageBox As Library.CMessageBox
    Private myControl As Common.CControl
    Private myTypeList() As Common.CConst.TypeAdminSetting
    ''' <summary>
    ''' Set by BeginUpdateListView before the rows are cleared and reselected by EndUpdateListView.
    ''' It falls back to 0 when nothing is selected, so the first row ends up selected.
    ''' </summary>
    Private mySelectedIndex As Integer
#End Region ' "メンバ変数宣言"

#Region "コンストラクタ"
    ''' <summary>
    ''' デフォルトコンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, ByVal _DeviceInfo As DataObject.CDevice, ByVal _ParameterInfo As CParameterInfo)
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' Must run after InitializeComponent because it uses designer-created controls such as
        ' lstSetting, ToolTip1 and lblName.
        myInit()
    End Sub
#End Region

    Private Sub myInit()
        ' Initialize the message box.
        Me.myMessageBox = New Library.CMessageBox(Me.m_ParameterInfo.MessageBoxTitle)

        Me.myControl = New Common.CControl(Me, Me.m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, Me.lstSetting, Me.m_ParameterInfo, -1)

        Library.CFormUtility.SetControlStyle(Me, ToolTip1)

        '' Frame
        GUI.UserComponent.CTitle.InitPanel(Me.lblName, Me.lblTitle_Acs, Nothing)

        ' Prepares the list once; rows are only added later by InitForm.
        Me.myControl.InitListView(22, True)
    End Sub

    Private Sub InitForm()

        Me.BeginUpdateListView()

        ' The order of these four calls fixes the row order: low power, sleep, weekly timer,
        ' calendar. The selection index saved by BeginUpdateListView refers to positions in this
        ' order.
        Me.CreateViewSubItem("ColumnName_LowPowerSetting", Common.CConst.TypeAdminSetting.ctlLowPowerSetting, Me.myTypeList)                    ' 低電力モードへの移行時間
        Me.CreateViewSubItem("ColumnName_SleepModeSetting", Common.CConst.TypeAdminSetting.ctlSleepModeSetting, Me.myTypeList)                  ' スリープモードへの移行時間
        Me.CreateViewSubItem("ColumnName_WeeklyTimerSetting", Common.CConst.TypeAdminSetting.ctlWeeklyTimerSetting, Me.myTypeList)              ' ウィークリータイマー
        Me.CreateViewSubItem("ColumnName_WorkingDaySetting", Common.CConst.TypeAdminSetting.ctlWorkingDaySetting, Me.myTypeList)                ' カレンダー


        Me.EndUpdateListView()
    End Sub

    Private Sub ObjectToGUI()

        Me.InitForm()

    End Sub

    ''' <summary>
    ''' Fills the list the first time the view is shown.
    ''' </summary>
    Private Sub MfpSecurityInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.ObjectToGUI()

    End Sub

    ''' <summary>
    ''' Rebuilds every row from the current device data and always returns Change, whether or not
    ''' any value differs.
    ''' </summary>
    Public Function ReviewSubItem() As CEnumDefine.EEditFlag

        Me.InitForm()

        Return CEnumDefine.EEditFlag.Change

    End Function

#Region "Private Method"
    Private Sub BeginUpdateListView()
        Me.mySelectedIndex = 0

        ' Only the first selected index is kept, so a multi-row selection comes back as that
        ' single row.
        If Me.lstSetting.SelectedItems.Count > 0 Then
            Me.mySelectedIndex = Me.lstSetting.SelectedIndices(0)
        End If

        Me.lstSetting.Items.Clear()
    End Sub

    Private Sub EndUpdateListView()
        ' Four rows are always added, so an index taken from the previous four-row list still
        ' exists.
        Me.lstSetting.Items(Me.mySelectedIndex).Selected = True
    End Sub

    ''' <summary>
    ''' Adds one row: the resource name as the item text, the GetDisplayValue result as its subitem,
    ''' and the setting type in Tag.
    ''' </summary>
    Private Sub CreateViewSubItem(ByVal strNameResource As String, ByVal enmType As Common.CConst.TypeAdminSetting, ByRef intListIndex() As Common.CConst.TypeAdminSetting)
        Dim strName As String, strValue As String, _lvi As System.Windows.Forms.ListViewItem, intLen As Integer

        strName = Library.CResource.GetResource(strNameResource, "", "")

        strValue = Me.GetDisplayValue(enmType)

        _lvi = Me.lstSetting.Items.Add(strName)
        With _lvi
            .SubItems.Add(strValue)
            ' The setting type kept in Tag lets code handling a selected item tell which setting
            ' the row shows.
            .Tag = enmType
        End With

        If intListIndex Is Nothing Then
            intLen = 0
        Else
            intLen = UBound(intListIndex) + 1
        End If

    End Sub

    Private Function GetDisplayValue(ByVal enmType As Common.CConst.TypeAdminSetting) As String
        Dim myValue As String = ""
        ' Values are read from DeviceData, while the CControl built in myInit was given
        ' DeviceDataB02.
        Dim pc As DataObject.Device.AdminSetting.Permanent.CPower = Me.m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Power

        Select Case enmType

            Case Common.CConst.TypeAdminSetting.ctlLowPowerSetting
                ' 低電力モードへの移行時間
                myValue = String.Format(Library.CResource.GetResource(Minutes, "", ""), pc.LowPower.DispValue())
                Exit Select

            Case Common.CConst.TypeAdminSetting.ctlSleepModeSetting
                ' スリープモードへの移行時間
                Select Case pc.SleepMode.IsEnable
                    Case False
                        '  しない
                        myValue = Library.CResource.GetResource(PowerManage_SleepNoSet, "", "")
                        Exit Select

                    Case True
                        '  xx 分
                        myValue = String.Format(Library.CResource.GetResource(Minutes, "", ""), pc.SleepMode.DispValue())
                        Exit Select
                End Select

                Exit Select

            Case Common.CConst.TypeAdminSetting.ctlWeeklyTimerSetting
                ' ウィークリータイマー
                Select Case Me.m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.WeeklyTimer.IsEnable
                    Case False
                        '  OFF にする
                        myValue = Library.CResource.GetResource(WeeklyTimer_Disable, "", "")
                        Exit Select

                    Case True
                        '  ON にする
                        myValue = Library.CResource.GetResource(WeeklyTimer_Enable, "", "")
                        Exit Select
                End Select

                Exit Select

            Case Common.CConst.TypeAdminSetting.ctlWorkingDaySetting
                ' カレンダー
                Dim dtmToday As DateTime = DateTime.Today, bolFound As Boolean = False

                ' 指定された日付範囲内で、一ヶ月に一つでも“稼働日”が存在するか
                Dim objDateTo As DateTime
                Dim objList As DataObject.Device.AdminSetting.Permanent.Parameter.CWorkingDaySettingCollection
                objList = Me.m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.WorkingDaySetting.WorkingDaySettingList

                ' Stops at the first entry dated today or later that is also enabled. For example,
                ' if today is the 10th and the entries are the 9th (enabled) and the 12th
                ' (disabled), nothing is found and the NotFound text is used.
                For i As Integer = 0 To objList.Count - 1
                    Dim value As DataObject.Device.AdminSetting.Permanent.Parameter.CWorkingDay = objList(i)
                    Dim th As New DateTime(CInt(value.Year), CInt(value.Month), CInt(value.Day))

                    If (th >= dtmToday) AndAlso value.IsEnable Then
                        bolFound = True
                        Exit For
                    End If
                Next

                ' The range end is the date of the last list entry, whether or not that entry is
                ' enabled. The range start is always today, not the first entry.
                Dim v As DataObject.Device.AdminSetting.Permanent.Parameter.CWorkingDay = objList(objList.Count - 1)
                objDateTo = New DateTime(CInt(v.Year), CInt(v.Month), CInt(v.Day))

                ' 画面設定
                If bolFound Then
                    ' 存在する場合
                    myValue = Library.CResource.GetResource(WorkingDaySetting_FoundSetting, "", "")
                Else
                    ' 存在しない場合
                    myValue = Library.CResource.GetResource(WorkingDaySetting_NotFoundSetting, "", "")
                End If

                ' For example, the FoundSetting text becomes that text followed by " ( ", today's
                ' short date, "-", the last entry's short date and " )".
                myValue = myValue & GetDateAreaString(dtmToday, objDateTo)

                Exit Select

        End Select

        Return myValue
    End Function

    ''' <summary>
    ''' ListViewに表示する稼働開始日・稼働終了日生成処理
    ''' </summary>
    ''' <param name="objFromDate">開始日</param>
    ''' <param name="objTillDate">終了日</param>
    ''' <returns>文字列</returns>
    ''' <remarks></remarks>
    Private Function GetDateAreaString(ByVal objFromDate As DateTime, ByVal objTillDate As DateTime) As String
        ' The five parts are joined with no extra separators, so the spaces in the first and last
        ' parts are all the padding the result has.
        Dim arg(4) As String

        arg(0) = " ( "
        arg(1) = objFromDate.ToShortDateString()
        arg(2) = "-"
        arg(3) = objTillDate.ToShortDateString()
        arg(4) = " )"

        Return String.Concat(arg)

    End Function
#End Region ' "Private Method"

End Class
End Namespace
