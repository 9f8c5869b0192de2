' Shows and edits three power-saving settings of a device (power-save key, low-power value and
' sleep mode), one editor control per setting, chosen through a list of setting rows. The CControl
' helper built in myInit owns the list view, the per-setting panel switching and the change
' processing. myTypeList is the state shared between building the rows and handling a row
' selection, since it maps each row position to a setting kind. On Load, ObjectToGUI fills the
' editors from the device's permanent power settings, builds the rows and only then attaches the
' change handlers, while GUIToObject copies the edited values into a caller-supplied admin-setting
' object.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common

Namespace GUI.MdiChild.AdminSetting.PowerManage
Public Class MfpSleepSetting

#Region "Declare"

    ''' <summary>メッセージボックス</summary>
    Private myMessageBox As Library.CMessageBox
    ''' <summary>コントロール</summary>
    Private myControl As CControl
    ''' <summary>設定項目の種類</summary>
    Private myTypeList() As CConst.TypeAdminSetting

#End Region

#Region "Constructor"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="_DeviceManagementInfo">デバイス管理情報</param>
    ''' <param name="_DeviceInfo">デバイス情報</param>
    ''' <param name="_ParameterInfo">パラメータ情報</param>
    ''' <remarks>
    ''' </remarks>
    Public Sub New(ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, ByVal _DeviceInfo As DataObject.CDevice, ByVal _ParameterInfo As CParameterInfo)

        ' The base constructor runs first, then InitializeComponent, then myInit; this order
        ' matters because myInit hands designer controls such as lstSetting, ToolTip1 and the
        ' title labels to helpers, and those controls exist only after InitializeComponent.
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
        '       初期化(デザイナ)
        InitializeComponent()
        '       初期化(自処理)
        Call myInit()
    End Sub
#End Region

#Region "Private Method"

    ''' <summary>
    ''' 初期化処理
    ''' </summary>
    Private Sub myInit()
        'メッセージボックス初期化
        myMessageBox = New Library.CMessageBox(m_ParameterInfo.MessageBoxTitle)
        'コントロール初期化
        myControl = New CControl(Me, m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, Me.lstSetting, m_ParameterInfo, -1)
        '画面項目初期化
        Library.CFormUtility.SetControlStyle(Me, Me.ToolTip1)

        '画面項目初期化
        GUI.UserComponent.CTitle.InitPanel(Me.lblName, Me.lblTitle_Acs, Me.lblDetail)

        'メニュー情報の初期化
        myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSleepSettingType, Me.m_ParameterInfo)
        'コントロール初期化
        AllInitialize()
        'リスト初期化
        myControl.InitListView(22, False)

    End Sub

    ''' <summary>
    ''' 画面初期化
    ''' </summary>
    Private Sub InitForm()
        ' Each CreateViewSubItem call receives myTypeList, and no other code in this class assigns
        ' it, yet the selection handler indexes it by row, so the order of these calls fixes which
        ' setting each row selects: row 0 is the save-power key, row 1 low power and row 2 sleep
        ' mode.
        With myControl
            ' The three row additions are bracketed by BeginUpdateListView and EndUpdateListView,
            ' so any new row belongs inside this pair.
            Call .BeginUpdateListView()
            '設定項目
            Call .CreateViewSubItem("ColumnName_SavePowerKey", CConst.TypeAdminSetting.ctlSavePowerKey, Me.myTypeList)
            Call .CreateViewSubItem("ColumnName_LowPowerValue", CConst.TypeAdminSetting.ctlLowPowerValue, Me.myTypeList)
            Call .CreateViewSubItem("ColumnName_SleepMode", CConst.TypeAdminSetting.ctlSleepMode, Me.myTypeList)
            Call .EndUpdateListView()
        End With
    End Sub

    ''' <summary>
    ''' オブジェクト⇒画面反映
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub ObjectToGUI()

        ' Values are read from DeviceData, and sleep mode takes both its enable flag and its value
        ' in one SetData call.
        With m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Power

            '===================== SavePowerKey =====================
            ctlSavePowerKey.SetData(.SavePowerKey)
            '===================== LowPower =====================
            ctlLowPowerValue.SetData(.LowPower.Value)
            '===================== SleepMode =====================
            ctlSleepMode.SetData(.SleepMode.IsEnable, .SleepMode.Value)
        End With

        '初期化
        Call InitForm()
        '項目制御
        Call SetControlEnable(Me.ctlSavePowerKey.cmbData.SelectedValue)
        'サブアイテムへの反映
        Call myControl.ReviewSubItem(-1)
        'ユーザー操作のハンドル設定
        Call Me.AddHandlerProcess()

    End Sub

    ''' <summary>
    ''' 画面値⇒オブジェクト反映
    ''' </summary>
    ''' <remarks>
    ''' 1.入力値の取得
    ''' </remarks>
    Public Sub GUIToObject(ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)

        ' The same three Power fields read in ObjectToGUI are written here, so adding a setting
        ' means changing both methods.
        With objDeviceAdminSetting.PermanentSetting.Power

            '===================== SavePowerKey =====================
            ctlSavePowerKey.GetData(.SavePowerKey)
            '===================== LowPower =====================
            ctlLowPowerValue.GetData(.LowPower.Value)
            '===================== SleepMode =====================
            ctlSleepMode.GetData(.SleepMode.IsEnable, .SleepMode.Value)
        End With

    End Sub
#End Region

#Region "Event Procedure"

    ''' <summary>
    ''' 設定項目選択イベント
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub lstSetting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSetting.SelectedIndexChanged

        ' The check skips the case where the selection is cleared and no index is selected, so the
        ' editor that was last shown stays visible.
        If Me.lstSetting.SelectedIndices.Count > 0 Then
            Call AllOff()
            ' For example, clicking the second row hides all three editors, then asks myControl to
            ' show the panel for myTypeList(1), the low-power setting.
            Call myControl.VisibleTargetPanel(myTypeList(lstSetting.SelectedIndices(0)))
        End If

    End Sub

    Private Sub SetControlEnable(ByVal strPowerSaveKey As String)

    End Sub

    ''' <summary>
    ''' すべて非表示
    ''' </summary>
    Private Sub AllOff()

        ctlSavePowerKey.Visible = False
        ctlLowPowerValue.Visible = False
        ctlSleepMode.Visible = False

    End Sub

    ''' <summary>
    ''' 全てのControlを
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub AllInitialize()

        ' With all three editors filling the same area, the Visible flags set by AllOff and
        ' VisibleTargetPanel alone decide which one is seen.
        ctlSavePowerKey.Dock = DockStyle.Fill
        ctlLowPowerValue.Dock = DockStyle.Fill
        ctlSleepMode.Dock = DockStyle.Fill

    End Sub

    ''' <summary>
    ''' ユーザー操作のハンドル設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddHandlerProcess()

        ' This runs only from ObjectToGUI, after SetData has filled the editors, so values set
        ' during loading reach none of these handlers.
        AddHandler Me.ctlSavePowerKey.DataChanged, AddressOf ctlSavePowerKey_DataChanged
        AddHandler Me.ctlLowPowerValue.DataChanged, AddressOf ctlLowPowerValue_DataChanged
        AddHandler Me.ctlSleepMode.DataChanged, AddressOf ctlSleepMode_DataChanged

    End Sub

    ''' <summary>
    ''' パワーセーブキー切り替えモードイベント
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub ctlSavePowerKey_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only a power-save key change re-runs SetControlEnable and refreshes the list sub-items
        ' before the shared change processing; the other two handlers go straight to
        ' DataChengedProcess.
        Call SetControlEnable(Me.ctlSavePowerKey.cmbData.SelectedValue)
        'サブアイテムへの反映
        Call myControl.ReviewSubItem(-1)
        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlSavePowerKey, Me.m_ParameterInfo, Me.m_DeviceInfo)
    End Sub

    ''' <summary>
    ''' ローパワーモードイベント
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub ctlLowPowerValue_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlLowPowerValue, Me.m_ParameterInfo, Me.m_DeviceInfo)
    End Sub

    ''' <summary>
    ''' スリープモードイベント
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub ctlSleepMode_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlSleepMode, Me.m_ParameterInfo, Me.m_DeviceInfo)
    End Sub
#End Region

#Region "Form EventHandler"
    ''' <summary>
    ''' フォームロードイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MfpSleepSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The rows, editor values and change handlers are set up only here on Load, not in the
        ' constructor.
        Me.ObjectToGUI()
    End Sub
#End Region

#Region "ReviewSubItem"

    ''' <summary>
    ''' 設定一覧の反映
    ''' </summary>
    Public Function ReviewSubItem() As DataObject.Device.Common.CEnumDefine.EEditFlag
        ' The edit flag from myControl.ReviewSubItem is exposed to callers outside the form, with
        ' the same -1 argument used everywhere else in this class.
        Return Me.myControl.ReviewSubItem(-1)
    End Function

#End Region
End Class
End Namespace
