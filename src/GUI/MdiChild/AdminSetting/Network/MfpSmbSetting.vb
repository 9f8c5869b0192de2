' Shows and edits a device's Windows network administrator settings (print function, NetBIOS name,
' workgroup, WINS and scan/NTLM options) with eleven setting controls, one per row of lstSetting.
' The constructor builds a CControl helper, docks the controls and prepares the list view. The
' Load handler then copies values from m_DeviceInfo.DeviceData into the controls, builds the list
' rows, and attaches the DataChanged handlers last. Selecting a row hides every control and asks
' CControl to show the one for that row's type in myTypeList. Each DataChanged handler forwards
' its setting type to CControl.DataChengedProcess, while callers use GUIToObject to copy edited
' values back and ReviewSubItem to get the edit flag.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.Parameter

Namespace GUI.MdiChild.AdminSetting.Network
    Partial Public Class MfpSmbSetting
        Inherits GUI.MdiChild.AbstractMfpView

#Region "フィールド"

        '-------------------------------------
        '   使用クラス宣言
        '-------------------------------------
        Private myMessageBox As CMessageBox
        ''' <summary>
        ''' Created in myInit and used by nearly every other method here, so it must exist before
        ''' Load or any handler runs.
        ''' </summary>
        Private myControl As CControl
#End Region

#Region "コンストラクタ"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="_DeviceManagementInfo">デバイス管理情報</param>
        ''' <param name="_DeviceInfo">デバイス情報</param>
        ''' <param name="_ParameterInfo">パラメータ-情報</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, ByVal _DeviceInfo As DataObject.CDevice, ByVal _ParameterInfo As CParameterInfo)
            ' InitializeComponent must run before myInit, because myInit passes lstSetting,
            ' ToolTip1 and the label and setting controls that the designer creates.
            MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

            InitializeComponent()

            ' 初期処理
            myInit()
        End Sub
#End Region

