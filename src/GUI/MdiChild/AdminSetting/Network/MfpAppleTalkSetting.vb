' A settings page for a device's AppleTalk options: an enable switch, a printer name and a zone.
' The constructor builds a CControl helper around the settings list, and the page's Load event
' runs ObjectToGUI. ObjectToGUI copies the device's AppleTalk values into the three edit controls,
' fills the list, and only then attaches the change handlers. Choosing a list row hides all three
' edit controls and asks the helper to show the one for that row. GUIToObject copies the edited
' values back into a settings object supplied by the caller.
Option Strict On
Option Explicit On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common

#Region "クラス定義"
Namespace GUI.MdiChild.AdminSetting.Network
    Partial Public Class MfpAppleTalkSetting

#Region "メンバー変数定義"
        ''' <summary>
        ''' Created in myInit with the dialog title taken from the parameter info; nothing else in
        ''' this page uses it.
        ''' </summary>
        Private myMessageBox As CMessageBox
        ''' <summary>
        ''' Shared helper that owns the list view and panel switching; every list, visibility and
        ''' change-notification step goes through it, so it must exist before Load runs.
        ''' </summary>
        Private myControl As CControl
        ''' <summary>
        ''' Lookup from list row position to setting type. The selection handler uses the selected
        ''' row index directly as an index here, so rows and entries must stay in the same order.
        ''' </summary>
        Private myTypeList() As CConst.TypeAdminSetting
#End Region

