' Shows and edits a device's NetWare settings as a page with a settings list on one side and one
' editing control per setting. The constructor builds the form and the shared CControl helper; the
' Load event then copies the NetWare data into twelve controls, builds the list rows and only then
' attaches the change handlers. Only the first print server entry and the first NPrinter entry are
' read and written, so both lists must hold at least one element or the (0) index throws.
' Selecting a list row shows that row's control, each control edit is forwarded to the helper, and
' GUIToObject copies the controls back into a caller's settings object.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent

Imports System.ComponentModel

Namespace GUI.MdiChild.AdminSetting.Network
    ''' <summary>
    ''' NetWare設定
    ''' </summary>
    Public Class MfpNetwereSetting
        Inherits AbstractMfpView

        ''' <summary>
        ''' Message box helper titled from the parameter info; it is created in myInit.
        ''' </summary>
        Private myMessageBox As Library.CMessageBox
        ''' <summary>
        ''' Shared helper that owns lstSetting and its rows, picks the panel to show and handles
        ''' every change; all twelve DataChanged handlers and ReviewSubItem go through it.
        ''' </summary>
        Private myControl As CControl
        ''' <summary>
        ''' Starts as Nothing and is only handed to each CreateViewSubItem call in InitForm; the
        ''' selection handler indexes it by list row, so it relies on entry i matching row i.
        ''' </summary>
        Private myTypeList() As CConst.TypeAdminSetting

        ''' <summary> コンストラクタ </summary>
        ''' <param name="_DeviceInfo">デバイス情報</param>
        ''' <param name="_DeviceManagementInfo">デバイス管理情報</param>
        ''' <param name="_ParameterInfo">パラメーター情報</param>
        Public Sub New(ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, _
                       ByVal _DeviceInfo As DataObject.CDevice, _
                       ByVal _ParameterInfo As CParameterInfo)
            ' The base constructor runs first because myInit reads m_ParameterInfo and
            ' m_DeviceInfo.
            MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

            ' Creates lstSetting, the labels and the twelve ctl controls that myInit dereferences,
            ' so it must come before myInit.
            Call Me.InitializeComponent()

            ' Runs once per instance; the data itself is not loaded here but on the Load event.
            Call Me.myInit()
        End Sub

        ''' <summary> (初期化処理)自身のコントロールを初期化します </summary>
        Private Sub myInit()
            ' The title comes from the parameter info, so all boxes raised through this helper
            ' share one caption.
            Me.myMessageBox = New Library.CMessageBox(m_ParameterInfo.MessageBoxTitle)

            '共通コントロール制御クラス
            Me.myControl = New CControl(Me, _
                                m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, _
                                Me.lstSetting, _
                                Me.m_ParameterInfo, _
                                -1)

            'Control Style
            Library.CFormUtility.SetControlStyle(Me, Me.ToolTip1)

            ' The three title labels are copied into locals, passed to InitPanel, then written
            ' back.
            Dim lbl1 As Label = Me.lblName
            Dim lblAcs As Label = Me.lblTitle_Acs
            Dim lblDtl As Label = Me.lblDetail
            GUI.UserComponent.CTitle.InitPanel(lbl1, lblAcs, lblDtl)

            ' The write-back means that if InitPanel takes its arguments ByRef and replaces a
            ' label, the form's fields pick up the replacement.
            Me.lblDetail = lblDtl
            Me.lblTitle_Acs = lblAcs
            Me.lblName = lbl1
            '----------------------------------------------------------

            '共通コントロール制御クラス
            Call Me.myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetWareType, m_ParameterInfo)

            '各コントロールの初期化
            Call Me.AllInitialize()

            '設定項目の定義
            Call Me.myControl.InitListView(22, False)
        End Sub

        ''' <summary> 初期化する </summary>
        Private Sub InitForm()
            ' Builds the twelve list rows, each pairing a column-name key with its setting type,
            ' between BeginUpdateListView and EndUpdateListView; the row order here is the order
            ' myTypeList must follow and matches AllOff, AllInitialize and AddHandlerProcess.
            With Me.myControl
                '設定項目データ更新 - 開始
                Call .BeginUpdateListView()

                'IPX設定有効無効
                Call .CreateViewSubItem("ColumnName_IPXSettingEnable", Common.CConst.TypeAdminSetting.ctlIPXSettingEnable, myTypeList)
                'イーサネットフレームタイプ
                Call .CreateViewSubItem("ColumnName_NetworkSettingFrameType", Common.CConst.TypeAdminSetting.ctlNetworkSettingFrameType, myTypeList)
                'ユーザ認証設定
                Call .CreateViewSubItem("ColumnName_UserAuthenticationSetting", Common.CConst.TypeAdminSetting.ctlUserAuthenticationSetting, myTypeList)
                'NetWareプリントモード
                Call .CreateViewSubItem("ColumnName_NetWarePrintMode", Common.CConst.TypeAdminSetting.ctlNetWarePrintMode, myTypeList)
                'プリントサーバ名、パスワード
                Call .CreateViewSubItem("ColumnName_PServerServerName", Common.CConst.TypeAdminSetting.ctlPServerServerName, myTypeList)
                'ポーリング間隔
                Call .CreateViewSubItem("ColumnName_PServerQueueScanRate", Common.CConst.TypeAdminSetting.ctlPServerQueueScanRate, myTypeList)
                'NDS/Bindery設定
                Call .CreateViewSubItem("ColumnName_PServerMode", Common.CConst.TypeAdminSetting.ctlPServerMode, myTypeList)
                'ファイルサーバ名
                Call .CreateViewSubItem("ColumnName_PServerFileServer", Common.CConst.TypeAdminSetting.ctlPServerFileServer, myTypeList)
                'NDSコンテキスト名
                Call .CreateViewSubItem("ColumnName_PServerNdsContext", Common.CConst.TypeAdminSetting.ctlPServerNdsContext, myTypeList)
                'NDSツリー名
                Call .CreateViewSubItem("ColumnName_PServerNdsTree", Common.CConst.TypeAdminSetting.ctlPServerNdsTree, myTypeList)
                'プリンタ名
                Call .CreateViewSubItem("ColumnName_NPrinterPrinterName", Common.CConst.TypeAdminSetting.ctlNPrinterPrinterName, myTypeList)
                'プリンタ番号
                Call .CreateViewSubItem("ColumnName_NPrinterPrinterNo", Common.CConst.TypeAdminSetting.ctlNPrinterPrinterNo, myTypeList)

                '設定項目データ更新 - 終了
                Call .EndUpdateListView()
            End With
        End Sub

        ''' <summary> オブジェクト型をDeviceSnmpインスタンスに格納し、それを画面に表示します </summary>
        Private Sub ObjectToGUI()
            '添字を省略するとカレントを意味する
            With Me.m_DeviceInfo.DeviceData.DeviceAdminSetting.NetworkSetting.NetWare

                'IPX設定有効無効
                Me.ctlIPXSettingEnable.SetData(.IsEnableIpx)
                'イーサネットフレームタイプ
                Me.ctlNetworkSettingFrameType.SetData(.FrameType)
                'ユーザ認証設定
                Me.ctlUserAuthenticationSetting.SetData(.IsEnableAuthenticationSystem)
                'NetWareプリントモード
                Me.ctlNetWarePrintMode.SetData(.IsEnable, .PrintMode)

                'プリントサーバリスト先頭１個
                With .PServerList(0)
                    'プリントサーバ名、パスワード
                    Me.ctlPServerServerName.SetData(.Name, .IsPasswordEnable, .Password)
                    'ポーリング間隔
                    Me.ctlPServerQueueScanRate.SetData(.QueueScanRate)
                    'NDS/Bindery設定
                    Me.ctlPServerMode.SetData(.Mode)
                    'ファイルサーバ名
                    Me.ctlPServerFileServer.SetData(.FileServer)
                    'NDSコンテキスト名
                    Me.ctlPServerNdsContext.SetData(.Context)
                    'NDSツリー名
                    Me.ctlPServerNdsTree.SetData(.Tree)
                End With

                'NPrinter/RPrinterリスト先頭１個
                With .NPrinterList(0)
                    'プリンタ名
                    Me.ctlNPrinterPrinterName.SetData(.Name)
                    'プリンタ番号
                    Me.ctlNPrinterPrinterNo.SetData(.NumberValue.ToString())
                End With
            End With

            ' Reached only from ObjectToGUI, so the rows are built after every control already
            ' holds the device values. The values came from DeviceData while the helper was given
            ' DeviceDataB02; the printer number was shown as NumberValue.ToString().
            Call Me.InitForm()

            'UI制御
            With Me.ctlNetWarePrintMode
                ' Applies the enable state from the current print-mode checkbox and combo value;
                ' SelectedValue is an Object passed to a String parameter. Example: checked with
                ' "NPrinter" enables the two printer controls and disables the six print server
                ' controls.
                SetControlEnable(.chkData_Acs.Checked, .cmbData.SelectedValue)
            End With
            ' The returned edit flag is discarded here; the public ReviewSubItem makes the same
            ' call with -1 and returns its result.
            Call Me.myControl.ReviewSubItem(-1)
            ' Handlers are attached last, so the SetData calls made while loading reach no
            ' DataChanged handler on this form.
            Call Me.AddHandlerProcess()
        End Sub

        ''' <summary> DeviceSnmpインスタンスの値を、オブジェクトへ格納します </summary>
        ''' <param name="objDeviceAdminSetting">格納先のオブジェクト</param>
        Public Sub GUIToObject(ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)
            ' Writes into the caller's object, not into m_DeviceInfo, touching the same fields and
            ' the same first list entries that ObjectToGUI reads. The printer number goes to
            ' .Number though it was shown from NumberValue. Values are read even from controls
            ' that SetControlEnable has disabled.
            With objDeviceAdminSetting.NetworkSetting.NetWare
                'IPX設定有効無効
                Call Me.ctlIPXSettingEnable.GetData(.IsEnableIpx)
                'イーサネットフレームタイプ
                Call Me.ctlNetworkSettingFrameType.GetData(.FrameType)
                'ユーザ認証設定
                Call Me.ctlUserAuthenticationSetting.GetData(.IsEnableAuthenticationSystem)
                'NetWareプリントモード
                Call Me.ctlNetWarePrintMode.GetData(.IsEnable, .PrintMode)

                'プリントサーバリスト先頭１個
                With .PServerList(0)
                    'プリントサーバ名、パスワード
                    Call Me.ctlPServerServerName.GetData(.Name, .IsPasswordEnable, .Password)
                    'ポーリング間隔
                    Call Me.ctlPServerQueueScanRate.GetData(.QueueScanRate)
                    'NDS/Bindery設定
                    Call Me.ctlPServerMode.GetData(.Mode)
                    'ファイルサーバ名
                    Call Me.ctlPServerFileServer.GetData(.FileServer)
                    'NDSコンテキスト名
                    Call Me.ctlPServerNdsContext.GetData(.Context)
                    'NDSツリー名
                    Call Me.ctlPServerNdsTree.GetData(.Tree)
                End With

                'NPrinter/RPrinterリスト先頭１個
                With .NPrinterList(0)
                    'プリンタ名
                    Call Me.ctlNPrinterPrinterName.GetData(.Name)
                    'プリンタ番号
                    Call Me.ctlNPrinterPrinterNo.GetData(.Number)
                End With
            End With
        End Sub

        ''' <summary> 設定項目リストの表示を更新する </summary>
        Private Sub lstSetting_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSetting.SelectedIndexChanged
            ' SelectedIndexChanged also fires when the selection is cleared; with zero selected
            ' rows the shown panel is left unchanged.
            If Me.lstSetting.SelectedIndices.Count > 0 Then
                ' Hiding every control first keeps the previously shown one from remaining visible
                ' beside the new one.
                Call AllOff()

                ' Only the first selected row counts; its index picks the setting type from
                ' myTypeList, and the helper shows the matching panel.
                Call Me.myControl.VisibleTargetPanel(Me.myTypeList(Me.lstSetting.SelectedIndices(0)))
            End If
        End Sub

        ''' <summary> NDS/NDS以外ラジオボタンにより、プリントサーバフォームをコントロールする </summary>
        ''' <param name="blnFuncOn">NetWare印刷機能</param>
        ''' <param name="strPrintMode">NetWare印刷モード</param>
        Private Sub SetControlEnable(ByVal blnFuncOn As Boolean, ByVal strPrintMode As String)
            ' Both flags start False, so a print mode other than "PServer" or "NPrinter" leaves
            ' all eight dependent controls disabled even when the function is on.
            Dim blnPserver As Boolean
            Dim blnNprinter As Boolean

            ' Example: unchecked with "PServer" still disables all eight, because the checkbox is
            ' tested before the mode string.
            If blnFuncOn = True Then
                ' String match is exact and case-sensitive, so "pserver" falls through to the
                ' default False flags.
                Select Case strPrintMode
                    Case "PServer"
                        blnPserver = True
                        blnNprinter = False
                    Case "NPrinter"
                        blnPserver = False
                        blnNprinter = True
                End Select
            Else
                blnPserver = False
                blnNprinter = False
            End If
            ' The six print server controls share one flag and are enabled only in "PServer" mode.
            Me.ctlPServerServerName.Enabled = blnPserver
            Me.ctlPServerQueueScanRate.Enabled = blnPserver
            Me.ctlPServerMode.Enabled = blnPserver
            Me.ctlPServerFileServer.Enabled = blnPserver
            Me.ctlPServerNdsContext.Enabled = blnPserver
            Me.ctlPServerNdsTree.Enabled = blnPserver

            ' The two NPrinter controls are enabled only in "NPrinter" mode. The IPX, frame type,
            ' authentication and print mode controls are never disabled here.
            Me.ctlNPrinterPrinterName.Enabled = blnNprinter
            Me.ctlNPrinterPrinterNo.Enabled = blnNprinter
        End Sub

        ''' <summary> すべてのコントロールを非表示にする </summary>
        Private Sub AllOff()
            ' Every control is hidden regardless of which is visible; a new setting control must
            ' also be added here, or it stays visible beside the next one shown.
            Me.ctlIPXSettingEnable.Visible = False
            Me.ctlNetworkSettingFrameType.Visible = False
            Me.ctlUserAuthenticationSetting.Visible = False
            Me.ctlNetWarePrintMode.Visible = False
            Me.ctlPServerServerName.Visible = False
            Me.ctlPServerQueueScanRate.Visible = False
            Me.ctlPServerMode.Visible = False
            Me.ctlPServerFileServer.Visible = False
            Me.ctlPServerNdsContext.Visible = False
            Me.ctlPServerNdsTree.Visible = False
            Me.ctlNPrinterPrinterName.Visible = False
            Me.ctlNPrinterPrinterNo.Visible = False
        End Sub

        ''' <summary> 各コントロールの準備をする </summary>
        Private Sub AllInitialize()
            'IPX設定有効無効
            Me.ctlIPXSettingEnable.Dock = DockStyle.Fill
            'イーサネットフレームタイプ
            Me.ctlNetworkSettingFrameType.Dock = DockStyle.Fill
            'ユーザ認証設定
            Me.ctlUserAuthenticationSetting.Dock = DockStyle.Fill
            'NetWareプリントモード
            Me.ctlNetWarePrintMode.Dock = DockStyle.Fill
            'プリントサーバ名、パスワード
            Me.ctlPServerServerName.Dock = DockStyle.Fill
            'ポーリング間隔
            Me.ctlPServerQueueScanRate.Dock = DockStyle.Fill
            'NDS/Bindery設定
            Me.ctlPServerMode.Dock = DockStyle.Fill
            'ファイルサーバ名
            Me.ctlPServerFileServer.Dock = DockStyle.Fill
            'NDSコンテキスト名
            Me.ctlPServerNdsContext.Dock = DockStyle.Fill
            'NDSツリー名
            Me.ctlPServerNdsTree.Dock = DockStyle.Fill
            'プリンタ名
            Me.ctlNPrinterPrinterName.Dock = DockStyle.Fill
            'プリンタ番号
            Me.ctlNPrinterPrinterNo.Dock = DockStyle.Fill
        End Sub

        ''' <summary> 各種GUIイベントハンドラを追加する </summary>
        Private Sub AddHandlerProcess()
            'IPX設定有効無効
            AddHandler Me.ctlIPXSettingEnable.DataChanged, AddressOf ctlIPXSettingEnable_DataChanged
            'イーサネットフレームタイプ
            AddHandler Me.ctlNetworkSettingFrameType.DataChanged, AddressOf ctlNetworkSettingFrameType_DataChanged
            'ユーザ認証設定
            AddHandler Me.ctlUserAuthenticationSetting.DataChanged, AddressOf ctlUserAuthenticationSetting_DataChanged
            'NetWareプリントモード
            AddHandler Me.ctlNetWarePrintMode.DataChanged, AddressOf ctlNetWarePrintMode_DataChanged
            'プリントサーバ名、パスワード
            AddHandler Me.ctlPServerServerName.DataChanged, AddressOf ctlPServerServerName_DataChanged
            'ポーリング間隔
            AddHandler Me.ctlPServerQueueScanRate.DataChanged, AddressOf ctlPServerQueueScanRate_DataChanged
            'NDS/Bindery設定
            AddHandler Me.ctlPServerMode.DataChanged, AddressOf ctlPServerMode_DataChanged
            'ファイルサーバ名
            AddHandler Me.ctlPServerFileServer.DataChanged, AddressOf ctlPServerFileServer_DataChanged
            'NDSコンテキスト名
            AddHandler Me.ctlPServerNdsContext.DataChanged, AddressOf ctlPServerNdsContext_DataChanged
            'NDSツリー名
            AddHandler Me.ctlPServerNdsTree.DataChanged, AddressOf ctlPServerNdsTree_DataChanged
            'プリンタ名
            AddHandler Me.ctlNPrinterPrinterName.DataChanged, AddressOf ctlNPrinterPrinterName_DataChanged
            'プリンタ番号
            AddHandler Me.ctlNPrinterPrinterNo.DataChanged, AddressOf ctlNPrinterPrinterNo_DataChanged
        End Sub

        ''' <summary> 各GUIで値が更新された時の処理 - IPX設定有効無効 </summary>
        Private Sub ctlIPXSettingEnable_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Each handler passes its own setting type together with the parameter and device info
            ' to the shared helper, which does the change processing.
            Call Me.myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlIPXSettingEnable, Me.m_ParameterInfo, Me.m_DeviceInfo)
        End Sub

        ''' <summary> 各GUIで値が更新された時の処理     - イーサネットフレームタイプ </summary>
        Private Sub ctlNetworkSettingFrameType_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Same forwarding as the other handlers; only the setting type differs.
            Call Me.myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlNetworkSettingFrameType, Me.m_ParameterInfo, Me.m_DeviceInfo)
        End Sub

        ''' <summary> 各GUIで値が更新された時の処理     - ユーザ認証設定 </summary>
        Private Sub ctlUserAuthenticationSetting_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Same forwarding for the authentication setting.
            Call Me.myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlUserAuthenticationSetting, Me.m_ParameterInfo, Me.m_DeviceInfo)
        End Sub

        ''' <summary> 各GUIで値が更新された時の処理     - NetWareプリントモード </summary>
        Private Sub ctlNetWarePrintMode_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' The print mode handler is the only one that does more than forward the change.
            With Me.ctlNetWarePrintMode
                ' The enable state is recomputed before the helper is told of the change, so the
                ' dependent controls already match the new mode when it runs.
                SetControlEnable(.chkData_Acs.Checked, .cmbData.SelectedValue)
            End With

            ' Forwarded after the enable update, using the print mode's setting type.
            Call Me.myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlNetWarePrintMode, Me.m_ParameterInfo, Me.m_DeviceInfo)
        End Sub

        ''' <summary> 各GUIで値が更新された時の処理     - プリントサーバ名、パスワード </summary>
        Private Sub ctlPServerServerName_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Forwarding for the combined server name and password control.
            Call Me.myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlPServerServerName, Me.m_ParameterInfo, Me.m_DeviceInfo)
        End Sub

        ''' <summary> 各GUIで値が更新された時の処理     - ポーリング間隔 </summary>
        Private Sub ctlPServerQueueScanRate_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Forwarding for the queue scan rate control.
            Call Me.myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlPServerQueueScanRate, Me.m_ParameterInfo, Me.m_DeviceInfo)
        End Sub

        ''' <summary> 各GUIで値が更新された時の処理     - NDS/Bindery設定 </summary>
        Private Sub ctlPServerMode_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Forwarding for the NDS or Bindery mode control.
            Call Me.myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlPServerMode, Me.m_ParameterInfo, Me.m_DeviceInfo)
        End Sub

        ''' <summary> 各GUIで値が更新された時の処理     - ファイルサーバ名 </summary>
        Private Sub ctlPServerFileServer_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Forwarding for the file server control.
            Call Me.myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlPServerFileServer, Me.m_ParameterInfo, Me.m_DeviceInfo)
        End Sub

        ''' <summary> 各GUIで値が更新された時の処理     - NDSコンテキスト名 </summary>
        Private Sub ctlPServerNdsContext_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Forwarding for the NDS context control.
            Call Me.myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlPServerNdsContext, Me.m_ParameterInfo, Me.m_DeviceInfo)
        End Sub

        ''' <summary> 各GUIで値が更新された時の処理     - NDSツリー名 </summary>
        Private Sub ctlPServerNdsTree_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Forwarding for the NDS tree control.
            Call Me.myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlPServerNdsTree, Me.m_ParameterInfo, Me.m_DeviceInfo)
        End Sub

        ''' <summary> 各GUIで値が更新された時の処理     - プリンタ名 </summary>
        Private Sub ctlNPrinterPrinterName_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Forwarding for the printer name control.
            Call Me.myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlNPrinterPrinterName, Me.m_ParameterInfo, Me.m_DeviceInfo)
        End Sub

        ''' <summary> 各GUIで値が更新された時の処理     - プリンタ番号 </summary>
        Private Sub ctlNPrinterPrinterNo_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Forwarding for the printer number control.
            Call Me.myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlNPrinterPrinterNo, Me.m_ParameterInfo, Me.m_DeviceInfo)
        End Sub

        ''' <summary> ロード時の処理 </summary>
        Private Sub MfpRawSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' Loading the data, building the rows and attaching handlers all happen here;
            ' ObjectToGUI has no other caller in this form.
            Call Me.ObjectToGUI()
        End Sub

        ''' <summary> 設定結果を返却する </summary>
        Public Function ReviewSubItem() As DataObject.Device.Common.CEnumDefine.EEditFlag
            ' Passes -1, the same index given to the CControl constructor and used in ObjectToGUI,
            ' and returns the helper's edit flag.
            Return myControl.ReviewSubItem(-1)
        End Function

    End Class
End Namespace