#Region "メソッド"

        ''' <summary>
        ''' 初期処理
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub myInit()
            ' プロパティ設定
            myMessageBox = New CMessageBox(m_ParameterInfo.MessageBoxTitle)
            ' CControl is built on the admin settings under DeviceDataB02, while ObjectToGUI reads
            ' the values it shows from DeviceData; -1 is the same argument later given to
            ' ReviewSubItem.
            myControl = New CControl(Me, m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, lstSetting, m_ParameterInfo, -1)

            ' フォームコントロールスタイル設定
            CFormUtility.SetControlStyle(Me, ToolTip1)

            ' 全タイトルラベルの設定
            CTitle.InitPanel(lblName, lblTitle_Acs, lblDetail)

            ' ユーザ機能設定の画面初期処理実行
            myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSmbType, m_ParameterInfo)
            ' InitControl receives the SMB node type before the controls are docked and before
            ' InitListView prepares the list.
            AllInitialize()

            ' リストビュー初期化
            myControl.InitListView(22, False)
        End Sub

        ''' <summary>
        ''' Form初期化
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub InitForm()
            ' Builds the eleven list rows between BeginUpdateListView and EndUpdateListView.
            ' myTypeList is handed to each call and later indexed by the selected row position, so
            ' adding, removing or reordering rows here must stay in step with it; a new row also
            ' needs matching lines in AllOff, AllInitialize, ObjectToGUI, GUIToObject and
            ' AddHandlerProcess.
            With myControl

                .BeginUpdateListView()
                ' リストの内容設定
                .CreateViewSubItem("ColumnName_PrintFunctionEnable", CConst.TypeAdminSetting.ctlPrintFunctionEnable, myTypeList)
                .CreateViewSubItem("ColumnName_NetBiosName", CConst.TypeAdminSetting.ctlNetBiosName, myTypeList)
                .CreateViewSubItem("ColumnName_PrintServiceName", CConst.TypeAdminSetting.ctlPrintServiceName, myTypeList)
                .CreateViewSubItem("ColumnName_WorkGroup", CConst.TypeAdminSetting.ctlWorkGroup, myTypeList)
                .CreateViewSubItem("ColumnName_WinsEnable", CConst.TypeAdminSetting.ctlWinsEnable, myTypeList)
                .CreateViewSubItem("ColumnName_WinsAutoObtainSetting", CConst.TypeAdminSetting.ctlWinsAutoObtainSetting, myTypeList)
                .CreateViewSubItem("ColumnName_PrimaryWinsServerIpAddress", CConst.TypeAdminSetting.ctlPrimaryWinsServerIpAddress, myTypeList)
                .CreateViewSubItem("ColumnName_SecondaryWinsServerIpAddress", CConst.TypeAdminSetting.ctlSecondaryWinsServerIpAddress, myTypeList)
                .CreateViewSubItem("ColumnName_SmbSendingEnable", CConst.TypeAdminSetting.ctlSmbSendingEnable, myTypeList)
                .CreateViewSubItem("ColumnName_NtlmUserAuth", CConst.TypeAdminSetting.ctlNtlmUserAuth, myTypeList)
                .CreateViewSubItem("ColumnName_NtlmSetting", CConst.TypeAdminSetting.ctlNtlmSetting, myTypeList)
                .EndUpdateListView()

            End With
        End Sub


        ''' <summary>
        ''' データオブジェクトからGUIへ
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ObjectToGUI()
            ' Copies each WindowsNetwork value into its control; GUIToObject writes the same
            ' member paths back, in the same order.
            With m_DeviceInfo.DeviceData.DeviceAdminSetting.NetworkSetting.WindowsNetwork

                ctlPrintFunctionEnable.SetData(.PrintFunction.IsEnable)
                ctlNetBiosName.SetData(.Host)
                ' Only the first entry of SmbPrinterList is shown, so the list must already hold
                ' an entry when Load runs.
                ctlPrintServiceName.SetData(.PrintFunction.SmbPrinterList(0).Name)
                ctlWorkGroup.SetData(.WorkGroup)
                ctlWinsEnable.SetData(.Wins.IsEnable)
                ctlWinsAutoObtainSetting.SetData(.Wins.IsAutoObtainSetting)
                ' The two WINS addresses are looked up by the priority strings "Primary" and
                ' "Secondary"; GUIToObject uses the same strings, so both places must stay
                ' identical.
                ctlPrimaryWinsServerIpAddress.SetData(.Wins.WinsServerList.GetItemByPriority("Primary").IpAddress)
                ctlSecondaryWinsServerIpAddress.SetData(.Wins.WinsServerList.GetItemByPriority("Secondary").IpAddress)
                ctlSmbSendingEnable.SetData(.ScanFunction.IsEnable)
                ctlNtlmUserAuth.SetData(.ScanFunction.IsNtlmUserAuthentication)
                ctlNtlmSetting.SetData(.ScanFunction.NtlmSetting)

            End With

            ' The list rows are created after the controls receive their values, and the handlers
            ' are attached last, so the SetData calls above are not reported through these
            ' DataChanged handlers.
            InitForm()
            ' Applies the loaded print-function checkbox state, the same call the print-function
            ' handler makes on each later change.
            SetControlEnable(ctlPrintFunctionEnable.chkData_Acs.Checked)

            myControl.ReviewSubItem(-1)
            ' Handlers are added on each call and are not removed anywhere here, so ObjectToGUI
            ' must run only once per form, as it does from Load.
            AddHandlerProcess()
        End Sub
        ''' <summary>
        ''' GUIからデータオブジェクトへ
        ''' </summary>
        ''' <param name="objDeviceAdminSetting">管理者設定</param>
        ''' <remarks></remarks>
        Public Sub GUIToObject(ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)
            ' Writes each control's value into the caller's CDeviceAdminSetting along the same
            ' member paths ObjectToGUI read; GetData receives each member as its argument, and the
            ' result reaches the object through that argument.
            With objDeviceAdminSetting.NetworkSetting.WindowsNetwork
                ctlPrintFunctionEnable.GetData(.PrintFunction.IsEnable)
                ctlNetBiosName.GetData(.Host)
                ' As on load, only the first SmbPrinterList entry and the "Primary" and
                ' "Secondary" WINS entries are written by this method; other entries keep their
                ' values.
                ctlPrintServiceName.GetData(.PrintFunction.SmbPrinterList(0).Name)
                ctlWorkGroup.GetData(.WorkGroup)
                ctlWinsEnable.GetData(.Wins.IsEnable)
                ctlWinsAutoObtainSetting.GetData(.Wins.IsAutoObtainSetting)
                ctlPrimaryWinsServerIpAddress.GetData(.Wins.WinsServerList.GetItemByPriority("Primary").IpAddress)
                ctlSecondaryWinsServerIpAddress.GetData(.Wins.WinsServerList.GetItemByPriority("Secondary").IpAddress)
                ctlSmbSendingEnable.GetData(.ScanFunction.IsEnable)
                ctlNtlmUserAuth.GetData(.ScanFunction.IsNtlmUserAuthentication)
                ctlNtlmSetting.GetData(.ScanFunction.NtlmSetting)

            End With
        End Sub

#End Region

        ''' <summary>
        ''' リストView選択（設定一覧）
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub lstSetting_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstSetting.SelectedIndexChanged
            ' When the selection is cleared there is no selected index; the check keeps the
            ' current control visible in that case instead of indexing an empty collection.
            If lstSetting.SelectedIndices.Count > 0 Then
                AllOff()
                ' Every control is hidden first so an earlier panel does not stay visible beside
                ' the new one; the row position must match its entry in myTypeList.
                myControl.VisibleTargetPanel(myTypeList(lstSetting.SelectedIndices(0)))
            End If
        End Sub

#Region "設定コントロール"
        ''' <summary>
        ''' Setting type of each list row, read by row position in lstSetting_SelectedIndexChanged;
        ''' InitForm hands it to every CreateViewSubItem call.
        ''' </summary>
        Private myTypeList() As CConst.TypeAdminSetting
        ''' <summary>
        ''' 設定１
        ''' </summary>
        ''' <param name="blnEnable"></param>
        ''' <remarks></remarks>
        Private Sub SetControlEnable(ByVal blnEnable As Boolean)


        End Sub

