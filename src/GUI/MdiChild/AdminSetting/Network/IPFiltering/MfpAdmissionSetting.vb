' Editing page for the IP-filtering admission settings: one enable switch and five start/end
' address ranges, each in its own sub-control and each listed as a row in lstSetting. Construction
' runs myInit, which builds the CControl helper, docks the six sub-controls, registers the list,
' and then calls ObjectToGUI to load values, build the rows, review them and attach DataChanged
' handlers. Selecting a row hides every sub-control and lets myControl show the one whose item
' type sits at that row's position in myTypeList. Edits reach myControl.DataChengedProcess through
' the DataChanged handlers. The host copies values back with GUIToObject or reloads them with
' ResetObjectToGUI.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl

Namespace GUI.MdiChild.AdminSetting.Network.IPFiltering
'=========================================================================
''' <summary>
''' クラス定義
''' </summary>
''' <remarks></remarks>
'=========================================================================
Public Class MfpAdmissionSetting
    Inherits AbstractMfpView

    '-------------------------------------------------------------------------------
    ' メンバ変数の定義
    '-------------------------------------------------------------------------------
    Private myMessageBox As CMessageBox                 'メッセージボックス

    ''' <summary>
    ''' Central helper that ties this form, lstSetting, the admin-setting object and the parameters
    ''' together; it is used for list building, panel switching, change processing and review, so it
    ''' must exist before any of those run.
    ''' </summary>
    Private myControl As CControl                       'コントロール基本クラス

    ''' <summary>
    ''' Item types read by lstSetting_SelectedIndexChanged using the selected row's position, so its
    ''' entries are expected to line up with the list rows built in InitForm.
    ''' </summary>
    Private myTypeList() As CConst.TypeAdminSetting     'リスト対応項目

#Region " 初期処理 "
    '-------------------------------------------------------------------------------
    ' [ 機能 ]  新しいインスタンスを生成します
    ' [ 備考 ]
    '-------------------------------------------------------------------------------
    Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, _
            ByVal _DeviceInfo As CDevice, _
            ByVal _ParameterInfo As CParameterInfo)
        ' The base call comes first because myInit reads m_ParameterInfo and m_DeviceInfo.
        ' InitializeComponent must precede myInit because myInit uses the designer controls.
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Call myInit()
    End Sub

    '-------------------------------------------------------------------------------
    ' [ 機能 ]  初期処理
    ' [ 備考 ]
    '-------------------------------------------------------------------------------
    Private Sub myInit()
        'ローカル変数定義
        myMessageBox = New CMessageBox(Me.m_ParameterInfo.MessageBoxTitle)                                  'メッセージボックス初期生成

        ' The helper is built around DeviceDataB02's admin setting, while ObjectToGUI displays
        ' values from DeviceData's admin setting.
        myControl = New CControl(Me, Me.m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, Me.lstSetting, Me.m_ParameterInfo, -1)    'コントロールクラス生成

        'コントロール初期設定
        CFormUtility.SetControlStyle(Me, Me.ToolTip1)                            'コントロールスタイル設定

        'パネルの結合
        CTitle.InitPanel(Me.lblName, Me.lblTitle_Acs, Me.lblDetail)     '3つのラベルをグループにまとめる

        'コントロール初期化
        myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterAdmissionType, Me.m_ParameterInfo)     'コントロールをリストに登録

        'サブアイテムコントロール初期化
        Call AllInitialize()

        'リストビュー初期化
        myControl.InitListView(22, False)

        'テキストチェンジイベント 制御用  "_Hdl"は、ハンドルを意味する
        Call ObjectToGUI()

    End Sub

#End Region

#Region "データ移送 - オブジェクト > GUI "
    ''' <summary>
    ''' Builds one list row per editable item, six in all, covering the enable switch and the five
    ''' ranges.
    ''' </summary>
    Private Sub InitForm()
        With myControl                                                  'コントロールグループ
            ' Suspends list redrawing so the six rows are added with a single repaint when
            ' EndUpdateListView runs.
            .BeginUpdateListView()                                      'リスト更新開始（一時停止）

            ' Each call pairs a column-name key with its item type.
            ' lstSetting_SelectedIndexChanged maps a selected row position through myTypeList, so
            ' reordering or inserting calls here must keep that mapping in step.
            .CreateViewSubItem("ColumnName_IPFilteringAdmissionEnable", CConst.TypeAdminSetting.ctlIPFilteringAdmissionEnable, myTypeList)
            .CreateViewSubItem("ColumnName_IPFilteringAdmissionRange1", CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange1, myTypeList)
            .CreateViewSubItem("ColumnName_IPFilteringAdmissionRange2", CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange2, myTypeList)
            .CreateViewSubItem("ColumnName_IPFilteringAdmissionRange3", CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange3, myTypeList)
            .CreateViewSubItem("ColumnName_IPFilteringAdmissionRange4", CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange4, myTypeList)
            .CreateViewSubItem("ColumnName_IPFilteringAdmissionRange5", CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange5, myTypeList)

            .EndUpdateListView()                                        'リスト更新再開
        End With
    End Sub
    '-------------------------------------------------------------------------------
    ' [ 機能 ]  DeviceInfoをコントロールに移し変える
    ' [ 備考 ]
    '-------------------------------------------------------------------------------
    Private Sub ObjectToGUI()
        ' The steps run in a fixed order: fill the controls, build the rows, apply the enable
        ' state, and review every row. Handlers are attached last, so any DataChanged raised while
        ' SetData fills the controls does not reach DataChengedProcess.
        Call Me.DispData(Me.m_DeviceInfo.DeviceData.DeviceAdminSetting)

        'リストビュー初期化
        Call Me.InitForm()
        '選択項目による制御
        Call SetControlEnable(ctlIPFilteringAdmissionEnable.chkData_Acs.Checked)
        'サブアイテムをレビューする
        Call myControl.ReviewSubItem(-1)    'すべて対象とする

        'コントロールイベントセット
        Call AddHandlerProcess()
    End Sub
    '-------------------------------------------------------------------------------
    ' [ 機能 ]  オブジェクトをコントロールに再設定する
    ' [ 備考 ]
    '-------------------------------------------------------------------------------
    Public Sub ResetObjectToGUI(ByVal objDeviceAdminSetting As Device.CDeviceAdminSetting)

        'コントロールイベントを一度解除する
        Call RemoveHandlerProcess()

        'データセット
        Call Me.DispData(objDeviceAdminSetting)

        'コントロールイベントを再登録する
        Call AddHandlerProcess()

    End Sub
    '-------------------------------------------------------------------------------
    ' [ 機能 ]  オブジェクトをコントロールに移し変える
    ' [ 備考 ]
    '-------------------------------------------------------------------------------
    Private Sub DispData(ByVal objDeviceAdminSetting As Device.CDeviceAdminSetting)
        ' ResetObjectToGUI wraps this method between RemoveHandlerProcess and AddHandlerProcess
        ' for the same reason ObjectToGUI attaches handlers only after it.
        Dim objAdmission As Device.AdminSetting.Network.Parameter.CAdmission

        ' A Nothing anywhere along NetworkSetting.IPFiltering.Admission throws
        ' NullReferenceException before any control is changed.
        objAdmission = objDeviceAdminSetting.NetworkSetting.IPFiltering.Admission

        '使用機能登録
        With objAdmission
            Me.ctlIPFilteringAdmissionEnable.SetData(.IsEnable)         'IPフィルタリング（許可）を有効にする
        End With

        Dim i As Integer
        ' Range slots are fixed at five and keyed by the strings "1" to "5". For example, i = 3
        ' looks up "3" and fills ctlIPFilteringAdmissionRange3. A sixth range would need a new
        ' Case here and in GUIToObject, plus a new control, list row and handler pair.
        For i = 1 To 5
            Dim ipRangeItem As Device.AdminSetting.Network.Parameter.CFilteringAddressRange
            With objAdmission
                ' If the lookup returns Nothing, reading StartAddress in the With block below
                ' throws NullReferenceException.
                ipRangeItem = .GetItemByIndex(i.ToString)
            End With
            With ipRangeItem
                ' The loop index is mapped to a control here because the five range controls are
                ' separate designer fields rather than an array.
                Select Case i
                    Case 1
                        ctlIPFilteringAdmissionRange1.SetData(.StartAddress, .EndAddress)
                    Case 2
                        ctlIPFilteringAdmissionRange2.SetData(.StartAddress, .EndAddress)
                    Case 3
                        ctlIPFilteringAdmissionRange3.SetData(.StartAddress, .EndAddress)
                    Case 4
                        ctlIPFilteringAdmissionRange4.SetData(.StartAddress, .EndAddress)
                    Case 5
                        ctlIPFilteringAdmissionRange5.SetData(.StartAddress, .EndAddress)
                End Select
            End With
            ipRangeItem = Nothing
        Next
        objAdmission = Nothing
    End Sub
#End Region

#Region "データ移送 - GUI > オブジェクト "
    '-------------------------------------------------------------------------------
    ' [ 機能 ]  コントロールをオブジェクトに移し変える
    ' [ 備考 ]
    '-------------------------------------------------------------------------------
    Public Sub GUIToObject(ByRef objDeviceAdminSetting As Device.CDeviceAdminSetting)
        Dim objAdmission As Device.AdminSetting.Network.Parameter.CAdmission

        ' Values are written into the Admission object reached through the argument.
        ' objDeviceAdminSetting itself is never reassigned, so passing it ByRef does not change
        ' the caller's variable.
        objAdmission = objDeviceAdminSetting.NetworkSetting.IPFiltering.Admission

        '使用機能登録
        With objAdmission
            ' If GetData's parameter is ByRef, VB copies the property value in, lets GetData
            ' overwrite it, and then writes it back through the property setter after the call.
            Me.ctlIPFilteringAdmissionEnable.GetData(.IsEnable)         'IPフィルタリング（許可）を有効にする
        End With

        Dim i As Integer
        For i = 1 To 5
            Dim ipRangeItem As Device.AdminSetting.Network.Parameter.CFilteringAddressRange
            With objAdmission
                ' Uses the same "1" to "5" keys as DispData, so object slot n round-trips with
                ' ctlIPFilteringAdmissionRangen.
                ipRangeItem = .GetItemByIndex(i.ToString)
            End With
            With ipRangeItem
                Select Case i
                    Case 1
                        ' As with the enable flag, StartAddress and EndAddress reach the object
                        ' only through the values GetData hands back for these property arguments.
                        ctlIPFilteringAdmissionRange1.GetData(.StartAddress, .EndAddress)
                    Case 2
                        ctlIPFilteringAdmissionRange2.GetData(.StartAddress, .EndAddress)
                    Case 3
                        ctlIPFilteringAdmissionRange3.GetData(.StartAddress, .EndAddress)
                    Case 4
                        ctlIPFilteringAdmissionRange4.GetData(.StartAddress, .EndAddress)
                    Case 5
                        ctlIPFilteringAdmissionRange5.GetData(.StartAddress, .EndAddress)
                End Select
            End With
            ipRangeItem = Nothing
        Next
        'オブジェクトの破棄
        objAdmission = Nothing

    End Sub

#End Region

#Region " モード選択処理 "
    '-------------------------------------------------------------------------------
    ' [ 機能 ]  リストクリック
    ' [ 備考 ]
    '-------------------------------------------------------------------------------
    Private Sub lstSetting_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSetting.SelectedIndexChanged
        'モードによる画面遷移
        If Me.lstSetting.SelectedIndices.Count > 0 Then
            'すべてOFF
            Call Me.AllOff()

            'パネルを表示する
            myControl.VisibleTargetPanel(myTypeList(Me.lstSetting.SelectedIndices.Item(0)))

        End If
    End Sub
#End Region

#Region " コントロール制御処理 "
    '-------------------------------------------------------------------------------
    ' [ 機能 ]  コントロールの使用可・不可を設定する
    ' [ 備考 ]
    '-------------------------------------------------------------------------------
    Private Sub SetControlEnable(ByVal blnEnable As Boolean)

    End Sub

    ''' <summary>
    ''' Hides all six sub-controls before myControl.VisibleTargetPanel reveals the selected one. Any
    ''' sub-control added to the page must also be hidden here, or it could stay visible behind
    ''' another.
    ''' </summary>
    Private Sub AllOff()
        Me.ctlIPFilteringAdmissionEnable.Visible = False
        Me.ctlIPFilteringAdmissionRange1.Visible = False
        Me.ctlIPFilteringAdmissionRange2.Visible = False
        Me.ctlIPFilteringAdmissionRange3.Visible = False
        Me.ctlIPFilteringAdmissionRange4.Visible = False
        Me.ctlIPFilteringAdmissionRange5.Visible = False

    End Sub

    ''' <summary>
    ''' Runs before InitListView and ObjectToGUI so every sub-control already fills its parent when
    ''' it is first shown.
    ''' </summary>
    Private Sub AllInitialize()

        'ホストタイプ
        Me.ctlIPFilteringAdmissionEnable.Dock = DockStyle.Fill
        ' All range controls get the same docking as the enable switch, so whichever one
        ' VisibleTargetPanel shows fills the space.
        Me.ctlIPFilteringAdmissionRange1.Dock = DockStyle.Fill
        Me.ctlIPFilteringAdmissionRange2.Dock = DockStyle.Fill
        Me.ctlIPFilteringAdmissionRange3.Dock = DockStyle.Fill
        Me.ctlIPFilteringAdmissionRange4.Dock = DockStyle.Fill
        Me.ctlIPFilteringAdmissionRange5.Dock = DockStyle.Fill

    End Sub

