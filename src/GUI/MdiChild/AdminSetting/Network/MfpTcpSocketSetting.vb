' Shows and edits a device's TCP socket settings as a list of rows, each row paired with one of
' five docked editor controls. The constructor builds the shared CControl helper, docks the
' editors and prepares the list view. On Load, ObjectToGUI copies the device values into the
' editors, builds the rows, sets which editors are enabled and only then attaches the change
' handlers. Selecting a row hides every editor and asks the helper to show the one for that row,
' and GUIToObject copies three of the editors back into a settings object.
Imports DRADEVIO.bt.psa.v2.DataObject


Namespace GUI.MdiChild.AdminSetting.Network
Public Class MfpTcpSocketSetting
    Inherits GUI.MdiChild.AbstractMfpView

#Region "#Member variabls"
    'Common Variables
    Private myMessageBox As Library.CMessageBox
    ''' <summary>
    ''' Built in myInit and shared by every later step: row creation, panel switching, change
    ''' processing and ReviewSubItem all go through it, so it must exist before Load runs.
    ''' </summary>
    Private myControl As GUI.MdiChild.AdminSetting.Common.CControl
    ''' <summary>
    ''' Handed to each CreateViewSubItem call in InitForm and read by row index in
    ''' lstSetting_SelectedIndexChanged, so entry i is expected to describe list row i.
    ''' </summary>
    Private myTypeList() As GUI.MdiChild.AdminSetting.Common.CConst.TypeAdminSetting

#End Region

#Region "#Constructor Method"
    '******************************************************************************
    '* Constructor Method : 
    '*     ArgLst :  1) DeviceManagementInfo : CDeviceManagementInfo (I)
    '*               2) DeviceInfo : CDevice (I)
    '*               3) ParameterInfo : CParameterInfo (I)
    '*     Return : 
    '*     Common Variables :
    '*     Functions : 
    '******************************************************************************
    Public Sub New(ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, ByVal _DeviceInfo As CDevice, ByVal _ParameterInfo As CParameterInfo)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Call MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
        InitializeComponent()

        ' Must follow InitializeComponent, because myInit uses designer-created controls such as
        ' lstSetting, ToolTip1, the title labels and the five editors.
        myInit()

    End Sub
#End Region

#Region "#Method Declare"
    ' *************************************************************************
    ' *************************************************************************
    '   Common User Method
    ' *************************************************************************
    ' *************************************************************************
#Region "User Method"

    '******************************************************************************
    '* Method Name : 
    '* Description : 
    '*     ArgLst : 
    '*     Return : 
    '*     Functions : 
    '*     Common Variables : 
    '*     Notes : 
    '******************************************************************************
    Private Sub myInit()
        myMessageBox = New Library.CMessageBox(m_ParameterInfo.MessageBoxTitle)
        ' The helper is bound to this form, the admin settings from DeviceDataB02 and the
        ' lstSetting list view, with the remaining arguments passed through as given.
        myControl = New Common.CControl(Me, m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, lstSetting, m_ParameterInfo, -1)

        Library.CFormUtility.SetControlStyle(Me, ToolTip1)
        GUI.UserComponent.CTitle.InitPanel(lblName, lblTitle_Acs, lblDetail)

        myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTcpSocketType, m_ParameterInfo)

        ' Docking every editor to Fill lets them share one area, with only visibility deciding
        ' which one the user sees.
        AllInitialize()

        myControl.InitListView(22, False)
    End Sub

    '******************************************************************************
    '* Method Name : 
    '* Description : 
    '*     ArgLst : 
    '*     Return : 
    '*     Functions : 
    '*     Common Variables : 
    '*     Notes : 
    '******************************************************************************
    Private Sub InitForm()
        With myControl
            .BeginUpdateListView()
            ' Rows are added in a fixed order: enable, port, SSL usage, SSL port, ASCII mode. For
            ' example, selecting row 3 (zero-based) maps to ctlTcpSocketSslPortNo, provided
            ' myTypeList follows this order.
            .CreateViewSubItem("ColumnName_TcpEnable", Common.CConst.TypeAdminSetting.ctlTcpSocketEnable, myTypeList)
            .CreateViewSubItem("ColumnName_TcpPortNo", Common.CConst.TypeAdminSetting.ctlTcpSocketPortNo, myTypeList)
            .CreateViewSubItem("ColumnName_UserSslTsl", Common.CConst.TypeAdminSetting.ctlTcpSocketUserSslTsl, myTypeList)
            .CreateViewSubItem("ColumnName_SslPortNo", Common.CConst.TypeAdminSetting.ctlTcpSocketSslPortNo, myTypeList)
            .CreateViewSubItem("ColumnName_AsciiMode", Common.CConst.TypeAdminSetting.ctlTcpSocketAsciiMode, myTypeList)
            .EndUpdateListView()
        End With
    End Sub

    '******************************************************************************
    '* Method Name : 
    '* Description : 
    '*     ArgLst : 
    '*     Return : 
    '*     Functions : 
    '*     Common Variables : 
    '*     Notes : 
    '******************************************************************************
    Private Sub ObjectToGUI()
        ' The ASCII mode editor receives two values, the flag and its own port number, while each
        ' other editor receives one.
        With m_DeviceInfo.DeviceData.DeviceAdminSetting.NetworkSetting.TcpSocket

            ctlTcpSocketEnable.SetData(.IsEnable)
            ctlTcpSocketPortNo.SetData(.PortNo)
            ctlTcpSocketUserSslTsl.SetData(.IsUserSslTsl)
            ctlTcpSocketSslPortNo.SetData(.SslPortNo)
            ctlTcpSocketAsciiMode.SetData(.IsAsciiMode, .AsciiModePortNo)
        End With

        ' Rows are built only after the editors hold the device values.
        InitForm()
        ' The initial enable state comes from the checkbox inside the enable editor. Unchecked
        ' disables the port and ASCII mode editors.
        Call SetControlEnable(ctlTcpSocketEnable.chkData_Acs.Checked)
        ' The edit flag returned here is discarded.
        myControl.ReviewSubItem(-1)

        ' Handlers are attached last so the SetData calls above cannot reach the change handlers.
        ' Each call of ObjectToGUI adds another subscription, so a second call would run every
        ' handler twice per change.
        AddHandlerProcess()
    End Sub