#End Region

#Region "全コントロール操作"
        ''' <summary>
        ''' 全てのコントロールを消します。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub AllOff()

            ' Hides all eleven controls; any control added to the form must be added here too, or
            ' it would stay visible when another row is selected.
            ctlPrintFunctionEnable.Visible = False
            ctlNetBiosName.Visible = False
            ctlPrintServiceName.Visible = False
            ctlWorkGroup.Visible = False
            ctlWinsEnable.Visible = False
            ctlWinsAutoObtainSetting.Visible = False
            ctlPrimaryWinsServerIpAddress.Visible = False
            ctlSecondaryWinsServerIpAddress.Visible = False
            ctlSmbSendingEnable.Visible = False
            ctlNtlmUserAuth.Visible = False
            ctlNtlmSetting.Visible = False
        End Sub

#End Region


#Region "初期処理"
        ''' <summary>
        ''' 初期処理
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub AllInitialize()
            ' All controls fill their container and so overlap; only the Visible values set by
            ' AllOff and CControl decide which one is seen.
            ctlPrintFunctionEnable.Dock = DockStyle.Fill
            ctlNetBiosName.Dock = DockStyle.Fill
            ctlPrintServiceName.Dock = DockStyle.Fill
            ctlWorkGroup.Dock = DockStyle.Fill
            ctlWinsEnable.Dock = DockStyle.Fill
            ctlWinsAutoObtainSetting.Dock = DockStyle.Fill
            ctlPrimaryWinsServerIpAddress.Dock = DockStyle.Fill
            ctlSecondaryWinsServerIpAddress.Dock = DockStyle.Fill
            ctlSmbSendingEnable.Dock = DockStyle.Fill
            ctlNtlmUserAuth.Dock = DockStyle.Fill
            ctlNtlmSetting.Dock = DockStyle.Fill
        End Sub

#End Region

