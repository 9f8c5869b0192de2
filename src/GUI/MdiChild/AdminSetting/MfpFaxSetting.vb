' Shows a device's permanent fax settings as a list of thirteen rows and lets them be edited, one
' row to one docked sub-panel. The constructor builds the shared CControl helper and docks every
' panel. On Load, ObjectToGUI copies the device's fax data into the panels, builds the list rows
' and only then attaches the change handlers. Choosing a row hides every panel and shows the one
' for that row, and each panel edit is passed on to CControl.DataChengedProcess. Callers read the
' edited values back through GUIToObject and the edit state through ReviewSubItem.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports System.Windows.Forms
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common

Namespace GUI.MdiChild.AdminSetting
    ''' <summary>
    ''' Fax page of the admin settings view; the device, device-management and parameter data it
    ''' works on come from AbstractMfpView as m_DeviceInfo and m_ParameterInfo.
    ''' </summary>
    Public Class MfpFaxSetting
        Inherits AbstractMfpView

        ''' <summary>
        ''' Built from the parameter set's message box title in myInit; the code shown never calls
        ''' it.
        ''' </summary>
        Private myMessageBox As CMessageBox
        ''' <summary>
        ''' Shared helper that owns the list view, the panel switching, the change processing and
        ''' the edit review; every list and change operation in this class goes through it.
        ''' </summary>
        Private myControl As CControl
        ''' <summary>
        ''' Its only uses are being passed to each CreateViewSubItem call in InitForm and being
        ''' indexed by the selected row position, so the row order built in InitForm decides which
        ''' setting type each row stands for.
        ''' </summary>
        Private myTypeList() As CConst.TypeAdminSetting

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="_DeviceManagementInfo">デバイス管理情報</param>
        ''' <param name="_DeviceInfo">デバイス情報</param>
        ''' <param name="_ParameterInfo">親超えパラメーターセットクラス</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, _
                       ByVal _DeviceInfo As CDevice, _
                       ByVal _ParameterInfo As CParameterInfo)

            ' The base constructor runs first so that m_DeviceInfo and m_ParameterInfo are ready,
            ' and InitializeComponent runs next so that lstSetting, ToolTip1, the labels and the
            ' panels exist. myInit reads all of these, so it must come last.
            MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
            InitializeComponent()
            myInit()
        End Sub

        ''' <summary>
        ''' Builds the helpers and the static layout; it needs no device values to be loaded yet,
        ''' since those are read only on Load.
        ''' </summary>
        Private Sub myInit()
            myMessageBox = New CMessageBox(m_ParameterInfo.MessageBoxTitle)
            ' The helper is bound to the admin setting of DeviceDataB02 and to lstSetting; the -1
            ' is passed through as it stands.
            myControl = New CControl(Me, m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, lstSetting, m_ParameterInfo, -1)
            CFormUtility.SetControlStyle(Me, ToolTip1)
            UserComponent.CTitle.InitPanel(lblName, lblTitle_Acs, lblDetail)
            ' Registers this page with the helper as the admin fax root node before the panels are
            ' docked and the list view is set up.
            myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxRootType, m_ParameterInfo)                        '共通クラスの初期処理
            AllInitialize() 'subUserControlとの紐付
            myControl.InitListView(22, False)
        End Sub

        ''' <summary>
        ''' Adds the thirteen list rows, one per panel, between BeginUpdateListView and
        ''' EndUpdateListView so the list is updated as one batch. Each call pairs a column-name key
        ''' with its setting type and hands on myTypeList, and the order of the calls is the row
        ''' order.
        ''' </summary>
        Private Sub InitForm()
            With myControl
                .BeginUpdateListView()
                .CreateViewSubItem("ColumnName_AdminFaxID", _
                                   CConst.TypeAdminSetting.ctlFaxID, myTypeList)
                .CreateViewSubItem("ColumnName_AdminFaxIdName", _
                                   CConst.TypeAdminSetting.ctlFaxIdName, myTypeList)
                .CreateViewSubItem("ColumnName_AdminTtiInfo", _
                                   CConst.TypeAdminSetting.ctlTtiInfo, myTypeList)
                .CreateViewSubItem("ColumnName_AdminRtiInfo", _
                                   CConst.TypeAdminSetting.ctlRtiInfo, myTypeList)
                .CreateViewSubItem("ColumnName_AdminDialType", _
                                   CConst.TypeAdminSetting.ctlDialType, myTypeList)
                .CreateViewSubItem("ColumnName_AdminReceiveType", _
                                   CConst.TypeAdminSetting.ctlReceiveType, myTypeList)
                .CreateViewSubItem("ColumnName_AdminNumberOfReceive", _
                                   CConst.TypeAdminSetting.ctlNumberOfReceive, myTypeList)
                .CreateViewSubItem("ColumnName_AdminNumberOfRedial", _
                                   CConst.TypeAdminSetting.ctlNumberOfRedial, myTypeList)
                .CreateViewSubItem("ColumnName_AdminIntervalOfRedial", _
                                   CConst.TypeAdminSetting.ctlIntervalOfRedial, myTypeList)
                .CreateViewSubItem("ColumnName_AdminAutoCircuitChange", _
                                   CConst.TypeAdminSetting.ctlAutoCircuitChange, myTypeList)
                .CreateViewSubItem("ColumnName_AdminAnsweringDevice", _
                                   CConst.TypeAdminSetting.ctlAnsweringDevice, myTypeList)
                .CreateViewSubItem("ColumnName_AdminSoundEnable", _
                                   CConst.TypeAdminSetting.ctlSoundEnable, myTypeList)
                .CreateViewSubItem("ColumnName_AdminSoundVolume", _
                                   CConst.TypeAdminSetting.ctlSoundVolume, myTypeList)
                .EndUpdateListView()
            End With
        End Sub

        ''' <summary>
        ''' Runs once from the Load handler. Every panel is filled from PermanentSetting.Fax first,
        ''' then the rows are built, then the handlers are attached. Because the handlers come last,
        ''' any DataChanged raised while SetData loads the first values reaches no handler and is
        ''' not treated as a user edit.
        ''' </summary>
        Private Sub ObjectToGUI()
            With m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Fax
                Me.ctlFaxID.SetData(.FaxID.ID)
                Me.ctlFaxIdName.SetData(.FaxID.Name)
                Me.ctlTtiInfo.SetData(.Information.Tti)
                Me.ctlRtiInfo.SetData(.Information.Rti)
                Me.ctlDialType.SetData(.CircuitParameter.DialType)
                Me.ctlReceiveType.SetData(.CircuitParameter.ReceiveType)
                Me.ctlNumberOfReceive.SetData(.CircuitParameter.NumberOfReceive)
                Me.ctlNumberOfRedial.SetData(.CircuitParameter.NumberOfReDial)
                Me.ctlIntervalOfRedial.SetData(.CircuitParameter.IntervalOfReDial)
                ' The auto circuit change panel carries two values, the on/off flag and the outer
                ' telephone setting.
                Me.ctlAutoCircuitChange.SetData(.CircuitParameter.IsAutoCircuitChange, .CircuitParameter.OuterTelephone)
                Me.ctlAnsweringDevice.SetData(.CircuitParameter.IsAnsweringDevice)
                Me.ctlSoundEnable.SetData(.CircuitParameter.CircuitMonitorSound.IsEnable)
                Me.ctlSoundVolume.SetData(.CircuitParameter.CircuitMonitorSound.Volume)
            End With
            InitForm()
            AddHandlerProcess()
        End Sub

        ''' <summary>
        ''' Mirrors ObjectToGUI field for field. Each panel's GetData is handed the matching member
        ''' of the caller's admin setting object, so the panel-to-field pairs here must stay the
        ''' same as in ObjectToGUI. It reads from the panels only and does not touch m_DeviceInfo.
        ''' </summary>
        Public Sub GUIToObject(ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)
            With objDeviceAdminSetting.PermanentSetting.Fax
                Me.ctlFaxID.GetData(.FaxID.ID)
                Me.ctlFaxIdName.GetData(.FaxID.Name)
                Me.ctlTtiInfo.GetData(.Information.Tti)
                Me.ctlRtiInfo.GetData(.Information.Rti)
                Me.ctlDialType.GetData(.CircuitParameter.DialType)
                Me.ctlReceiveType.GetData(.CircuitParameter.ReceiveType)
                Me.ctlNumberOfReceive.GetData(.CircuitParameter.NumberOfReceive)
                Me.ctlNumberOfRedial.GetData(.CircuitParameter.NumberOfReDial)
                Me.ctlIntervalOfRedial.GetData(.CircuitParameter.IntervalOfReDial)
                Me.ctlAutoCircuitChange.GetData(.CircuitParameter.IsAutoCircuitChange, .CircuitParameter.OuterTelephone)
                Me.ctlAnsweringDevice.GetData(.CircuitParameter.IsAnsweringDevice)
                Me.ctlSoundEnable.GetData(.CircuitParameter.CircuitMonitorSound.IsEnable)
                Me.ctlSoundVolume.GetData(.CircuitParameter.CircuitMonitorSound.Volume)
            End With
        End Sub

        ''' <summary>
        ''' The guard skips events that leave no row selected, so the current panel stays on screen.
        ''' Otherwise every panel is hidden and the helper shows the one for the type at the
        ''' selected row's position. For example, selecting the first row shows the panel for
        ''' myTypeList(0).
        ''' </summary>
        Private Sub lstSetting_SelectedIndexChanged(ByVal sender As Object, _
                                                    ByVal e As System.EventArgs) Handles lstSetting.SelectedIndexChanged
            If lstSetting.SelectedIndices.Count > 0 Then
                AllOff()
                myControl.VisibleTargetPanel(myTypeList(lstSetting.SelectedIndices(0)))
            End If
        End Sub
        ''' <summary>
        ''' Hides all thirteen panels so that only the one the helper then makes visible shows in
        ''' the shared area. A panel added to this page must be added here too, or it will stay on
        ''' screen over the others.
        ''' </summary>
        Private Sub AllOff()
            Me.ctlFaxID.Visible = False
            Me.ctlFaxIdName.Visible = False
            Me.ctlTtiInfo.Visible = False
            Me.ctlRtiInfo.Visible = False
            Me.ctlDialType.Visible = False
            Me.ctlReceiveType.Visible = False
            Me.ctlNumberOfReceive.Visible = False
            Me.ctlNumberOfRedial.Visible = False
            Me.ctlIntervalOfRedial.Visible = False
            Me.ctlAutoCircuitChange.Visible = False
            Me.ctlAnsweringDevice.Visible = False
            Me.ctlSoundEnable.Visible = False
            Me.ctlSoundVolume.Visible = False
        End Sub

        ''' <summary>
        ''' Docks every panel to fill the same area, so the panels overlap and visibility alone
        ''' decides which one is seen. It runs once from myInit, before the list view is set up.
        ''' </summary>
        Private Sub AllInitialize()
            Me.ctlFaxID.Dock = DockStyle.Fill
            Me.ctlFaxIdName.Dock = DockStyle.Fill
            Me.ctlTtiInfo.Dock = DockStyle.Fill
            Me.ctlRtiInfo.Dock = DockStyle.Fill
            Me.ctlDialType.Dock = DockStyle.Fill
            Me.ctlReceiveType.Dock = DockStyle.Fill
            Me.ctlNumberOfReceive.Dock = DockStyle.Fill
            Me.ctlNumberOfRedial.Dock = DockStyle.Fill
            Me.ctlIntervalOfRedial.Dock = DockStyle.Fill
            Me.ctlAutoCircuitChange.Dock = DockStyle.Fill
            Me.ctlAnsweringDevice.Dock = DockStyle.Fill
            Me.ctlSoundEnable.Dock = DockStyle.Fill
            Me.ctlSoundVolume.Dock = DockStyle.Fill
        End Sub

        ''' <summary>
        ''' Attaches one DataChanged handler per panel. It is called only from ObjectToGUI, after
        ''' the first values are loaded; calling it again would attach each handler twice.
        ''' </summary>
        Private Sub AddHandlerProcess()
            AddHandler ctlFaxID.DataChanged, AddressOf ctlFaxID_DataChanged
            AddHandler ctlFaxIdName.DataChanged, AddressOf ctlFaxIdName_DataChanged
            AddHandler ctlTtiInfo.DataChanged, AddressOf ctlTtiInfo_DataChanged
            AddHandler ctlRtiInfo.DataChanged, AddressOf ctlRtiInfo_DataChanged
            AddHandler ctlDialType.DataChanged, AddressOf ctlDialType_DataChanged
            AddHandler ctlReceiveType.DataChanged, AddressOf ctlReceiveType_DataChanged
            AddHandler ctlNumberOfReceive.DataChanged, AddressOf ctlNumberOfReceive_DataChanged
            AddHandler ctlNumberOfRedial.DataChanged, AddressOf ctlNumberOfRedial_DataChanged
            AddHandler ctlIntervalOfRedial.DataChanged, AddressOf ctlIntervalOfRedial_DataChanged
            AddHandler ctlAutoCircuitChange.DataChanged, AddressOf ctlAutoCircuitChange_DataChanged
            AddHandler ctlAnsweringDevice.DataChanged, AddressOf ctlAnsweringDevice_DataChanged
            AddHandler ctlSoundEnable.DataChanged, AddressOf ctlSoundEnable_DataChanged
            AddHandler ctlSoundVolume.DataChanged, AddressOf ctlSoundVolume_DataChanged
        End Sub

        ''' <summary>
        ''' Each of the thirteen handlers from here down follows this pattern. It ignores sender and
        ''' e and passes its own fixed setting type, with the parameter set and device info, to
        ''' DataChengedProcess, so the helper knows which setting changed.
        ''' </summary>
        Private Sub ctlFaxID_DataChanged(ByVal sender As Object, _
                                         ByVal e As System.EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlFaxID, m_ParameterInfo, m_DeviceInfo)
        End Sub
        Private Sub ctlFaxIdName_DataChanged(ByVal sender As Object, _
                                             ByVal e As System.EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlFaxIdName, m_ParameterInfo, m_DeviceInfo)
        End Sub
        Private Sub ctlTtiInfo_DataChanged(ByVal sender As Object, _
                                           ByVal e As System.EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlTtiInfo, m_ParameterInfo, m_DeviceInfo)
        End Sub
        Private Sub ctlRtiInfo_DataChanged(ByVal sender As Object, _
                                           ByVal e As System.EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlRtiInfo, m_ParameterInfo, m_DeviceInfo)
        End Sub
        Private Sub ctlDialType_DataChanged(ByVal sender As Object, _
                                            ByVal e As System.EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlDialType, m_ParameterInfo, m_DeviceInfo)
        End Sub
        Private Sub ctlReceiveType_DataChanged(ByVal sender As Object, _
                                               ByVal e As System.EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlReceiveType, m_ParameterInfo, m_DeviceInfo)
        End Sub
        Private Sub ctlNumberOfReceive_DataChanged(ByVal sender As Object, _
                                                   ByVal e As System.EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlNumberOfReceive, m_ParameterInfo, m_DeviceInfo)
        End Sub
        Private Sub ctlNumberOfRedial_DataChanged(ByVal sender As Object, _
                                                  ByVal e As System.EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlNumberOfRedial, m_ParameterInfo, m_DeviceInfo)
        End Sub
        ''' <summary>
        ''' Placed out of list order, but the wiring is by name through AddHandler, so its position
        ''' does not matter.
        ''' </summary>
        Private Sub ctlAutoCircuitChange_DataChanged(ByVal sender As Object, _
                                                     ByVal e As System.EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlAutoCircuitChange, m_ParameterInfo, m_DeviceInfo)
        End Sub
        ''' <summary>
        ''' Reports a change to the redial interval panel.
        ''' </summary>
        Private Sub ctlIntervalOfRedial_DataChanged(ByVal sender As Object, _
                                                    ByVal e As System.EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlIntervalOfRedial, m_ParameterInfo, m_DeviceInfo)
        End Sub
        ''' <summary>
        ''' Reports a change to the answering device panel.
        ''' </summary>
        Private Sub ctlAnsweringDevice_DataChanged(ByVal sender As Object, _
                                                   ByVal e As System.EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlAnsweringDevice, m_ParameterInfo, m_DeviceInfo)
        End Sub
        ''' <summary>
        ''' Reports a change to the monitor sound on/off panel.
        ''' </summary>
        Private Sub ctlSoundEnable_DataChanged(ByVal sender As Object, _
                                               ByVal e As System.EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlSoundEnable, m_ParameterInfo, m_DeviceInfo)
        End Sub
        ''' <summary>
        ''' Reports a change to the monitor sound volume panel.
        ''' </summary>
        Private Sub ctlSoundVolume_DataChanged(ByVal sender As Object, _
                                               ByVal e As System.EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlSoundVolume, m_ParameterInfo, m_DeviceInfo)
        End Sub

        ''' <summary>
        ''' The form's Load event is the single point where device data is first loaded and the list
        ''' is built, so none of that happens before the form is shown.
        ''' </summary>
        Private Sub MfpAdminSetting_Load(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) Handles MyBase.Load
            ObjectToGUI()
        End Sub

        ''' <summary>
        ''' Returns the helper's edit flag for this page, passing the same -1 that was given to the
        ''' helper's constructor.
        ''' </summary>
        Public Function ReviewSubItem() As DataObject.Device.Common.CEnumDefine.EEditFlag
            Return myControl.ReviewSubItem(-1)
        End Function
    End Class
End Namespace