#Region "GUIToObject"
    '******************************************************************************
    '* Method Name : 
    '* Description : 値取得処理
    '*     ArgLst : 
    '*     Return : 
    '*     Functions : 
    '*     Common Variables : 
    '*     Notes : 
    '******************************************************************************
    Public Sub GUIToObject(ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)
        ' Only the enable flag, port number, ASCII mode flag and ASCII mode port are written into
        ' the passed object. Its SSL usage and SSL port fields keep whatever values they already
        ' had.
        With objDeviceAdminSetting.NetworkSetting.TcpSocket
            ctlTcpSocketEnable.GetData(.IsEnable)
            ctlTcpSocketPortNo.GetData(.PortNo)
            ctlTcpSocketAsciiMode.GetData(.IsAsciiMode, .AsciiModePortNo)
        End With
    End Sub
#End Region

#Region "#Control Methods"

    '******************************************************************************
    '* Method Name : 
    '* Description : 
    '*     ArgLst : 
    '*     Return : 
    '*     Functions : 
    '*     Common Variables : 
    '*     Notes : 
    '******************************************************************************
    Private Sub lstSetting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSetting.SelectedIndexChanged
        ' SelectedIndexChanged also fires when the selection is cleared, and then Count is 0. In
        ' that case nothing is hidden, and the last shown editor stays visible.
        If lstSetting.SelectedIndices.Count > 0 Then
            AllOff()
            ' Only the first selected row is used. Its index picks the setting type from
            ' myTypeList, and the helper makes that editor's panel visible.
            myControl.VisibleTargetPanel(myTypeList(lstSetting.SelectedIndices(0)))
        End If
    End Sub

#End Region

#Region "#Control Enable"

    '******************************************************************************
    '* Method Name : 
    '* Description : 
    '*     ArgLst : 
    '*     Return : 
    '*     Functions : 
    '*     Common Variables : 
    '*     Notes : 
    '******************************************************************************
    Private Sub SetControlEnable(ByVal blnEnable As Boolean)
        ' Only these two editors follow the enable checkbox. The SSL usage and SSL port editors
        ' keep their state whatever the checkbox shows.
        ctlTcpSocketPortNo.Enabled = blnEnable
        ctlTcpSocketAsciiMode.Enabled = blnEnable
    End Sub

#End Region