#End Region

#Region " イベントハンドラー登録／解除処理 "
    '-------------------------------------------------------------------------------
    ' [ 機能 ]  イベントハンドラー
    ' [ 備考 ]
    '-------------------------------------------------------------------------------
    Private Sub AddHandlerProcess()
        '登録
        AddHandler Me.ctlIPFilteringAdmissionEnable.DataChanged, AddressOf ctlIPFilteringAdmissionEnable_DataChanged

        ' Each AddHandler here must stay paired with a RemoveHandler in RemoveHandlerProcess.
        ' Calling AddHandlerProcess twice without removing first would run every handler twice per
        ' change.
        AddHandler Me.ctlIPFilteringAdmissionRange1.DataChanged, AddressOf ctlIPFilteringAdmissionRange1_DataChanged

        AddHandler Me.ctlIPFilteringAdmissionRange2.DataChanged, AddressOf ctlIPFilteringAdmissionRange2_DataChanged

        AddHandler Me.ctlIPFilteringAdmissionRange3.DataChanged, AddressOf ctlIPFilteringAdmissionRange3_DataChanged

        AddHandler Me.ctlIPFilteringAdmissionRange4.DataChanged, AddressOf ctlIPFilteringAdmissionRange4_DataChanged

        AddHandler Me.ctlIPFilteringAdmissionRange5.DataChanged, AddressOf ctlIPFilteringAdmissionRange5_DataChanged

    End Sub
    '-------------------------------------------------------------------------------
    ' [ 機能 ]  イベントハンドラー
    ' [ 備考 ]
    '-------------------------------------------------------------------------------
    Private Sub RemoveHandlerProcess()
        '解除
        RemoveHandler Me.ctlIPFilteringAdmissionEnable.DataChanged, AddressOf ctlIPFilteringAdmissionEnable_DataChanged

        ' RemoveHandler matches by event and method, so it detaches the delegate AddHandlerProcess
        ' attached. Removing one that is not attached does nothing.
        RemoveHandler Me.ctlIPFilteringAdmissionRange1.DataChanged, AddressOf ctlIPFilteringAdmissionRange1_DataChanged

        RemoveHandler Me.ctlIPFilteringAdmissionRange2.DataChanged, AddressOf ctlIPFilteringAdmissionRange2_DataChanged

        RemoveHandler Me.ctlIPFilteringAdmissionRange3.DataChanged, AddressOf ctlIPFilteringAdmissionRange3_DataChanged

        RemoveHandler Me.ctlIPFilteringAdmissionRange4.DataChanged, AddressOf ctlIPFilteringAdmissionRange4_DataChanged

        RemoveHandler Me.ctlIPFilteringAdmissionRange5.DataChanged, AddressOf ctlIPFilteringAdmissionRange5_DataChanged

    End Sub