#Region "各値が変更された場合の処理"
        ''' <summary>
        ''' 各値が変更された場合の処理
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub AddHandlerProcess()

            ' Each control gets its own handler, which passes that control's setting type to
            ' DataChengedProcess together with m_ParameterInfo and m_DeviceInfo.
            AddHandler ctlPrintFunctionEnable.DataChanged, AddressOf ctlPrintFunctionEnable_DataChanged
            AddHandler ctlNetBiosName.DataChanged, AddressOf ctlNetBiosName_DataChanged
            AddHandler ctlPrintServiceName.DataChanged, AddressOf ctlPrintServiceName_DataChanged
            AddHandler ctlWorkGroup.DataChanged, AddressOf ctlWorkGroup_DataChanged
            AddHandler ctlWinsEnable.DataChanged, AddressOf ctlWinsEnable_DataChanged
            AddHandler ctlWinsAutoObtainSetting.DataChanged, AddressOf ctlWinsAutoObtainSetting_DataChanged
            AddHandler ctlPrimaryWinsServerIpAddress.DataChanged, AddressOf ctlPrimaryWinsServerIpAddress_DataChanged
            AddHandler ctlSecondaryWinsServerIpAddress.DataChanged, AddressOf ctlSecondaryWinsServerIpAddress_DataChanged
            AddHandler ctlSmbSendingEnable.DataChanged, AddressOf ctlSmbSendingEnable_DataChanged
            AddHandler ctlNtlmUserAuth.DataChanged, AddressOf ctlNtlmUserAuth_DataChanged
            AddHandler ctlNtlmSetting.DataChanged, AddressOf ctlNtlmSetting_DataChanged


        End Sub

        ''' <summary>
        ''' プリント設定が変更された場合の処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub ctlPrintFunctionEnable_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' SetControlEnable runs with the new checkbox state before the change is passed to
            ' CControl, the same order ObjectToGUI uses on load.
            SetControlEnable(ctlPrintFunctionEnable.chkData_Acs.Checked)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlPrintFunctionEnable, m_ParameterInfo, m_DeviceInfo)
        End Sub


        ''' <summary>
        ''' "NetBIOS名"が変更された場合の処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub ctlNetBiosName_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlNetBiosName, m_ParameterInfo, m_DeviceInfo)
        End Sub


        ''' <summary>
        ''' "プリントサービス名"が変更された場合の処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub ctlPrintServiceName_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlPrintServiceName, m_ParameterInfo, m_DeviceInfo)
        End Sub

        ''' <summary>
        ''' "ワークグループ"が変更された場合の処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub ctlWorkGroup_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlWorkGroup, m_ParameterInfo, m_DeviceInfo)
        End Sub

        ''' <summary>
        ''' "WINS設定"が変更された場合の処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub ctlWinsEnable_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlWinsEnable, m_ParameterInfo, m_DeviceInfo)
        End Sub

        ''' <summary>
        ''' "WINS自動取得設定"が変更された場合の処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub ctlWinsAutoObtainSetting_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlWinsAutoObtainSetting, m_ParameterInfo, m_DeviceInfo)
        End Sub

        ''' <summary>
        ''' "Primary WINSサーバアドレス"が変更された場合の処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub ctlPrimaryWinsServerIpAddress_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlPrimaryWinsServerIpAddress, m_ParameterInfo, m_DeviceInfo)
        End Sub

        ''' <summary>
        ''' "Secondary Winsサーバ"が変更された場合の処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub ctlSecondaryWinsServerIpAddress_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlSecondaryWinsServerIpAddress, m_ParameterInfo, m_DeviceInfo)
        End Sub

        ''' <summary>
        ''' "SMB送信設定"が変更された場合の処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub ctlSmbSendingEnable_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlSmbSendingEnable, m_ParameterInfo, m_DeviceInfo)
        End Sub

        ''' <summary>
        ''' "ユーザ認証機能（NTLM)"が変更された場合の処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub ctlNtlmUserAuth_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlNtlmUserAuth, m_ParameterInfo, m_DeviceInfo)
        End Sub

        ''' <summary>
        ''' "NTLM設定"が変更された場合の処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub ctlNtlmSetting_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlNtlmSetting, m_ParameterInfo, m_DeviceInfo)
        End Sub
#End Region

        ''' <summary>
        ''' ロード処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks>オブジェクトデータをＧＵＩに設定します</remarks>
        Private Sub MfpSmbSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' Load runs after the constructor's setup, so myControl and the docked controls
            ' already exist when data is copied in.
            ObjectToGUI()
        End Sub

        ''' <summary>
        ''' 確定ボタン処理
        ''' </summary>
        ''' <remarks></remarks>
        Public Function ReviewSubItem() As DataObject.Device.Common.CEnumDefine.EEditFlag
            ' Returns whatever edit flag CControl's ReviewSubItem produces for -1, the same
            ' argument used in myInit and ObjectToGUI.
            Return myControl.ReviewSubItem(-1)
        End Function

    End Class
End Namespace
