' Shows and edits the device's six raw port settings, each an enable flag plus a port number, in
' an admin setting child window. A list view names the six ports, and choosing a row hides every
' port control before the shared CControl helper shows the one for that row. On load, port values
' are copied from the device data into the six controls, the list rows are built, and only then
' are change handlers attached. Each later edit is then passed to CControl with the matching port
' type. GUIToObject copies the control values back into a given admin setting object, and
' ReviewSubItem asks CControl for the review result.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement

Namespace GUI.MdiChild.AdminSetting.Network
Public Class MfpRawSetting
    Inherits AbstractMfpView

    Private myMessageBox As CMessageBox
    ''' <summary>
    ''' Helper that the list setup, panel switching, change processing and review all go through for
    ''' this view.
    ''' </summary>
    Private myControl As CControl
    ''' <summary>
    ''' Port type for each list row, indexed by row position; the selection handler looks the chosen
    ''' row up here.
    ''' </summary>
    Private myTypeList() As CConst.TypeAdminSetting
    Public Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, _
                            ByVal _DeviceInfo As CDevice, _
                            ByVal _ParameterInfo As CParameterInfo)
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
        InitializeComponent()
        ' myInit uses both the designer controls and the base class fields, so it must run after
        ' the base constructor and InitializeComponent.
        myInit()
    End Sub


    Private Sub myInit()
        'MessageBoxオブジェクトの生成
        myMessageBox = New CMessageBox(m_ParameterInfo.MessageBoxTitle)
        'CControlオブジェクトの生成
        myControl = New CControl(Me, m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, lstSetting, m_ParameterInfo, -1)
        'フォームコントロールスタイルの適用およびグループボックス内のコントロールのTabIndex制御機能の追加
        CFormUtility.SetControlStyle(Me, ToolTip1)

        'タイトルパネルの初期化
        CTitle.InitPanel(lblName, lblTitle_Acs, lblDetail)

        '初期化処理
        myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRawType, m_ParameterInfo)

        'AllInitialize
        AllInitialize()

        'ListViewの初期設定
        myControl.InitListView(22, False)
    End Sub

    ''' <summary>
    ''' Adds one list row per raw port, ports 1 to 6 in that order, each tied to its port type
    ''' through myTypeList; the selection handler reads rows back by this position.
    ''' </summary>
    Private Sub InitForm()
        With myControl
            ' Begin and End bracket the six additions so the list is updated as one batch.
            .BeginUpdateListView()

            .CreateViewSubItem("ColumnName_RawPort1", CConst.TypeAdminSetting.ctlRawPort1, myTypeList)
            .CreateViewSubItem("ColumnName_RawPort2", CConst.TypeAdminSetting.ctlRawPort2, myTypeList)
            .CreateViewSubItem("ColumnName_RawPort3", CConst.TypeAdminSetting.ctlRawPort3, myTypeList)
            .CreateViewSubItem("ColumnName_RawPort4", CConst.TypeAdminSetting.ctlRawPort4, myTypeList)
            .CreateViewSubItem("ColumnName_RawPort5", CConst.TypeAdminSetting.ctlRawPort5, myTypeList)
            .CreateViewSubItem("ColumnName_RawPort6", CConst.TypeAdminSetting.ctlRawPort6, myTypeList)

            .EndUpdateListView()
        End With
    End Sub


#Region "Private Methods"
#Region "DeviceAdminSetting Object To GUI"
    ''' <summary>
    ''' Fills each port control from the device's current raw port data, then builds the list and
    ''' attaches the change handlers; it runs from the Load event.
    ''' </summary>
    Private Sub ObjectToGUI()
        With m_DeviceInfo.DeviceData.DeviceAdminSetting.NetworkSetting.RawPort
            Dim objPort As CPortSetting = Nothing

            For index As Integer = 1 To 6
                ' Entries are looked up by the text keys "1" to "6", so the RawPort collection is
                ' expected to hold an entry for each of those keys.
                objPort = .GetItemByIndex(index.ToString)

                Select Case index
                    Case 1
                        ctlRawPort1.SetData(objPort.IsEnable, objPort.PortNo)
                    Case 2
                        ctlRawPort2.SetData(objPort.IsEnable, objPort.PortNo)
                    Case 3
                        ctlRawPort3.SetData(objPort.IsEnable, objPort.PortNo)
                    Case 4
                        ctlRawPort4.SetData(objPort.IsEnable, objPort.PortNo)
                    Case 5
                        ctlRawPort5.SetData(objPort.IsEnable, objPort.PortNo)
                    Case 6
                        ctlRawPort6.SetData(objPort.IsEnable, objPort.PortNo)
                End Select

                objPort = Nothing
            Next

        End With

        '一覧の初期設定
        InitForm()

        'ハンドラの追加
        Call AddHandlerProcess()
    End Sub
#End Region

