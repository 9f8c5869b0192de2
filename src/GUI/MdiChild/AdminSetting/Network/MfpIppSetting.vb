' Shows and edits a device's IPP network settings in an MDI child view built on AbstractMfpView,
' with one editor control per setting and a list view (lstSetting) for picking which editor is
' shown. When the form loads, ObjectToGUI copies the IPP data object into the twenty editors,
' builds the list rows through the shared CControl helper, reviews them, and only then attaches
' the DataChanged handlers. Because of that order, values set during the initial fill never reach
' those handlers. Every later edit is forwarded to myControl.DataChengedProcess with the matching
' TypeAdminSetting constant. Selecting a row hides every editor and shows the one mapped through
' myTypeList. GUIToObject walks the same fields in reverse against a caller-supplied admin setting
' object.
Namespace GUI.MdiChild.AdminSetting.Network
Public Class MfpIppSetting
    Inherits AbstractMfpView

    'MfpServiceの固有部分------------------------------
    Private myMessageBox As Library.CMessageBox
    ''' <summary>
    ''' Shared helper that owns the list view and panel switching; every DataChanged handler and
    ''' both ReviewSubItem calls route through it.
    ''' </summary>
    Private myControl As Common.CControl
    ''' <summary>
    ''' Row-to-setting-type lookup: it is passed to each CreateViewSubItem call and later indexed by
    ''' the selected row number in lstSetting_SelectedIndexChanged.
    ''' </summary>
    Private myTypeList() As Common.CConst.TypeAdminSetting

    ''' <summary>
    ''' myInit touches lstSetting, ToolTip1, the title labels and the editors, so it runs only after
    ''' InitializeComponent has created them. It also reads m_ParameterInfo and m_DeviceInfo, which
    ''' are used after the base constructor call.
    ''' </summary>
    Public Sub New(ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, _
                   ByVal _DeviceInfo As DataObject.CDevice, _
                   ByVal _ParameterInfo As CParameterInfo)
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化を追加します。
        myInit()

    End Sub

    ''' <summary>
    ''' The order of steps matters: myControl is built before anything calls into it, and the
    ''' editors get Dock set before InitListView runs. The rows themselves are not added here but in
    ''' InitForm, which runs later from the Load event.
    ''' </summary>
    Private Sub myInit()

        'Titleの初期化

        myMessageBox = New Library.CMessageBox(m_ParameterInfo.MessageBoxTitle)

        'コントロールの初期化
        myControl = New Common.CControl(Me, m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, lstSetting, m_ParameterInfo, -1)
        ' Applies the shared form styling to this view, using ToolTip1 for the control tips.
        Library.CFormUtility.SetControlStyle(Me, ToolTip1)
        'タイトルパネル配色
        GUI.UserComponent.CTitle.InitPanel(lblName, lblTitle_Acs, lblDetail)
        ' Tells the helper which function tree node this view represents, the IPP admin node,
        ' together with the parameter info.
        myControl.InitControl( _
            CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIppType, _
            m_ParameterInfo _
        )
        'PanelのDockの設定
        AllInitialize()

        ' Runs after AllInitialize, so all editors are already docked when the list view is
        ' prepared; the rows are added later by InitForm.
        myControl.InitListView(22, False)

    End Sub

    ''' <summary>
    ''' Adds one list row per editor, twenty in all, in the same order as AllOff, AllInitialize and
    ''' AddHandlerProcess. Each call passes a resource key for the row text, the editor's setting
    ''' type and myTypeList. The selection handler resolves a row to an editor through myTypeList by
    ''' row index, so changing the order here changes which editor each row opens.
    ''' </summary>
    Private Sub InitForm()
        With myControl
            ' Paired with EndUpdateListView at the end of the block; any row added outside this
            ' pair falls outside the batched update.
            .BeginUpdateListView()
            .CreateViewSubItem("ColumnName_IppSetting", Common.CConst.TypeAdminSetting.ctlIppSetting, myTypeList)
            .CreateViewSubItem("ColumnName_IppAcceptingJob", Common.CConst.TypeAdminSetting.ctlIppAcceptingJob, myTypeList)
            .CreateViewSubItem("ColumnName_IppPrintJob", Common.CConst.TypeAdminSetting.ctlIppPrintJob, myTypeList)
            .CreateViewSubItem("ColumnName_IppJobEnable", Common.CConst.TypeAdminSetting.ctlIppJobEnable, myTypeList)
            .CreateViewSubItem("ColumnName_IppJobCancel", Common.CConst.TypeAdminSetting.ctlIppJobCancel, myTypeList)
            .CreateViewSubItem("ColumnName_IppJobAttribute", Common.CConst.TypeAdminSetting.ctlIppJobAttribute, myTypeList)
            .CreateViewSubItem("ColumnName_IppJobOperation", Common.CConst.TypeAdminSetting.ctlIppJobOperation, myTypeList)
            .CreateViewSubItem("ColumnName_IppPrinterAttribute", Common.CConst.TypeAdminSetting.ctlIppPrinterAttribute, myTypeList)
            .CreateViewSubItem("ColumnName_IppPrinterName", Common.CConst.TypeAdminSetting.ctlIppPrinterName, myTypeList)
            .CreateViewSubItem("ColumnName_IppLocation", Common.CConst.TypeAdminSetting.ctlIppLocation, myTypeList)
            .CreateViewSubItem("ColumnName_IppInfo", Common.CConst.TypeAdminSetting.ctlIppInfo, myTypeList)
            .CreateViewSubItem("ColumnName_IppPrinterUri1", Common.CConst.TypeAdminSetting.ctlIppPrinterUri1, myTypeList)
            .CreateViewSubItem("ColumnName_IppPrinterUri2", Common.CConst.TypeAdminSetting.ctlIppPrinterUri2, myTypeList)
            .CreateViewSubItem("ColumnName_IppPrinterUri3", Common.CConst.TypeAdminSetting.ctlIppPrinterUri3, myTypeList)
            .CreateViewSubItem("ColumnName_IppPrinterUri4", Common.CConst.TypeAdminSetting.ctlIppPrinterUri4, myTypeList)
            .CreateViewSubItem("ColumnName_IppPrinterUri5", Common.CConst.TypeAdminSetting.ctlIppPrinterUri5, myTypeList)
            .CreateViewSubItem("ColumnName_IppPrinterUri6", Common.CConst.TypeAdminSetting.ctlIppPrinterUri6, myTypeList)
            .CreateViewSubItem("ColumnName_IppPrinterUri7", Common.CConst.TypeAdminSetting.ctlIppPrinterUri7, myTypeList)
            .CreateViewSubItem("ColumnName_IppPrinterUri8", Common.CConst.TypeAdminSetting.ctlIppPrinterUri8, myTypeList)
            .CreateViewSubItem("ColumnName_IppAuthSetting", Common.CConst.TypeAdminSetting.ctlIppAuthSetting, myTypeList)
            .EndUpdateListView()
        End With

    End Sub

    ''' <summary>
    ''' Called only from the Load handler, so the editors stay empty until the form is loaded. It
    ''' reads from m_DeviceInfo.DeviceData, while myControl was built over DeviceDataB02's admin
    ''' setting.
    ''' </summary>
    Private Sub ObjectToGUI()
        Dim objNetwork As DataObject.Device.AdminSetting.Network.CIpp
        objNetwork = m_DeviceInfo.DeviceData.DeviceAdminSetting.NetworkSetting.Ipp
        ctlIppSetting.SetData(objNetwork.IsEnable)
        ctlIppAcceptingJob.SetData(objNetwork.IsAcceptingJob)

        ' Operation list
        With objNetwork.OperationList
            ' Operations are found by their IPP operation name string, and each editor receives
            ' that operation's IsEnable flag. The same six strings must match in GUIToObject.
            ctlIppPrintJob.SetData(.GetItemByType("PrintJob").IsEnable)
            ctlIppJobEnable.SetData(.GetItemByType("ValidateJob").IsEnable)
            ctlIppJobCancel.SetData(.GetItemByType("CancelJob").IsEnable)
            ctlIppJobAttribute.SetData(.GetItemByType("GetJobAttributes").IsEnable)
            ctlIppJobOperation.SetData(.GetItemByType("GetJobs").IsEnable)
            ctlIppPrinterAttribute.SetData(.GetItemByType("GetPrinterAttributes").IsEnable)
        End With

        ' Plain text properties of the IPP object go straight into their editors.
        ctlIppPrinterName.SetData(objNetwork.PrinterName)
        ctlIppLocation.SetData(objNetwork.Location)
        ctlIppInfo.SetData(objNetwork.Info)
        ' Printer URI List
        With objNetwork.PrinterUriList
            ' Printer URIs are looked up by the string keys "1" to "8", not by numeric position,
            ' and each slot has its own editor.
            ctlIppPrinterUri1.SetData(.GetItemByIndex("1").Uri)
            ctlIppPrinterUri2.SetData(.GetItemByIndex("2").Uri)
            ctlIppPrinterUri3.SetData(.GetItemByIndex("3").Uri)
            ctlIppPrinterUri4.SetData(.GetItemByIndex("4").Uri)
            ctlIppPrinterUri5.SetData(.GetItemByIndex("5").Uri)
            ctlIppPrinterUri6.SetData(.GetItemByIndex("6").Uri)
            ctlIppPrinterUri7.SetData(.GetItemByIndex("7").Uri)
            ctlIppPrinterUri8.SetData(.GetItemByIndex("8").Uri)
        End With

        ctlIppAuthSetting.SetData(objNetwork.IppAuthentication)

        ' The rows are built only after every editor holds the device's values.
        InitForm()

        ' The edit flag returned here is discarded. Callers that need it use the public
        ' ReviewSubItem, which makes the same call.
        myControl.ReviewSubItem(-1)

        ' Add handler functions handle event when data changed
        AddHandlerProcess()
    End Sub

    ''' <summary>
    ''' Mirrors ObjectToGUI in reverse. Each editor is handed the matching property of
    ''' objDeviceAdminSetting.NetworkSetting.Ipp, using the same operation name strings and URI keys
    ''' "1" to "8". It does not touch the list view, visibility or handlers, so it can be called at
    ''' any time after the editors exist.
    ''' </summary>
    Public Sub GUIToObject(ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)
        Dim objIpp As DataObject.Device.AdminSetting.Network.CIpp
        objIpp = objDeviceAdminSetting.NetworkSetting.Ipp

        ctlIppSetting.GetData(objIpp.IsEnable)
        ctlIppAcceptingJob.GetData(objIpp.IsAcceptingJob)

        'Operation list
        With objIpp.OperationList
            ' A single local is reused for each lookup, and each result is handed to its editor
            ' before the next lookup replaces it.
            Dim objOperation As DataObject.Device.AdminSetting.Network.Parameter.COperation

            objOperation = .GetItemByType("PrintJob")
            ctlIppPrintJob.GetData(objOperation.IsEnable)

            objOperation = .GetItemByType("ValidateJob")
            ctlIppJobEnable.GetData(objOperation.IsEnable)

            objOperation = .GetItemByType("CancelJob")
            ctlIppJobCancel.GetData(objOperation.IsEnable)

            objOperation = .GetItemByType("GetJobAttributes")
            ctlIppJobAttribute.GetData(objOperation.IsEnable)

            objOperation = .GetItemByType("GetJobs")
            ctlIppJobOperation.GetData(objOperation.IsEnable)

            objOperation = .GetItemByType("GetPrinterAttributes")
            ctlIppPrinterAttribute.GetData(objOperation.IsEnable)

        End With

        ' Text fields are handed over in the same order as in ObjectToGUI.
        ctlIppPrinterName.GetData(objIpp.PrinterName)
        ctlIppLocation.GetData(objIpp.Location)
        ctlIppInfo.GetData(objIpp.Info)
        'Printer URI List
        With objIpp.PrinterUriList
            ' The URI slots use the same string keys as in ObjectToGUI, so slot n of the object
            ' always pairs with the editor numbered n.
            ctlIppPrinterUri1.GetData(.GetItemByIndex("1").Uri)
            ctlIppPrinterUri2.GetData(.GetItemByIndex("2").Uri)
            ctlIppPrinterUri3.GetData(.GetItemByIndex("3").Uri)
            ctlIppPrinterUri4.GetData(.GetItemByIndex("4").Uri)
            ctlIppPrinterUri5.GetData(.GetItemByIndex("5").Uri)
            ctlIppPrinterUri6.GetData(.GetItemByIndex("6").Uri)
            ctlIppPrinterUri7.GetData(.GetItemByIndex("7").Uri)
            ctlIppPrinterUri8.GetData(.GetItemByIndex("8").Uri)
        End With

        ' The authentication setting is handled last, as in ObjectToGUI.
        ctlIppAuthSetting.GetData(objIpp.IppAuthentication)

    End Sub

#Region " List View からテキストボックスに値をコピー "


    ''' <summary>
    ''' An empty selection, which also occurs between deselecting one row and selecting another,
    ''' changes nothing, so the last shown editor stays visible. With several rows selected, only
    ''' the first selected index is used.
    ''' </summary>
    Private Sub lstSetting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSetting.SelectedIndexChanged
        If lstSetting.SelectedIndices.Count > 0 Then
            ' すべてのコントロールを消して
            AllOff()
            ' このコントロールを表示
            myControl.VisibleTargetPanel(myTypeList(lstSetting.SelectedIndices(0)))
        End If
    End Sub

    ''' <summary>
    ''' Must list every editor; one left out here would stay visible alongside the editor chosen by
    ''' VisibleTargetPanel.
    ''' </summary>
    Private Sub AllOff()
        ctlIppSetting.Visible = False
        ctlIppAcceptingJob.Visible = False
        ctlIppPrintJob.Visible = False
        ctlIppJobEnable.Visible = False
        ctlIppJobCancel.Visible = False
        ctlIppJobAttribute.Visible = False
        ctlIppJobOperation.Visible = False
        ctlIppPrinterAttribute.Visible = False
        ctlIppPrinterName.Visible = False
        ctlIppLocation.Visible = False
        ctlIppInfo.Visible = False
        ctlIppPrinterUri1.Visible = False
        ctlIppPrinterUri2.Visible = False
        ctlIppPrinterUri3.Visible = False
        ctlIppPrinterUri4.Visible = False
        ctlIppPrinterUri5.Visible = False
        ctlIppPrinterUri6.Visible = False
        ctlIppPrinterUri7.Visible = False
        ctlIppPrinterUri8.Visible = False
        ctlIppAuthSetting.Visible = False
    End Sub

