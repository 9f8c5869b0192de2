' Edits the weekly power timer part of a device's admin settings: an on/off switch, one schedule
' per weekday, a lunch-time-off setting and an overtime setting with an optional password. On
' Load, ObjectToGUI pushes the device data into the child panels, builds the list view rows, sets
' panel enablement from the switch and refreshes the second-row items, and only then attaches the
' DataChanged handlers, so filling values in does not run change processing. Picking a list row
' hides every panel and shows the one whose type sits at that row's index in myTypeList.
' GUIToObject reads the panels back into a setting object. The two template buttons either load a
' saved weekly timer template into the device data or store the current weekly timer as a new user
' template.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine
Imports DRADEVIO.bt.psa.v2.DataObject

Namespace GUI.MdiChild.AdminSetting.PowerManage
    ''' <summary>
    ''' ウィークリータイマー設定画面
    ''' </summary>
    ''' <remarks></remarks>
    Public Class MfpWeeklyTimerSetting
        Inherits AbstractMfpView

#Region "デフューザー変数"

        Dim myMessageBox As Library.CMessageBox                             ' メッセージボックス
        ''' <summary>
        ''' Shared helper bound in myInit to this form, the admin setting and lstSetting; every list
        ''' view build, panel switch, second-row refresh and change-processing call in this class
        ''' goes through it.
        ''' </summary>
        Dim myControl As Common.CControl

        ''' <summary>
        ''' Maps list view row index to setting type; this class assigns it nowhere itself, only
        ''' passes it to each CreateViewSubItem call in InitForm, and reads it by selected index in
        ''' lstSetting_SelectedIndexChanged.
        ''' </summary>
        Private myTypeList() As Common.CConst.TypeAdminSetting

#End Region