#Region "GUI To DeviceAdminSetting Object"
    ''' <summary>
    ''' Reverse of ObjectToGUI: it walks the same six keys and lets each control hand its enable
    ''' flag and port number back through the GetData arguments into the port entry of the object
    ''' passed in, not into m_DeviceInfo.
    ''' </summary>
    Public Sub GUIToObject(ByRef objDeviceAdminSetting As CDeviceAdminSetting)

        With objDeviceAdminSetting.NetworkSetting.RawPort
            Dim objPort As CPortSetting = Nothing

            For index As Integer = 1 To 6
                objPort = .GetItemByIndex(index.ToString)

                Select Case index
                    Case 1
                        ctlRawPort1.GetData(objPort.IsEnable, objPort.PortNo)
                    Case 2
                        ctlRawPort2.GetData(objPort.IsEnable, objPort.PortNo)
                    Case 3
                        ctlRawPort3.GetData(objPort.IsEnable, objPort.PortNo)
                    Case 4
                        ctlRawPort4.GetData(objPort.IsEnable, objPort.PortNo)
                    Case 5
                        ctlRawPort5.GetData(objPort.IsEnable, objPort.PortNo)
                    Case 6
                        ctlRawPort6.GetData(objPort.IsEnable, objPort.PortNo)
                End Select

                objPort = Nothing
            Next

        End With

    End Sub
#End Region

#Region "AllOff"
    ''' <summary>
    ''' Hides all six port controls so that only the one CControl makes visible next is left
    ''' showing.
    ''' </summary>
    Private Sub AllOff()

        ctlRawPort1.Visible = False
        ctlRawPort2.Visible = False
        ctlRawPort3.Visible = False
        ctlRawPort4.Visible = False
        ctlRawPort5.Visible = False
        ctlRawPort6.Visible = False

    End Sub
#End Region

#Region "AllInitialize"
    ''' <summary>
    ''' Each port control fills its container, so whichever one is made visible takes the whole
    ''' area.
    ''' </summary>
    Private Sub AllInitialize()

        ctlRawPort1.Dock = DockStyle.Fill
        ctlRawPort2.Dock = DockStyle.Fill
        ctlRawPort3.Dock = DockStyle.Fill
        ctlRawPort4.Dock = DockStyle.Fill
        ctlRawPort5.Dock = DockStyle.Fill
        ctlRawPort6.Dock = DockStyle.Fill
    End Sub
#End Region

#Region "AddHandlerProcess"
    ''' <summary>
    ''' Runs at the end of ObjectToGUI, after SetData has filled the controls, so any DataChanged
    ''' raised while loading the values reaches no handler.
    ''' </summary>
    Private Sub AddHandlerProcess()
        AddHandler ctlRawPort1.DataChanged, AddressOf ctlRawPort1_DataChanged
        AddHandler ctlRawPort2.DataChanged, AddressOf ctlRawPort2_DataChanged
        AddHandler ctlRawPort3.DataChanged, AddressOf ctlRawPort3_DataChanged
        AddHandler ctlRawPort4.DataChanged, AddressOf ctlRawPort4_DataChanged
        AddHandler ctlRawPort5.DataChanged, AddressOf ctlRawPort5_DataChanged
        AddHandler ctlRawPort6.DataChanged, AddressOf ctlRawPort6_DataChanged
    End Sub
#End Region

#End Region

#Region "Private Event"
#Region "Form Load イベント"
    Private Sub MfpRawSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call ObjectToGUI()
    End Sub
#End Region

#Region "ListView SelectedIndexChanged イベント"
    Private Sub lstSetting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSetting.SelectedIndexChanged
        ' Changing the selection can raise this event with nothing selected; the check keeps the
        ' current panel instead of hiding every control. For example, picking the third row reads
        ' myTypeList(2) and shows that port's panel.
        If lstSetting.SelectedIndices.Count > 0 Then
            Call AllOff()
            myControl.VisibleTargetPanel(myTypeList(lstSetting.SelectedIndices(0)))
        End If
    End Sub
#End Region

#Region "DataChanged イベント"
    ''' <summary>
    ''' Each of the six handlers passes only its own port type, so CControl knows which port's
    ''' setting changed.
    ''' </summary>
    Private Sub ctlRawPort1_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlRawPort1, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlRawPort2_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlRawPort2, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlRawPort3_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlRawPort3, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlRawPort4_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlRawPort4, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlRawPort5_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlRawPort5, m_ParameterInfo, m_DeviceInfo)
    End Sub

    Private Sub ctlRawPort6_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlRawPort6, m_ParameterInfo, m_DeviceInfo)
    End Sub
#End Region

#End Region

#Region "Public Method"
    'ﾚﾋﾞｭｰ処理        追加:INSERTタグを使用　削除:DELETEタグを使用("一覧から選択してください"も含む) 
    '戻り値:1(ﾚﾋﾞｭｰ有）　0(ﾚﾋﾞｭｰ無）
    Public Function ReviewSubItem() As CEnumDefine.EEditFlag
        ' The -1 here is the same value given to the CControl constructor in myInit.
        Return myControl.ReviewSubItem(-1)
    End Function
#End Region

End Class
End Namespace
