' Panel for editing the second fax line's settings: line setting, dial type, number of rings
' before receiving, and the line monitor sound switch. The constructor's myInit builds the
' CControl helper, styles the form, docks the four setting controls and prepares the list view. On
' Load, ObjectToGUI fills the controls from the device data, adds one list row per setting and
' only then attaches the DataChanged handlers. Choosing a row hides every setting control and asks
' myControl to show the one matching that row. GUIToObject copies the four values back into an
' admin-setting object supplied by the caller.
Imports System.Windows.Forms
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common.CConst
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine

Namespace GUI.MdiChild.AdminSetting.Fax
Public Class MfpMultiLineSetting
    Inherits AbstractMfpView

    '============================================================================
    ' Variable
    '============================================================================

#Region "Member"

    ''' <summary>
    ''' Created in myInit with the title taken from m_ParameterInfo.
    ''' </summary>
    Private myMessageBox As CMessageBox                         ' メッセージボックスクラス
    ''' <summary>
    ''' Shared helper that builds the list rows, shows the selected panel and handles data changes.
    ''' It is bound to this form, lstSetting and the DeviceDataB02 admin settings.
    ''' </summary>
    Private myControl As CControl                               ' コントロール管理クラス
    ''' <summary>
    ''' Handed to every CreateViewSubItem call and later indexed by the selected row number, so its
    ''' order must match the row order of lstSetting.
    ''' </summary>
    Private myTypeList() As TypeAdminSetting                             ' Type管理リスト

#End Region

    '============================================================================
    ' Construction
    '============================================================================

#Region "New"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, ByVal _DeviceInfo As DataObject.CDevice, _
        ByVal _ParameterInfo As CParameterInfo)
        ' myInit reads m_ParameterInfo and m_DeviceInfo, so the base class must already hold these
        ' arguments before it runs.
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' Form特有の初期化関数
        Call myInit()
    End Sub

#End Region

    '============================================================================
    ' Declare
    '============================================================================

#Region "コントロール状態設定"

    ''' <summary>
    ''' 右ペイン初期化関数
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub myInit()

        '初期化
        myMessageBox = New CMessageBox(m_ParameterInfo.MessageBoxTitle)
        ' Any member that uses myControl depends on this line running first.
        myControl = New CControl(Me, m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, Me.lstSetting, m_ParameterInfo, -1)

        '画面コンポーネントのスタイルを設定する
        CFormUtility.SetControlStyle(Me, Me.ToolTip1)

        ' パネルのタイトル
        CTitle.InitPanel(lblName, lblTitle_Acs, lblDetail)

        ' カスタムコントロールの初期化
        Call myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxMultiLineType, m_ParameterInfo)
        '各コントロールの初期化
        Call AllInitialize()

        ' リスト初期化
        Call myControl.InitListView(22, False)
    End Sub

#End Region

    '============================================================================
    ' Function And Method
    '============================================================================

#Region "初期表示"

    ''' <summary>
    ''' フォーム初期表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitForm()
        ' All rows are added between BeginUpdateListView and EndUpdateListView.
        With myControl
            'リストビュー編集開始宣言
            Call .BeginUpdateListView()

            'サブアイテムの生成
            Call .CreateViewSubItem("ColumnName_Line2Setting", TypeAdminSetting.ctlLine2Setting, myTypeList)
            ' The selection handler finds a row's panel by row index, so adding, removing or
            ' reordering these calls changes which control each row shows.
            Call .CreateViewSubItem("ColumnName_DialType", TypeAdminSetting.ctlDialType2nd, myTypeList)
            Call .CreateViewSubItem("ColumnName_NumberOfReceive", TypeAdminSetting.ctlNumberOfReceive2nd, myTypeList)
            Call .CreateViewSubItem("ColumnName_CircuitMonitorSound_Enable", TypeAdminSetting.ctlSoundEnable2nd, myTypeList)

            'リストビュー編集終了宣言
            Call .EndUpdateListView()
        End With
    End Sub

#End Region

#Region "データコピー"

    ''' <summary>
    ''' データコピー(オブジェクト→GUI)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ObjectToGUI()
        ' Values come from DeviceData, while myControl was built on DeviceDataB02. Each property
        ' read here has a matching write in GUIToObject, so the two methods must be changed
        ' together.
        With m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Fax.MultiLinesSetting
            ' Handlers are not attached until AddHandlerProcess runs below, so any DataChanged
            ' raised by these SetData calls does not reach DataChengedProcess.
            Call Me.ctlLine2Setting.SetData(.LineSetting.Line2Setting)
            Call Me.ctlDialType2nd.SetData(.CircuitParameter.DialType)
            Call Me.ctlNumberOfReceive2nd.SetData(.CircuitParameter.NumberOfReceive)
            Call Me.ctlSoundEnable2nd.SetData(.CircuitParameter.CircuitMonitorSound.IsEnable)
        End With
        '初期表示
        Call Me.InitForm()
        'イベントハンドラ追加処理
        Call Me.AddHandlerProcess()
    End Sub

    ''' <summary>
    ''' データコピー(GUI→オブジェクト)
    ''' </summary>
    ''' <param name="objDeviceAdminSetting"></param>
    ''' <remarks></remarks>
    Public Sub GUIToObject(ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)
        ' Writes into the object the caller passes in, not into m_DeviceInfo, so the caller
        ' decides where the edited values go.
        With objDeviceAdminSetting.PermanentSetting.Fax.MultiLinesSetting
            Call Me.ctlLine2Setting.GetData(.LineSetting.Line2Setting)
            Call Me.ctlDialType2nd.GetData(.CircuitParameter.DialType)
            Call Me.ctlNumberOfReceive2nd.GetData(.CircuitParameter.NumberOfReceive)
            Call Me.ctlSoundEnable2nd.GetData(.CircuitParameter.CircuitMonitorSound.IsEnable)
        End With
    End Sub