#End Region

#Region " 各コントロールイベント処理（データ変更）"
    ''' <summary>
    ''' Unlike the range handlers, this one reapplies the enable state from the checkbox before the
    ''' common change processing runs.
    ''' </summary>
    Private Sub ctlIPFilteringAdmissionEnable_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'コントロールの使用可・不可を設定する
        Me.SetControlEnable(ctlIPFilteringAdmissionEnable.chkData_Acs.Checked)
        'データ変更共通処理
        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlIPFilteringAdmissionEnable, Me.m_ParameterInfo, m_DeviceInfo)
    End Sub
    ''' <summary>
    ''' Each range handler differs only in the item type it passes, which is how DataChengedProcess
    ''' learns which row changed, together with the current parameter and device info.
    ''' </summary>
    Private Sub ctlIPFilteringAdmissionRange1_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'データ変更共通処理
        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange1, Me.m_ParameterInfo, m_DeviceInfo)
    End Sub
    Private Sub ctlIPFilteringAdmissionRange2_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'データ変更共通処理
        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange2, Me.m_ParameterInfo, m_DeviceInfo)
    End Sub
    Private Sub ctlIPFilteringAdmissionRange3_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'データ変更共通処理
        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange3, Me.m_ParameterInfo, m_DeviceInfo)
    End Sub
    Private Sub ctlIPFilteringAdmissionRange4_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'データ変更共通処理
        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange4, Me.m_ParameterInfo, m_DeviceInfo)
    End Sub
    Private Sub ctlIPFilteringAdmissionRange5_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'データ変更共通処理
        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange5, Me.m_ParameterInfo, m_DeviceInfo)
    End Sub
    Private Sub MfpIpFilterringAdmission_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
#End Region

    ''' <summary>
    ''' Lets the host read the combined edit flag for every row without reaching into myControl. It
    ''' can be called only after construction, because myControl is created in myInit.
    ''' </summary>
    Public Function ReviewSubItem() As Device.Common.CEnumDefine.EEditFlag

        ' Uses the same all-rows argument as ObjectToGUI, so the flag returned covers the enable
        ' switch and all five ranges.
        Return Me.myControl.ReviewSubItem(-1)

    End Function
End Class
End Namespace
