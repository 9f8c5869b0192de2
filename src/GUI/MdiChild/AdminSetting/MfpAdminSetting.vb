' Shows a device's administrator settings as a list of six rows, each backed by one editor
' control, and copies values between the device data objects and those editors. The constructor
' builds the helpers and the list view through myInit. The Load event then fills the editors with
' ObjectToGUI, builds the list rows with InitForm, and only afterwards wires each editor's
' DataChanged to a handler that reports the matching TypeAdminSetting value to myControl.
' Selecting a row hides every editor and asks myControl to show the one mapped through myTypeList.
' GUIToObject and ReviewSubItem are the public calls for writing edits back and comparing them.
Imports FormUtility = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library.CFormUtility
Imports TreeNodeType = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.CGsLpPh20PluginTypes.FunctionTreeNodeType

Namespace GUI.MdiChild.AdminSetting

    ''' <summary>
    ''' Most methods work through myControl and through m_DeviceInfo and m_ParameterInfo from the
    ''' base view, so myControl must be created in the constructor before Load or any list event can
    ''' run.
    ''' </summary>
    Public Class MfpAdminSetting
        Inherits DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AbstractMfpView

#Region "クラス変数宣言"

        'メニュー・メッセージボックス制御用
        Private myMessageBox As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library.CMessageBox
        'コントロール制御用
        Private myControl As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common.CControl
        'コントロール固有オブジェクト列挙
        Private myTypeList() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common.CConst.TypeAdminSetting
#End Region

#Region "新規作成・プロパティ"
        '新規作成
        Public Sub New(ByVal _DeviceManagementInfo As DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement.CDeviceManagementInfo _
                     , ByVal _DeviceInfo As DRADEVIO.bt.psa.v2.DataObject.CDevice _
                     , ByVal _ParameterInfo As CParameterInfo)
            ' myInit reads m_ParameterInfo and m_DeviceInfo from the base view, so the base
            ' constructor has to run before it.
            MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

            InitializeComponent()

            ' myInit follows InitializeComponent because it passes lstSetting, ToolTip1, the title
            ' labels and the editor controls on, and those exist only once the designer code has
            ' run.
            myInit()

        End Sub

#End Region

#Region "初期化処理"
        Private Sub myInit()

            'MessageBox初期化
            myMessageBox = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library.CMessageBox(m_ParameterInfo.MessageBoxTitle)

            ' myControl is bound to this form, the list view and the admin-setting object under
            ' DeviceDataB02; the -1 here is the same value ReviewSubItem passes to myControl
            ' later.
            myControl = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common.CControl(Me, m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, lstSetting, m_ParameterInfo, -1)
            FormUtility.SetControlStyle(Me, Me.ToolTip1)
            DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.CTitle.InitPanel(Me.lblName, Me.lblTitle_Acs, Me.lblDetail)

            '初期表示列挙
            myControl.InitControl(TreeNodeType.AdminRootType, m_ParameterInfo)

            'すべてのモードのボタンの初期化
            Call AllInitialize()

            'リストビュー
            myControl.InitListView(22, False)
        End Sub

        ''' <summary>
        ''' Builds the list after ObjectToGUI has loaded the editors. The rows are added between
        ''' BeginUpdateListView and EndUpdateListView, so the list redraws once rather than per row.
        ''' </summary>
        Private Sub InitForm()
            With myControl
                '高速描画処理ON
                .BeginUpdateListView()
                'コントロール配置
                .CreateViewSubItem("ColumnName_DeviceName", Common.CConst.TypeAdminSetting.ctlDeviceName, myTypeList)
                ' The selection handler takes the row index as an index into myTypeList, so that
                ' array must hold one entry per row, in the same order as these calls.
                .CreateViewSubItem("ColumnName_SerialNumber", Common.CConst.TypeAdminSetting.ctlSerialNumber, myTypeList)
                .CreateViewSubItem("ColumnName_Location", Common.CConst.TypeAdminSetting.ctlLocation, myTypeList)
                .CreateViewSubItem("ColumnName_AdminName", Common.CConst.TypeAdminSetting.ctlAdminName, myTypeList)
                .CreateViewSubItem("ColumnName_AdminPhone", Common.CConst.TypeAdminSetting.ctlAdminPhone, myTypeList)
                .CreateViewSubItem("ColumnName_AdminEmail", Common.CConst.TypeAdminSetting.ctlAdminEmail, myTypeList)
                '高速描画処理OFF
                .EndUpdateListView()
            End With
        End Sub

#End Region

#Region "GUI - ObjectData設定処理"
        ''' --------------------------------------
        ''' <summary>
        ''' GUI表示処理 Main
        ''' </summary>
        ''' <remarks></remarks>
        ''' <history>
        ''' 2010/07/21 created
        ''' </history>
        ''' --------------------------------------
        Private Sub ObjectToGUI()

            ' Values come from m_DeviceInfo.DeviceData, not from the DeviceDataB02 object given to
            ' myControl in myInit. Device name and location come from the user contact record;
            ' serial number comes from the general info.
            With Me.m_DeviceInfo.DeviceData.DeviceAdminSetting

                ctlDeviceName.SetData(.DeviceDetailInfo.DeviceGeneralInfo.UserContanct.Name)
                ctlSerialNumber.SetData(.DeviceDetailInfo.DeviceGeneralInfo.SerialNumber)
                ctlLocation.SetData(.DeviceDetailInfo.DeviceGeneralInfo.UserContanct.Location)
                ' The administrator's name, internal phone and address all come from
                ' PermanentSetting.Admin, which GUIToObject writes back to in the same order.
                ctlAdminName.SetData(.PermanentSetting.Admin.Name)
                ctlAdminPhone.SetData(.PermanentSetting.Admin.InternalTelephone)
                ctlAdminEmail.SetData(.PermanentSetting.Admin.Address)

            End With
            '一覧初期化
            Call InitForm()

            ' Handlers are attached only after the SetData calls above. Any DataChanged raised
            ' while the first values are loaded therefore never reaches DataChengedProcess.
            Call AddHandlerProcess()

        End Sub

        ''' --------------------------------------
        ''' <summary>
        ''' GUI - ObjectData設定処理 Main
        ''' </summary>
        ''' <remarks></remarks>
        ''' <history>
        ''' 2010/08/13 created
        ''' </history>
        ''' --------------------------------------
        Public Sub GUIToObject(ByRef objDeviceAdminSetting As DRADEVIO.bt.psa.v2.DataObject.Device.CDeviceAdminSetting)

            ' Fills the caller's object field by field, using the same mapping as ObjectToGUI so
            ' that each value goes back where it was read from. Nothing here touches m_DeviceInfo,
            ' so the caller chooses the target object.
            With objDeviceAdminSetting

                ctlDeviceName.GetData(.DeviceDetailInfo.DeviceGeneralInfo.UserContanct.Name)
                ctlSerialNumber.GetData(.DeviceDetailInfo.DeviceGeneralInfo.SerialNumber)
                ctlLocation.GetData(.DeviceDetailInfo.DeviceGeneralInfo.UserContanct.Location)
                ctlAdminName.GetData(.PermanentSetting.Admin.Name)
                ctlAdminPhone.GetData(.PermanentSetting.Admin.InternalTelephone)
                ctlAdminEmail.GetData(.PermanentSetting.Admin.Address)

            End With

        End Sub


#End Region

#Region "イベント - Event"

        ''' --------------------------------------
        ''' <summary>
        ''' リストビューSelectedItemChangedイベント
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        ''' <history>
        ''' 2010/07/21 created
        ''' </history>
        ''' --------------------------------------
        Private Sub lstSetting_SelectedIndexChanged(ByVal sender As System.Object, _
                                                    ByVal e As System.EventArgs) Handles lstSetting.SelectedIndexChanged

            ' Clearing the selection gives a count of 0. In that case nothing changes and the
            ' editor shown last stays visible.
            If Me.lstSetting.SelectedIndices.Count > 0 Then
                '全てOFF
                Call AllOff()
                '対象パネル表示
                Call myControl.VisibleTargetPanel(Me.myTypeList(Me.lstSetting.SelectedIndices(0)))
            End If

        End Sub

        ''' --------------------------------------
        ''' <summary>
        ''' 全てのモード(ボタン)をOFFにする
        ''' </summary>
        ''' <remarks></remarks>
        ''' <history>
        ''' 2010/08/19 created
        ''' </history>
        ''' --------------------------------------
        Private Sub AllOff()
            ' Every editor is hidden first, so only the one VisibleTargetPanel shows remains on
            ' screen. Any new editor must be added to this list as well, or it will stay visible
            ' next to the chosen one.
            ctlDeviceName.Visible = False
            ctlSerialNumber.Visible = False
            ctlLocation.Visible = False
            ctlAdminName.Visible = False
            ctlAdminPhone.Visible = False
            ctlAdminEmail.Visible = False

        End Sub

        ''' --------------------------------------
        ''' <summary>
        ''' すべてのモードのボタンの初期化
        ''' </summary>
        ''' <remarks></remarks>
        ''' <history>
        ''' 2010/08/19 created
        ''' </history>
        ''' --------------------------------------
        Private Sub AllInitialize()
            'コントロール
            ctlDeviceName.Dock = DockStyle.Fill
            ' All six editors fill the same area and overlap, so which one the user sees depends
            ' entirely on the Visible flags set by AllOff and VisibleTargetPanel.
            ctlSerialNumber.Dock = DockStyle.Fill
            ctlLocation.Dock = DockStyle.Fill
            ctlAdminName.Dock = DockStyle.Fill
            ctlAdminPhone.Dock = DockStyle.Fill
            ctlAdminEmail.Dock = DockStyle.Fill
        End Sub