#End Region

#Region "Sub"

    ''' <summary>
    ''' 設定リストのonClick処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub lstSetting_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSetting.SelectedIndexChanged
        ' SelectedIndexChanged also fires when the selection is cleared. With zero selected items
        ' this check leaves the current panel as it is, and it keeps SelectedIndices(0) from
        ' throwing.
        If Me.lstSetting.SelectedIndices.Count > 0 Then
            'すべてのコントロールをオフ
            Me.AllOff()
            'コントロールオン
            Call myControl.VisibleTargetPanel(myTypeList(Me.lstSetting.SelectedIndices(0)))
        End If
    End Sub

    ''' <summary>
    ''' 全てのコントロールをオフにする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AllOff()
        ' All four controls fill the same area, so each one must be hidden here. A control missing
        ' from this list would stay visible under the newly selected one.
        Me.ctlLine2Setting.Visible = False
        Me.ctlDialType2nd.Visible = False
        Me.ctlNumberOfReceive2nd.Visible = False
        Me.ctlSoundEnable2nd.Visible = False
    End Sub

    ''' <summary>
    ''' フォーム初期化関数
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AllInitialize()
        ' 各コントロールのスタイル設定
        Me.ctlLine2Setting.Dock = DockStyle.Fill
        ' DockStyle.Fill gives each control the whole panel, so only the Visible flags managed by
        ' AllOff and VisibleTargetPanel decide which one is shown.
        Me.ctlDialType2nd.Dock = DockStyle.Fill
        Me.ctlNumberOfReceive2nd.Dock = DockStyle.Fill
        Me.ctlSoundEnable2nd.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' 各コントロールのイベントハンドラ追加処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddHandlerProcess()
        ' Called once from ObjectToGUI, so calling it again would attach each handler a second
        ' time.
        AddHandler Me.ctlLine2Setting.DataChanged, AddressOf ctlLine2Setting_DataChanged
        AddHandler Me.ctlDialType2nd.DataChanged, AddressOf Me.ctlDialType2nd_DataChanged
        AddHandler Me.ctlNumberOfReceive2nd.DataChanged, AddressOf Me.ctlNumberOfReceive2nd_DataChanged
        AddHandler Me.ctlSoundEnable2nd.DataChanged, AddressOf Me.ctlSoundEnable2nd_DataChanged
    End Sub

#Region "各コントロールイベント処理"

#Region "#2: 回線2通信設定 DataChanged"

    ''' <summary>
    ''' Each DataChanged handler passes its own TypeAdminSetting value, which tells the shared
    ''' DataChengedProcess which setting changed.
    ''' </summary>
    Private Sub ctlLine2Setting_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'データ変更処理
        myControl.DataChengedProcess(TypeAdminSetting.ctlLine2Setting, m_ParameterInfo, m_DeviceInfo)
    End Sub

#End Region

#Region "#5: 回線2回線モニター音の発信有無 DataChanged"

    ''' <summary>
    ''' Same pattern as the other handlers, tagged with the sound-enable setting.
    ''' </summary>
    Private Sub ctlSoundEnable2nd_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'データ変更処理
        myControl.DataChengedProcess(TypeAdminSetting.ctlSoundEnable2nd, m_ParameterInfo, m_DeviceInfo)
    End Sub

#End Region

#Region "#6: 回線2着信回数 DataChanged"

    ''' <summary>
    ''' Same pattern, tagged with the ring-count setting.
    ''' </summary>
    Private Sub ctlNumberOfReceive2nd_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'データ変更処理
        myControl.DataChengedProcess(TypeAdminSetting.ctlNumberOfReceive2nd, m_ParameterInfo, m_DeviceInfo)
    End Sub

#End Region

#Region "#7: 回線2ダイヤル方式 DataChanged"

    ''' <summary>
    ''' Same pattern, tagged with the dial-type setting.
    ''' </summary>
    Private Sub ctlDialType2nd_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'データ変更処理
        myControl.DataChengedProcess(TypeAdminSetting.ctlDialType2nd, m_ParameterInfo, m_DeviceInfo)
    End Sub

#End Region

#End Region

#End Region

#Region "Form Event"

    ''' <summary>
    ''' フォームLoad処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MfpAdminSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'オブジェクト→GUI 転送
        Call Me.ObjectToGUI()
    End Sub

#End Region

#Region "Public Method"

    ''' <summary>
    ''' Hands back myControl's edit flag, so callers can ask the panel for its edit state without
    ''' reaching into CControl.
    ''' </summary>
    Public Function ReviewSubItem() As EEditFlag
        Return myControl.ReviewSubItem(-1)
    End Function

#End Region


End Class
End Namespace