#Region "コンストラクタ"
        ''' <summary>
        ''' The base constructor receives the three arguments that later appear as m_DeviceInfo and
        ''' m_ParameterInfo; InitializeComponent must run before myInit because myInit uses designer
        ''' controls such as lstSetting, lblName and ToolTip1.
        ''' </summary>
        Public Sub New(ByVal _DeviceManagementInfo As Plugin.InterfaceDefine.DeviceManagement.CDeviceManagementInfo, ByVal _DeviceInfo As DataObject.CDevice, ByVal _ParameterInfo As CParameterInfo)
            MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

            ' この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

            ' InitializeComponent() 呼び出しの後で初期化を追加します。
            myInit()

        End Sub
#End Region

#Region "初期化処理プロシージャー"
        ''' <summary>
        ''' コンストラクタ後初期化を行う
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub myInit()


            ' メッセージボックスのタイトル設定
            myMessageBox = New Library.CMessageBox(m_ParameterInfo.MessageBoxTitle)

            ' コントロール設定
            myControl = New CControl(Me, m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, lstSetting, m_ParameterInfo, -1)

            ' フォーム項目のキャプションを設定ファイルから取得
            Library.CFormUtility.SetControlStyle(Me, ToolTip1)

            ' タイトルパネル初期化
            UserComponent.CTitle.InitPanel(lblName, lblTitle_Acs, lblDetail)

            ' Tells the helper which function node this view belongs to, then docks every panel to
            ' fill so whichever one is made visible occupies the same area.
            myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminWeeklySettingType, m_ParameterInfo)
            AllInitialize()

            ' Runs in the constructor, while the rows themselves are only created later by
            ' InitForm from the Load handler.
            myControl.InitListView(22, False)

        End Sub


        ''' <summary>
        ''' フォーム項目の初期化
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub InitForm()

            ' Row order here fixes the index-to-type mapping in myTypeList: ten rows, so index 0
            ' is the on/off switch, index 1 Monday through index 7 Sunday, index 8 lunch time off
            ' and index 9 overtime. Inserting a row shifts every later index, and the Begin/End
            ' pair brackets the whole batch.
            With myControl
                .BeginUpdateListView()

                .CreateViewSubItem("ColumnName_WeeklyTimerEnable", Common.CConst.TypeAdminSetting.ctlWeeklyTimerEnable, myTypeList)
                .CreateViewSubItem("ColumnName_WeeklyTimerMon", Common.CConst.TypeAdminSetting.ctlWeeklyTimerMon, myTypeList)
                .CreateViewSubItem("ColumnName_WeeklyTimerTue", Common.CConst.TypeAdminSetting.ctlWeeklyTimerTue, myTypeList)
                .CreateViewSubItem("ColumnName_WeeklyTimerWed", Common.CConst.TypeAdminSetting.ctlWeeklyTimerWed, myTypeList)
                .CreateViewSubItem("ColumnName_WeeklyTimerThu", Common.CConst.TypeAdminSetting.ctlWeeklyTimerThu, myTypeList)
                .CreateViewSubItem("ColumnName_WeeklyTimerFri", Common.CConst.TypeAdminSetting.ctlWeeklyTimerFri, myTypeList)
                .CreateViewSubItem("ColumnName_WeeklyTimerSat", Common.CConst.TypeAdminSetting.ctlWeeklyTimerSat, myTypeList)
                .CreateViewSubItem("ColumnName_WeeklyTimerSun", Common.CConst.TypeAdminSetting.ctlWeeklyTimerSun, myTypeList)
                .CreateViewSubItem("ColumnName_WeeklyTimerLunchTimeOff", Common.CConst.TypeAdminSetting.ctlWeeklyTimerLunchTimeOff, myTypeList)
                .CreateViewSubItem("ColumnName_WeeklyTimerOverTimeEnable", Common.CConst.TypeAdminSetting.ctlWeeklyTimerOverTime, myTypeList)

                .EndUpdateListView()

            End With

        End Sub

#End Region

#Region "内部処理"
        ''' <summary>
        ''' オブジェクトに設定されている内容でフォーム項目を更新する
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ObjectToGUI()

            ' フォーム項目に値設定
            DispData(m_DeviceInfo.DeviceData.DeviceAdminSetting)

            ' プロパティー内容リストビュー作成
            InitForm()

            ' コントロール使用可能、不可能
            SetControlEnable(ctlWeeklyTimerEnable.chkData_Acs.Checked)

            ' ２段目項目設定
            myControl.ReviewSubItem(-1)

            ' イベントトラップ
            AddHandlerProcess()

        End Sub
        ''' <summary>
        ''' オブジェクトに設定されている内容でフォーム項目を更新する
        ''' </summary>
        ''' <remarks>イベントトラップ無しです</remarks>
        Private Sub ResetObjectToGUI(ByVal objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)
            ' イベントトラップ削除
            RemoveHandlerProcess()

            ' フォーム項目に値設定
            DispData(objDeviceAdminSetting)

            ' イベントトラップ
            AddHandlerProcess()
        End Sub

        ''' <summary>
        ''' オブジェクトデータをフォーム項目に設定する
        ''' </summary>
        ''' <param name="objDeviceAdminSetting">フォームに設定する内容</param>
        ''' <remarks></remarks>
        Private Sub DispData(ByVal objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)

            Dim objWeeklyTimer As DataObject.Device.AdminSetting.Permanent.CWeeklyTimer

            ' Reads the weekly timer from whichever setting object is passed in, so ObjectToGUI
            ' and ResetObjectToGUI can feed it different sources.
            objWeeklyTimer = objDeviceAdminSetting.PermanentSetting.WeeklyTimer

            ' ウィークリータイマー有効、無効
            ctlWeeklyTimerEnable.SetData(objWeeklyTimer.IsEnable)

            ' Day entries are looked up by the fixed keys "Mon" to "Sun"; GUIToObject uses the
            ' same keys, so both must stay identical for a day to round-trip.
            With objWeeklyTimer.WeeklyTimerSettingList
                ctlWeeklyTimerMon.SetData(.GetItemByWeek("Mon"))
                ctlWeeklyTimerTue.SetData(.GetItemByWeek("Tue"))
                ctlWeeklyTimerWed.SetData(.GetItemByWeek("Wed"))
                ctlWeeklyTimerThu.SetData(.GetItemByWeek("Thu"))
                ctlWeeklyTimerFri.SetData(.GetItemByWeek("Fri"))
                ctlWeeklyTimerSat.SetData(.GetItemByWeek("Sat"))
                ctlWeeklyTimerSun.SetData(.GetItemByWeek("Sun"))
            End With

            ctlWeeklyTimerLunchTimeOff.SetData(objWeeklyTimer.LunchTime)
            With objWeeklyTimer.OverTime
                ' The overtime panel takes three values at once: its own enable flag, the password
                ' enable flag and the password text.
                ctlWeeklyTimerOverTime.SetData(.IsEnable, .IsPasswordEnable, .Password)
            End With


        End Sub


        ''' <summary>
        ''' Mirrors DispData in reverse: each panel's GetData receives the matching member of the
        ''' passed setting's weekly timer. The enable flags and password are properties, which VB
        ''' copies back after the call when the parameter is declared ByRef; the day entries come
        ''' from the same "Mon" to "Sun" lookups as DispData.
        ''' </summary>
        Public Sub GUIToObject(ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)
            Dim objWeeklyTimer As DataObject.Device.AdminSetting.Permanent.CWeeklyTimer

            objWeeklyTimer = objDeviceAdminSetting.PermanentSetting.WeeklyTimer

            ' ウィークリータイマー有効、無効
            ctlWeeklyTimerEnable.GetData(objWeeklyTimer.IsEnable)

            With objWeeklyTimer.WeeklyTimerSettingList
                ctlWeeklyTimerMon.GetData(.GetItemByWeek("Mon"))
                ctlWeeklyTimerTue.GetData(.GetItemByWeek("Tue"))
                ctlWeeklyTimerWed.GetData(.GetItemByWeek("Wed"))
                ctlWeeklyTimerThu.GetData(.GetItemByWeek("Thu"))
                ctlWeeklyTimerFri.GetData(.GetItemByWeek("Fri"))
                ctlWeeklyTimerSat.GetData(.GetItemByWeek("Sat"))
                ctlWeeklyTimerSun.GetData(.GetItemByWeek("Sun"))
            End With

            ctlWeeklyTimerLunchTimeOff.GetData(objWeeklyTimer.LunchTime)
            With objWeeklyTimer.OverTime
                ctlWeeklyTimerOverTime.GetData(.IsEnable, .IsPasswordEnable, .Password)
            End With

        End Sub


        Private Sub lstSetting_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSetting.SelectedIndexChanged
            ' The event also fires when the selection is cleared, leaving no selected index, so
            ' the guard skips that case. Selecting the third row (index 2) hides all ten panels,
            ' then shows the one typed ctlWeeklyTimerTue.
            If lstSetting.SelectedIndices.Count > 0 Then
                AllOff()
                myControl.VisibleTargetPanel(myTypeList(lstSetting.SelectedIndices(0)))
            End If
        End Sub

        ''' <summary>
        ''' 各項目を使用可能、不可能にする
        ''' </summary>
        ''' <param name="blnEnable"></param>
        ''' <remarks></remarks>
        Private Sub SetControlEnable(ByVal blnEnable As Boolean)
            ' Leaves ctlWeeklyTimerEnable untouched, so the user can still switch the timer back
            ' on after disabling it; only the nine dependent panels follow the flag.
            ctlWeeklyTimerMon.Enabled = blnEnable
            ctlWeeklyTimerTue.Enabled = blnEnable
            ctlWeeklyTimerWed.Enabled = blnEnable
            ctlWeeklyTimerThu.Enabled = blnEnable
            ctlWeeklyTimerFri.Enabled = blnEnable
            ctlWeeklyTimerSat.Enabled = blnEnable
            ctlWeeklyTimerSun.Enabled = blnEnable
            ctlWeeklyTimerLunchTimeOff.Enabled = blnEnable
            ctlWeeklyTimerOverTime.Enabled = blnEnable
        End Sub

        ''' <summary>
        ''' すべてのコントロールを表示しない、使用可能不可能を設定します。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub AllOff()
            ' Only Visible is changed here; enablement set by SetControlEnable stays as it was
            ' when a panel is shown again.
            ctlWeeklyTimerEnable.Visible = False
            ctlWeeklyTimerMon.Visible = False
            ctlWeeklyTimerTue.Visible = False
            ctlWeeklyTimerWed.Visible = False
            ctlWeeklyTimerThu.Visible = False
            ctlWeeklyTimerFri.Visible = False
            ctlWeeklyTimerSat.Visible = False
            ctlWeeklyTimerSun.Visible = False
            ctlWeeklyTimerLunchTimeOff.Visible = False
            ctlWeeklyTimerOverTime.Visible = False

        End Sub

        ''' <summary>
        ''' 全てのコントロール初期化
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub AllInitialize()

            ' Every panel fills the same host area; only one is visible at a time, chosen by the
            ' list selection.
            ctlWeeklyTimerEnable.Dock = System.Windows.Forms.DockStyle.Fill
            ctlWeeklyTimerMon.Dock = System.Windows.Forms.DockStyle.Fill
            ctlWeeklyTimerTue.Dock = System.Windows.Forms.DockStyle.Fill
            ctlWeeklyTimerWed.Dock = System.Windows.Forms.DockStyle.Fill
            ctlWeeklyTimerThu.Dock = System.Windows.Forms.DockStyle.Fill
            ctlWeeklyTimerFri.Dock = System.Windows.Forms.DockStyle.Fill
            ctlWeeklyTimerSat.Dock = System.Windows.Forms.DockStyle.Fill
            ctlWeeklyTimerSun.Dock = System.Windows.Forms.DockStyle.Fill
            ctlWeeklyTimerLunchTimeOff.Dock = System.Windows.Forms.DockStyle.Fill
            ctlWeeklyTimerOverTime.Dock = System.Windows.Forms.DockStyle.Fill

        End Sub

        ''' <summary>
        ''' イベントトラップ
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub AddHandlerProcess()
            ' Each call adds one subscription, so running this twice without RemoveHandlerProcess
            ' in between would run change processing twice per edit. ObjectToGUI adds once on
            ' Load, and ResetObjectToGUI removes before adding again.
            AddHandler ctlWeeklyTimerEnable.DataChanged, AddressOf ctlWeeklyTimerEnable_DataChanged
            AddHandler ctlWeeklyTimerMon.DataChanged, AddressOf ctlWeeklyTimerMon_DataChanged
            AddHandler ctlWeeklyTimerTue.DataChanged, AddressOf ctlWeeklyTimerTue_DataChanged
            AddHandler ctlWeeklyTimerWed.DataChanged, AddressOf ctlWeeklyTimerWed_DataChanged
            AddHandler ctlWeeklyTimerThu.DataChanged, AddressOf ctlWeeklyTimerThu_DataChanged
            AddHandler ctlWeeklyTimerFri.DataChanged, AddressOf ctlWeeklyTimerFri_DataChanged
            AddHandler ctlWeeklyTimerSat.DataChanged, AddressOf ctlWeeklyTimerSat_DataChanged
            AddHandler ctlWeeklyTimerSun.DataChanged, AddressOf ctlWeeklyTimerSun_DataChanged
            AddHandler ctlWeeklyTimerLunchTimeOff.DataChanged, AddressOf ctlWeeklyTimerLunchTimeOff_DataChanged
            AddHandler ctlWeeklyTimerOverTime.DataChanged, AddressOf ctlWeeklyTimerOverTime_DataChanged

        End Sub
        ''' <summary>
        ''' イベントトラップ削除
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub RemoveHandlerProcess()
            ' Removing a handler that is not attached is a no-op in .NET, so this is harmless even
            ' if called before AddHandlerProcess.
            RemoveHandler ctlWeeklyTimerEnable.DataChanged, AddressOf ctlWeeklyTimerEnable_DataChanged
            RemoveHandler ctlWeeklyTimerMon.DataChanged, AddressOf ctlWeeklyTimerMon_DataChanged
            RemoveHandler ctlWeeklyTimerTue.DataChanged, AddressOf ctlWeeklyTimerTue_DataChanged
            RemoveHandler ctlWeeklyTimerWed.DataChanged, AddressOf ctlWeeklyTimerWed_DataChanged
            RemoveHandler ctlWeeklyTimerThu.DataChanged, AddressOf ctlWeeklyTimerThu_DataChanged
            RemoveHandler ctlWeeklyTimerFri.DataChanged, AddressOf ctlWeeklyTimerFri_DataChanged
            RemoveHandler ctlWeeklyTimerSat.DataChanged, AddressOf ctlWeeklyTimerSat_DataChanged
            RemoveHandler ctlWeeklyTimerSun.DataChanged, AddressOf ctlWeeklyTimerSun_DataChanged
            RemoveHandler ctlWeeklyTimerLunchTimeOff.DataChanged, AddressOf ctlWeeklyTimerLunchTimeOff_DataChanged
            RemoveHandler ctlWeeklyTimerOverTime.DataChanged, AddressOf ctlWeeklyTimerOverTime_DataChanged
        End Sub

#End Region

#Region "データ受信アクション"
        ''' <summary>
        ''' Switching the timer on or off first re-enables or disables the nine dependent panels and
        ''' refreshes the second-row items, then runs the helper's change processing under the
        ''' switch's own type.
        ''' </summary>
        Private Sub ctlWeeklyTimerEnable_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            SetControlEnable(ctlWeeklyTimerEnable.chkData_Acs.Checked)

            myControl.ReviewSubItem(-1)

            ' 内容に応じた処理
            myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlWeeklyTimerEnable, m_ParameterInfo, m_DeviceInfo)

        End Sub


        ''' <summary>
        ''' Each day handler only forwards its own setting type to the helper's change processing;
        ''' unlike the switch handler, it changes no enablement.
        ''' </summary>
        Private Sub ctlWeeklyTimerMon_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' 内容に応じた処理
            myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlWeeklyTimerMon, m_ParameterInfo, m_DeviceInfo)
        End Sub
        Private Sub ctlWeeklyTimerTue_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' 内容に応じた処理
            myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlWeeklyTimerTue, m_ParameterInfo, m_DeviceInfo)

        End Sub

        Private Sub ctlWeeklyTimerWed_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' 内容に応じた処理
            myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlWeeklyTimerWed, m_ParameterInfo, m_DeviceInfo)
        End Sub
        Private Sub ctlWeeklyTimerThu_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' 内容に応じた処理
            myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlWeeklyTimerThu, m_ParameterInfo, m_DeviceInfo)
        End Sub

        Private Sub ctlWeeklyTimerFri_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' 内容に応じた処理
            myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlWeeklyTimerFri, m_ParameterInfo, m_DeviceInfo)
        End Sub

        Private Sub ctlWeeklyTimerSat_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' 内容に応じた処理
            myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlWeeklyTimerSat, m_ParameterInfo, m_DeviceInfo)
        End Sub

        Private Sub ctlWeeklyTimerSun_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' 内容に応じた処理
            myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlWeeklyTimerSun, m_ParameterInfo, m_DeviceInfo)
        End Sub


        ''' <summary>
        ''' Lunch time off follows the same single-call pattern as the day handlers.
        ''' </summary>
        Private Sub ctlWeeklyTimerLunchTimeOff_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' 内容に応じた処理
            myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlWeeklyTimerLunchTimeOff, m_ParameterInfo, m_DeviceInfo)
        End Sub

        ''' <summary>
        ''' Reports under ctlWeeklyTimerOverTime, the same type InitForm gave the overtime row.
        ''' </summary>
        Private Sub ctlWeeklyTimerOverTime_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' 内容に応じた処理
            myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlWeeklyTimerOverTime, m_ParameterInfo, m_DeviceInfo)
        End Sub

        Private Sub MfpWeeklyTimerSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' The list view rows and event handlers are set up here rather than in the
            ' constructor, so they exist only once the form loads.
            ObjectToGUI()
        End Sub

        ''' <summary>
        ''' ２段目項目設定
        ''' </summary>
        ''' <remarks></remarks>
        Public Function ReviewSubItem() As DataObject.Device.Common.CEnumDefine.EEditFlag
            ' Public wrapper returning the helper's edit flag, using the same -1 argument as the
            ' other ReviewSubItem calls in this class.
            Return myControl.ReviewSubItem(-1)
        End Function