#Region "値変更イベント"
        ''' --------------------------------------
        ''' <summary>
        ''' 値変更イベント内部処理
        ''' </summary>
        ''' <remarks></remarks>
        ''' <history>
        ''' 2010/08/13 created
        ''' </history>
        ''' --------------------------------------
        Private Sub AddHandlerProcess()

            '値変更イベント
            AddHandler ctlDeviceName.DataChanged, AddressOf ctlDeviceName_DataChanged
            ' There is one handler per editor, and each must be paired with the handler that
            ' passes that editor's own TypeAdminSetting value.
            AddHandler ctlSerialNumber.DataChanged, AddressOf ctlSerialNumber_DataChanged
            AddHandler ctlLocation.DataChanged, AddressOf ctlLocation_DataChanged
            AddHandler ctlAdminName.DataChanged, AddressOf ctlAdminName_DataChanged
            AddHandler ctlAdminPhone.DataChanged, AddressOf ctlAdminPhone_DataChanged
            AddHandler ctlAdminEmail.DataChanged, AddressOf ctlAdminEmail_DataChanged

        End Sub

        ''---------------------------------------
        ''' <summary>
        ''' 値変更イベント
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        ''' <history>
        ''' 2010/08/13 created
        ''' </history>
        ''' --------------------------------------
        Private Sub ctlDeviceName_DataChanged(ByVal sender As Object, _
                                              ByVal e As System.EventArgs)

            ' All six handlers are identical apart from the TypeAdminSetting value. That value is
            ' the only thing that tells DataChengedProcess which field changed, along with the
            ' parameter and device info it needs.
            myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlDeviceName, m_ParameterInfo, m_DeviceInfo)

        End Sub

        ''' --------------------------------------
        ''' <summary>
        ''' 値変更イベント
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        ''' <history>
        ''' 2010/08/13 created
        ''' </history>
        ''' --------------------------------------
        Private Sub ctlSerialNumber_DataChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs)

            myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlSerialNumber, m_ParameterInfo, m_DeviceInfo)

        End Sub

        ''--------------------------------------
        ''' <summary>
        ''' 値変更イベント
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        ''' <history>
        ''' 2010/08/13 created
        ''' </history>
        ''' --------------------------------------
        Private Sub ctlLocation_DataChanged(ByVal sender As Object, _
                                            ByVal e As System.EventArgs)

            ' The location editor reports ctlLocation even though its value sits in the same
            ' UserContanct record as the device name.
            myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlLocation, m_ParameterInfo, m_DeviceInfo)

        End Sub

        ''--------------------------------------
        ''' <summary>
        ''' 値変更イベント
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        ''' <history>
        ''' 2010/08/13 created
        ''' </history>
        ''' --------------------------------------
        Private Sub ctlAdminName_DataChanged(ByVal sender As Object, _
                                             ByVal e As System.EventArgs)

            myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlAdminName, m_ParameterInfo, m_DeviceInfo)

        End Sub

        ''--------------------------------------
        ''' <summary>
        ''' 値変更イベント
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        ''' <history>
        ''' 2010/08/13 created
        ''' </history>
        ''' --------------------------------------
        Private Sub ctlAdminPhone_DataChanged(ByVal sender As Object, _
                                              ByVal e As System.EventArgs)

            myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlAdminPhone, m_ParameterInfo, m_DeviceInfo)

        End Sub

        ''--------------------------------------
        ''' <summary>
        ''' 値変更イベント
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        ''' <history>
        ''' 2010/08/13 created
        ''' </history>
        ''' --------------------------------------
        Private Sub ctlAdminEmail_DataChanged(ByVal sender As Object, _
                                              ByVal e As System.EventArgs)

            ' The e-mail editor maps to PermanentSetting.Admin.Address in both ObjectToGUI and
            ' GUIToObject, and this value identifies it to myControl.
            myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlAdminEmail, m_ParameterInfo, m_DeviceInfo)

        End Sub

#End Region
#End Region

#Region "イベント - Form Event"
        ''' <summary>
        ''' Loading waits for Load rather than the constructor, so the editors are filled only after
        ''' myInit has docked them and set up myControl and the list view.
        ''' </summary>
        Private Sub MfpAdminSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

            'データ設定
            Call ObjectToGUI()

        End Sub

#End Region

#Region "パッチ戻り処理"
        ''' --------------------------------------
        ''' <summary>
        ''' 編集項目が同一かを比較する。
        ''' </summary>
        ''' <remarks></remarks>
        ''' <history>
        ''' 2010/08/10 created
        ''' </history>
        ''' --------------------------------------
        Public Function ReviewSubItem() As DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag
            ' The comparison is left wholly to myControl, passing the same -1 used when it was
            ' built. The result is an EEditFlag for the edited items, and the form itself adds no
            ' checks.
            Return myControl.ReviewSubItem(-1)
        End Function
#End Region

    End Class
End Namespace