#Region "コンストラクタ定義"
        Public Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, _
                       ByVal _DeviceInfo As CDevice, ByVal _ParameterInfo As CParameterInfo)

            ' The base constructor must run first, because myInit reads m_ParameterInfo and
            ' m_DeviceInfo, which it supplies.
            MyBase.new(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
            Me.InitializeComponent()

            ' Runs after InitializeComponent because it uses designer-created controls such as
            ' lstSetting, lblName and ToolTip1.
            Call myInit()
        End Sub
#End Region

        Private Sub myInit()
            Me.myMessageBox = New CMessageBox(MyBase.m_ParameterInfo.MessageBoxTitle)

            ' The helper is bound to DeviceDataB02's admin settings, while ObjectToGUI reads its
            ' starting values from DeviceData.
            myControl = New CControl(Me, _
                                     MyBase.m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, lstSetting, _
                                     MyBase.m_ParameterInfo, -1)

            'コントロールのスタイル設定
            CFormUtility.SetControlStyle(Me, ToolTip1)

            'TITLE
            CTitle.InitPanel(Me.lblName, Me.lblTitle_Acs, Me.lblDetail)

            'コントロール用の初期化データ設定 
            myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAppleTalkType, MyBase.m_ParameterInfo)

            'コントロール初期設定
            Call AllInitialize()

            'データの項数とスペースの項数を加える
            myControl.InitListView(22, False)

            ' Runs after CTitle.InitPanel so the text box shows the label text as that call left
            ' it.
            Me.txtTitle.Text = CStr(Me.lblName.Text)
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   GUI更新処理
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Private Sub InitForm()

            'リストビュー更新開始()
            With myControl
                ' Each CreateViewSubItem call adds one setting row: enable, then printer name,
                ' then zone. This order sets the row positions that the selection handler maps
                ' through myTypeList.
                .BeginUpdateListView()

                '設定値リストの作成
                .CreateViewSubItem("ColumnName_AppleTalkEnable", CConst.TypeAdminSetting.ctlAppleTalkEnable, myTypeList)
                '設定値リストの作成
                .CreateViewSubItem("ColumnName_AppleTalkPrinterName", CConst.TypeAdminSetting.ctlAppleTalkPrinterName, myTypeList)
                .CreateViewSubItem("ColumnName_AppleTalkZone", CConst.TypeAdminSetting.ctlAppleTalkZone, myTypeList)


                'リストビュー更新終了()
                .EndUpdateListView()
            End With

        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   コンポーネントの設定
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Private Sub ObjectToGUI()
            ' Reads the device's current values; this is the only source of the controls' starting
            ' state.
            Dim objAppleTalk As CAppleTalk = Me.m_DeviceInfo.DeviceData.DeviceAdminSetting.NetworkSetting.AppleTalk

            '設定をコントロールに設定する
            Me.ctlAppleTalkEnable.SetData(objAppleTalk.IsEnable)
            Me.ctlAppleTalkPrinterName.SetData(objAppleTalk.PrinterName)
            Me.ctlAppleTalkZone.SetData(objAppleTalk.Zone.Desired)
            ' Clears only the local variable; the AppleTalk object is still part of the device
            ' settings.
            objAppleTalk = Nothing

            'リストビュー更新開始()
            Call InitForm()

            '操作可能チェック()
            SetControlEnable(ctlAppleTalkEnable.chkData_Acs.Checked)

            'サブアイテム設定()
            myControl.ReviewSubItem(-1)

            'ハンドラ処理追加()
            Call AddHandlerProcess()
        End Sub

        ''' <summary>
        ''' Mirror of ObjectToGUI for the same three fields, but it writes into whichever admin
        ''' setting the caller passes rather than into m_DeviceInfo.
        ''' </summary>
        Public Sub GUIToObject(ByRef objDeviceAdminSetting As CDeviceAdminSetting)
            Dim objAppleTalk As CAppleTalk = objDeviceAdminSetting.NetworkSetting.AppleTalk


            Me.ctlAppleTalkEnable.GetData(objAppleTalk.IsEnable)
            Me.ctlAppleTalkPrinterName.GetData(objAppleTalk.PrinterName)
            Me.ctlAppleTalkZone.GetData(objAppleTalk.Zone.Desired)
            ' Only drops the local reference; the caller's settings object keeps the AppleTalk
            ' section.
            objAppleTalk = Nothing

        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   設定リスト選択チェンジイベント
        ''' </summary>
        ''' <param name="sender">イベント発生元オブジェクト</param>
        ''' <param name="e">イベント引数</param>
        ''' -----------------------------------------------------------------------------
        Private Sub lstSetting_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles lstSetting.SelectedIndexChanged

            ' A ListView also raises SelectedIndexChanged when the selection is cleared, so with
            ' no row selected the currently shown control is left as it is.
            If Me.lstSetting.SelectedIndices.Count > 0 Then
                'すべて非表示()
                AllOff()
                '選択コントロール表示()
                myControl.VisibleTargetPanel(myTypeList(lstSetting.SelectedIndices(0)))
            End If
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   コンポーネントの操作可否設定
        ''' </summary>
        ''' <param name="blnEnable"></param>
        ''' -----------------------------------------------------------------------------
        Private Sub SetControlEnable(ByVal blnEnable As Boolean)
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   設定コントロール非表示()
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Private Sub AllOff()
            'すべて非表示
            Me.ctlAppleTalkEnable.Visible = False
            ' Hides every edit control so that only the one chosen by VisibleTargetPanel remains
            ' visible.
            Me.ctlAppleTalkPrinterName.Visible = False
            Me.ctlAppleTalkZone.Visible = False
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   設定コントロール初期化()
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Private Sub AllInitialize()
            'コントロール初期設定()

            'すべて更新
            '親コントロールの最大化
            Me.ctlAppleTalkEnable.Dock = DockStyle.Fill
            ' All three controls fill their container, so whichever one is made visible takes the
            ' whole area without extra layout work.
            Me.ctlAppleTalkPrinterName.Dock = DockStyle.Fill
            Me.ctlAppleTalkZone.Dock = DockStyle.Fill
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   ハンドラ処理追加()
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Private Sub AddHandlerProcess()
            ' Attached at the end of ObjectToGUI, after SetData has loaded the starting values.
            ' Any change event raised during that loading therefore never reaches the
            ' DataChengedProcess calls. ObjectToGUI attaches again each time it runs.
            AddHandler Me.ctlAppleTalkEnable.DataChanged, AddressOf ctlAppleTalkEnable_DataChanged
            AddHandler Me.ctlAppleTalkPrinterName.DataChanged, AddressOf ctlAppleTalkPrinterName_DataChanged
            AddHandler Me.ctlAppleTalkZone.DataChanged, AddressOf ctlAppleTalkZone_DataChanged
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   AppleTalk 設定
        ''' </summary>
        ''' <param name="sender">イベント発生元オブジェクト</param>
        ''' <param name="e">イベント引数</param>
        ''' -----------------------------------------------------------------------------
        Private Sub ctlAppleTalkEnable_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' The enable state is applied before the change is reported, so the checkbox value is
            ' handled first and DataChengedProcess runs after it.
            SetControlEnable(ctlAppleTalkEnable.chkData_Acs.Checked)
            ' Reports to the helper which setting changed, together with the parameter and device
            ' info, so the helper can handle that row.
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlAppleTalkEnable, Me.m_ParameterInfo, Me.m_DeviceInfo)
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   AppleTalk プリンタ名
        ''' </summary>
        ''' <param name="sender">イベント発生元オブジェクト</param>
        ''' <param name="e">イベント引数</param>
        ''' -----------------------------------------------------------------------------
        Private Sub ctlAppleTalkPrinterName_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' Only the printer name row is reported; no other controls are affected by this
            ' change.
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlAppleTalkPrinterName, Me.m_ParameterInfo, Me.m_DeviceInfo)
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   AppleTalk ゾーン名
        ''' </summary>
        ''' <param name="sender">イベント発生元オブジェクト</param>
        ''' <param name="e">イベント引数</param>
        ''' -----------------------------------------------------------------------------
        Private Sub ctlAppleTalkZone_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' Reports the zone change in the same way as the other two handlers; the zone value
            ' itself is read later by GUIToObject.
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlAppleTalkZone, Me.m_ParameterInfo, Me.m_DeviceInfo)
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''   Loadイベントデリゲート
        ''' </summary>
        '''  <param name="sender">イベント発生元オブジェクト</param>
        ''' <param name="e">イベント引数</param>
        ''' -----------------------------------------------------------------------------
        Private Sub MfpAppleTalkSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            'GUI更新()
            Call ObjectToGUI()
        End Sub

        ''' <summary>
        ''' Lets callers outside this page get the helper's edit state through the same
        ''' ReviewSubItem(-1) call that ObjectToGUI makes after loading.
        ''' </summary>
        Public Function ReviewSubItem() As CEnumDefine.EEditFlag

            Return Me.myControl.ReviewSubItem(-1)

        End Function

    End Class
End Namespace
#End Region