#End Region

#Region "コントロールイベント"
        Private Sub btnSelectTemplate_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectTemplate_AcsD.Click
            ' The dialog receives the parameter and device info and, on OK, exposes the chosen
            ' template through SelectedTemplate.
            Dim Dialog As New Template.FWeeklyTimerList(m_ParameterInfo, m_DeviceInfo)

            If Dialog.ShowDialog() = DialogResult.OK Then
                ' Writes the template straight into the live device data, not the panels; applying
                ' a template always turns the weekly timer on, whatever the template's own flag
                ' is.
                With m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.WeeklyTimer
                    .IsEnable = True
                    ' Goes through CopyFromTemplate and the Copy calls rather than assigning the
                    ' template's own objects to the device data.
                    .WeeklyTimerSettingList = CopyFromTemplate(Dialog.SelectedTemplate.Template.WeeklyTimerSettingList)
                    .LunchTime = Dialog.SelectedTemplate.Template.LunchTime.Copy
                    .OverTime = Dialog.SelectedTemplate.Template.OverTime.Copy
                    ' A password that is not blank after Trim forces the password flag on; a blank
                    ' or all-space password such as "  " trims to "" and leaves the flag as copied
                    ' from the template.
                    If Trim(Dialog.SelectedTemplate.Template.OverTime.Password) <> "" Then
                        .OverTime.IsPasswordEnable = True
                    End If
                End With

                ' Refreshes the panels with handlers detached, so no DataChanged handler runs; the
                ' second-row review, enablement and a single change-processing call under the
                ' switch type are therefore made explicitly afterwards.
                ResetObjectToGUI(m_DeviceInfo.DeviceData.DeviceAdminSetting)
                ReviewSubItem()
                SetControlEnable(m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.WeeklyTimer.IsEnable)
                ' 内容に応じた処理
                myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlWeeklyTimerEnable, m_ParameterInfo, m_DeviceInfo)
            End If
            ' Disposed whether the dialog returned OK or not, as ShowDialog does not dispose the
            ' form itself.
            Dialog.Dispose()
        End Sub
        ''' <summary>
        ''' Builds a new collection in the template's order from Copy of each entry; an entry that
        ''' is not enabled gets fresh OnTime and OffTime values instead of the template's times. An
        ''' empty template gives an empty collection.
        ''' </summary>
        Private Function CopyFromTemplate(ByVal objTemplateCollection As DataObject.Device.AdminSetting.Permanent.Parameter.CWeeklyTimerSettingCollection) As DataObject.Device.AdminSetting.Permanent.Parameter.CWeeklyTimerSettingCollection
            Dim objWeeklyTimerSettingCollection As New DataObject.Device.AdminSetting.Permanent.Parameter.CWeeklyTimerSettingCollection
            Dim objWeeklyTimerSetting As DataObject.Device.AdminSetting.Permanent.Parameter.CWeeklyTimerSetting
            For i As Integer = 0 To objTemplateCollection.Count - 1
                objWeeklyTimerSetting = objTemplateCollection(i).Copy
                With objWeeklyTimerSetting
                    If Not .IsEnable Then
                        .OnTime = New DataObject.Device.Common.CCommonTimeAccessValue
                        .OffTime = New DataObject.Device.Common.CCommonTimeAccessValue
                    End If
                End With
                objWeeklyTimerSettingCollection.Add(objWeeklyTimerSetting)
            Next
            Return objWeeklyTimerSettingCollection
        End Function


        ''' <summary>
        ''' Stores a user template that is neither default nor a system template, named from the
        ''' dialog; the timer data is a Copy of m_DeviceInfo's weekly timer as it stands at click
        ''' time, and the template list is saved right after the add.
        ''' </summary>
        Private Sub bntAddTemplate_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntAddTemplate_Acs.Click
            Dim Dialog As New Template.FNameSetting(m_ParameterInfo, m_DeviceInfo)
            If Dialog.ShowDialog() = DialogResult.OK Then
                Dim obj As New Plugin.InterfaceDefine.Template.CWeeklyTimerTemplate
                With obj
                    .IsDefault = False
                    .IsSystemTemplate = False
                    .Template = m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.WeeklyTimer.Copy
                    .TemplateName = Dialog.SettingTemplateName
                End With
                With m_ParameterInfo.FDeviceView.GetTemplate()
                    .WeeklyTimerTemplateList.Add(obj)
                    .Save()
                End With
            End If
            ' Disposed on both the OK and cancel paths.
            Dialog.Dispose()
        End Sub



#End Region


    End Class

End Namespace