#Region "#Initialize Controls"

    '******************************************************************************
    '* Method Name : 
    '* Description : 
    '*     ArgLst : 
    '*     Return : 
    '*     Functions : 
    '*     Common Variables : 
    '*     Notes : 
    '******************************************************************************
    Private Sub AllOff()
        ' Hiding all five editors first means that, among them, only the one VisibleTargetPanel
        ' shows remains visible after a row change.
        ctlTcpSocketEnable.Visible = False
        ctlTcpSocketPortNo.Visible = False
        ctlTcpSocketUserSslTsl.Visible = False
        ctlTcpSocketSslPortNo.Visible = False
        ctlTcpSocketAsciiMode.Visible = False
    End Sub

    '******************************************************************************
    '* Method Name : 
    '* Description : 
    '*     ArgLst : 
    '*     Return : 
    '*     Functions : 
    '*     Common Variables : 
    '*     Notes : 
    '******************************************************************************
    Private Sub AllInitialize()
        ' Done once from myInit, before any editor is shown.
        ctlTcpSocketEnable.Dock = DockStyle.Fill
        ctlTcpSocketPortNo.Dock = DockStyle.Fill
        ctlTcpSocketUserSslTsl.Dock = DockStyle.Fill
        ctlTcpSocketSslPortNo.Dock = DockStyle.Fill
        ctlTcpSocketAsciiMode.Dock = DockStyle.Fill
    End Sub

#End Region

#Region "#Add Handler Process"

    '******************************************************************************
    '* Method Name : 
    '* Description : 
    '*     ArgLst : 
    '*     Return : 
    '*     Functions : 
    '*     Common Variables : 
    '*     Notes : 
    '******************************************************************************
    Private Sub AddHandlerProcess()

        ' Only three editors get a DataChanged handler. Changes in the SSL usage and SSL port
        ' editors are not passed to DataChengedProcess from this class.
        AddHandler ctlTcpSocketEnable.DataChanged, AddressOf ctlTcpSocketEnable_DataChanged
        AddHandler ctlTcpSocketPortNo.DataChanged, AddressOf ctlTcpSocketPortNo_DataChanged
        AddHandler ctlTcpSocketAsciiMode.DataChanged, AddressOf ctlTcpSocketAsciiMode_DataChanged

    End Sub

#End Region

#Region "#Add Handler"

    '******************************************************************************
    '* Method Name : 
    '* Description : 
    '*     ArgLst : 
    '*     Return : 
    '*     Functions : 
    '*     Common Variables : 
    '*     Notes : 
    '******************************************************************************
    Private Sub ctlTcpSocketEnable_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The enable state is updated before the helper is told of the change, so the port and
        ' ASCII mode editors already match the checkbox when DataChengedProcess runs.
        Call SetControlEnable(ctlTcpSocketEnable.chkData_Acs.Checked)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlTcpSocketEnable, m_ParameterInfo, m_DeviceInfo)
    End Sub

    '******************************************************************************
    '* Method Name : 
    '* Description : 
    '*     ArgLst : 
    '*     Return : 
    '*     Functions : 
    '*     Common Variables : 
    '*     Notes : 
    '******************************************************************************
    Private Sub ctlTcpSocketPortNo_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Reports the change under the port number's own setting type, so the helper can tell
        ' which row changed.
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlTcpSocketPortNo, m_ParameterInfo, m_DeviceInfo)
    End Sub

    '******************************************************************************
    '* Method Name : 
    '* Description : 
    '*     ArgLst : 
    '*     Return : 
    '*     Functions : 
    '*     Common Variables : 
    '*     Notes : 
    '******************************************************************************
    Private Sub ctlTcpSocketAsciiMode_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The ASCII mode editor covers both the flag and its port, so a change to either one is
        ' reported under this single type.
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlTcpSocketAsciiMode, m_ParameterInfo, m_DeviceInfo)
    End Sub

#End Region

    ' *************************************************************************
    ' *************************************************************************
    '   Common User Method
    ' *************************************************************************
    ' *************************************************************************
#Region "Load/Close Method"

    '******************************************************************************
    '* Method Name : 
    '* Description : 
    '*     ArgLst : 
    '*     Return : 
    '*     Functions : 
    '*     Common Variables : 
    '*     Notes : 
    '******************************************************************************
    Private Sub MfpTcpSocketSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load is where the editors are first filled from the device data and the change handlers
        ' are attached.
        ObjectToGUI()
    End Sub

#End Region

#End Region

#End Region

#Region "#Common Method for other Form"
    '******************************************************************************
    '* Method Name : ReviewSubItem
    '* Description : リストビューアイテム状態チェック
    '*     ArgLst : 
    '*     Return : CEnumDefine.EEditFlag
    '*     Functions : 
    '*     Common Variables : 
    '*     Notes : 
    '******************************************************************************
    Public Function ReviewSubItem() As DataObject.Device.Common.CEnumDefine.EEditFlag
        ' Lets other forms query this view's edit state. It passes the same -1 argument that
        ' ObjectToGUI uses and returns the helper's flag unchanged.
        Return myControl.ReviewSubItem(-1)
    End Function

#End Region

End Class
End Namespace