#End Region

    ''' <summary>
    ''' Every editor is docked to Fill, so all of them take the same area, and only visibility
    ''' decides which one the user sees.
    ''' </summary>
    Private Sub AllInitialize()
        ctlIppSetting.Dock = DockStyle.Fill
        ctlIppAcceptingJob.Dock = DockStyle.Fill
        ctlIppPrintJob.Dock = DockStyle.Fill
        ctlIppJobEnable.Dock = DockStyle.Fill
        ctlIppJobCancel.Dock = DockStyle.Fill
        ctlIppJobAttribute.Dock = DockStyle.Fill
        ctlIppJobOperation.Dock = DockStyle.Fill
        ctlIppPrinterAttribute.Dock = DockStyle.Fill
        ctlIppPrinterName.Dock = DockStyle.Fill
        ctlIppLocation.Dock = DockStyle.Fill
        ctlIppInfo.Dock = DockStyle.Fill
        ctlIppPrinterUri1.Dock = DockStyle.Fill
        ctlIppPrinterUri2.Dock = DockStyle.Fill
        ctlIppPrinterUri3.Dock = DockStyle.Fill
        ctlIppPrinterUri4.Dock = DockStyle.Fill
        ctlIppPrinterUri5.Dock = DockStyle.Fill
        ctlIppPrinterUri6.Dock = DockStyle.Fill
        ctlIppPrinterUri7.Dock = DockStyle.Fill
        ctlIppPrinterUri8.Dock = DockStyle.Fill
        ctlIppAuthSetting.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Called once per load from ObjectToGUI. Each AddHandler call attaches a handler, so calling
    ''' this a second time would make every edit run DataChengedProcess twice.
    ''' </summary>
    Private Sub AddHandlerProcess()
        AddHandler ctlIppSetting.DataChanged, AddressOf ctlIppSetting_DataChanged
        AddHandler ctlIppAcceptingJob.DataChanged, AddressOf ctlIppAcceptingJob_DataChanged
        AddHandler ctlIppPrintJob.DataChanged, AddressOf ctlIppPrintJob_DataChanged
        AddHandler ctlIppJobEnable.DataChanged, AddressOf ctlIppJobEnable_DataChanged
        AddHandler ctlIppJobCancel.DataChanged, AddressOf ctlIppJobCancel_DataChanged
        AddHandler ctlIppJobAttribute.DataChanged, AddressOf ctlIppJobAttribute_DataChanged
        AddHandler ctlIppJobOperation.DataChanged, AddressOf ctlIppJobOperation_DataChanged
        AddHandler ctlIppPrinterAttribute.DataChanged, AddressOf ctlIppPrinterAttribute_DataChanged
        AddHandler ctlIppPrinterName.DataChanged, AddressOf ctlIppPrinterName_DataChanged
        AddHandler ctlIppLocation.DataChanged, AddressOf ctlIppLocation_DataChanged
        AddHandler ctlIppInfo.DataChanged, AddressOf ctlIppInfo_DataChanged
        AddHandler ctlIppPrinterUri1.DataChanged, AddressOf ctlIppPrinterUri1_DataChanged
        AddHandler ctlIppPrinterUri2.DataChanged, AddressOf ctlIppPrinterUri2_DataChanged
        AddHandler ctlIppPrinterUri3.DataChanged, AddressOf ctlIppPrinterUri3_DataChanged
        AddHandler ctlIppPrinterUri4.DataChanged, AddressOf ctlIppPrinterUri4_DataChanged
        AddHandler ctlIppPrinterUri5.DataChanged, AddressOf ctlIppPrinterUri5_DataChanged
        AddHandler ctlIppPrinterUri6.DataChanged, AddressOf ctlIppPrinterUri6_DataChanged
        AddHandler ctlIppPrinterUri7.DataChanged, AddressOf ctlIppPrinterUri7_DataChanged
        AddHandler ctlIppPrinterUri8.DataChanged, AddressOf ctlIppPrinterUri8_DataChanged
        AddHandler ctlIppAuthSetting.DataChanged, AddressOf ctlIppAuthSetting_DataChanged
    End Sub

    ''' <summary>
    ''' Each handler ignores sender and e and forwards only its own setting type plus the parameter
    ''' and device info. A new editor therefore needs a handler like this, an AddHandler line, and
    ''' entries in AllOff, AllInitialize, InitForm, ObjectToGUI and GUIToObject.
    ''' </summary>
    Private Sub ctlIppSetting_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIppSetting, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlIppAcceptingJob_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIppAcceptingJob, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlIppPrintJob_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIppPrintJob, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlIppJobEnable_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIppJobEnable, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlIppJobCancel_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIppJobCancel, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlIppJobAttribute_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIppJobAttribute, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlIppJobOperation_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIppJobOperation, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlIppPrinterAttribute_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIppPrinterAttribute, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlIppPrinterName_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIppPrinterName, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlIppLocation_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIppLocation, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlIppInfo_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIppInfo, m_ParameterInfo, m_DeviceInfo)
    End Sub

    ''' <summary>
    ''' The eight URI handlers differ only in the slot constant passed, which must match the editor
    ''' they are attached to in AddHandlerProcess.
    ''' </summary>
    Private Sub ctlIppPrinterUri1_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIppPrinterUri1, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlIppPrinterUri2_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIppPrinterUri2, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlIppPrinterUri3_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIppPrinterUri3, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlIppPrinterUri4_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIppPrinterUri4, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlIppPrinterUri5_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIppPrinterUri5, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlIppPrinterUri6_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIppPrinterUri6, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlIppPrinterUri7_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIppPrinterUri7, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlIppPrinterUri8_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIppPrinterUri8, m_ParameterInfo, m_DeviceInfo)
    End Sub

    ''' <summary>
    ''' The authentication editor is routed the same way as the others.
    ''' </summary>
    Private Sub ctlIppAuthSetting_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlIppAuthSetting, m_ParameterInfo, m_DeviceInfo)
    End Sub

    ''' <summary>
    ''' The Load event is the only entry point that fills the editors and builds the rows.
    ''' </summary>
    Private Sub MfpIppSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ObjectToGUI()
    End Sub

    ''' <summary>
    ''' Public wrapper that returns the edit flag from myControl.ReviewSubItem(-1), the same call
    ''' ObjectToGUI makes when it discards the result.
    ''' </summary>
    Public Function ReviewSubItem() As DataObject.Device.Common.CEnumDefine.EEditFlag

        Return myControl.ReviewSubItem(-1)

    End Function
End Class
End Namespace
