' Shows and edits a device's NTP time settings (enable flag, server address and port number) as a
' list view with one row per setting, plus one editor control per row. The constructor prepares
' the helper objects and the empty list. On Load, ObjectToGUI copies the device values into the
' three editors, builds the rows, refreshes their displayed values and only then attaches the
' DataChanged handlers. Selecting a row hides all editors and shows the one for that row.
' GUIToObject later copies the editor values back into a caller-supplied CDeviceAdminSetting.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common.CConst
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent

Namespace GUI.MdiChild.AdminSetting.Network
''' <summary>
''' One editor control per NTP field; myTypeList is passed to CControl with each row and read back
''' by selected row index, so its order must follow the row order built in InitForm.
''' </summary>
Public Class MfpTimeCompensationSetting

    Inherits GUI.MdiChild.AbstractMfpView

#Region " 変数 "
    ''' <summary>MessageBox表示クラス</summary>
    Private myMessageBox As Library.CMessageBox
    ''' <summary>Control制御クラス</summary>
    Private myControl As GUI.MdiChild.AdminSetting.Common.CControl
    ''' <summary>TypeAdminSetting</summary>
    Private myTypeList() As TypeAdminSetting
#End Region

#Region " コンストラクタ "

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="_DeviceManagementInfo"></param>
    ''' <param name="_DeviceInfo"></param>
    ''' <param name="_ParameterInfo"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, ByVal _DeviceInfo As CDevice, ByVal _ParameterInfo As CParameterInfo)
        ' The base constructor runs first, so m_DeviceManagementInfo, m_DeviceInfo and
        ' m_ParameterInfo are set before myInit reads them.
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        InitializeComponent()
        ' Must follow InitializeComponent, because myInit uses designer-created controls such as
        ' lstSetting, ToolTip1 and the title labels.
        myInit()
    End Sub

#End Region

#Region " フォームイベント "
    ''' <summary>
    ''' Formのすべてのコントロールの初期化を行います
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub myInit()
        ' The message box title comes from the parameter info stored by the base constructor.
        myMessageBox = New Library.CMessageBox(m_ParameterInfo.MessageBoxTitle)
        'Control制御クラス生成
        myControl = New Common.CControl(Me, _
                                        m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, _
                                        Me.lstSetting, _
                                        m_ParameterInfo, _
                                        -1)

        '.NETコントロールのPlugin用スタイル定義を行います
        Library.CFormUtility.SetControlStyle(Me, ToolTip1)

        'タイトル表示
        UserComponent.CTitle.InitPanel(lblName, lblTitle_Acs, lblDetail)

        '初期処理(Control制御クラス)
        myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTimeCompensationType, _
                              m_ParameterInfo)

        '全てのユーザーコントロールをVisibleで初期化
        AllInitialize()

        'ListViewのヘッダの設定
        myControl.InitListView(22, False)
    End Sub

    ''' <summary>
    ''' フォーム項目だしの為の情報変換処理を行います。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitForm()
        ' Rows are added between BeginUpdateListView and EndUpdateListView so the list is redrawn
        ' once rather than per row.
        With myControl
            'Listviewを更新中状態にする
            .BeginUpdateListView()

            ' The order of these three calls fixes the row order, which
            ' lstSetting_SelectedIndexChanged relies on: row 0 is the enable flag, row 1 the
            ' server address, row 2 the port.
            .CreateViewSubItem("ColumnName_NtpEnable", TypeAdminSetting.ctlNtpEnable, myTypeList)
            .CreateViewSubItem("ColumnName_NtpServerAddress", TypeAdminSetting.ctlNtpServerAddress, myTypeList)
            .CreateViewSubItem("ColumnName_NtpPortNo", TypeAdminSetting.ctlNtpPortNo, myTypeList)

            'Listviewの更新終了
            .EndUpdateListView()
        End With
    End Sub

    ''' <summary>
    ''' 表示処理を行います。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ObjectToGUI()
        'フォームへの設定値反映
        With m_DeviceInfo.DeviceData.DeviceAdminSetting.NetworkSetting.Ntp
            ' The values are filled in before AddHandlerProcess runs, so this initial fill does
            ' not reach the DataChanged handlers or DataChengedProcess.
            ctlNtpEnable.SetData(.IsEnable)
            ctlNtpServerAddress.SetData(.ServerAddress)
            ctlNtpPortNo.SetData(.PortNo)
        End With

        'フォーム項目だしの為の情報変換処理を行います。
        InitForm()

        '設定
        ' - (IsEnable)項目のチェック状態にて、入力制御を行います。
        SetControlEnable(ctlNtpEnable.chkData_Acs.Checked)
        'Listviewの値を更新
        myControl.ReviewSubItem(-1)

        '各コントロール別の処理のセット
        AddHandlerProcess()
    End Sub

    ''' <summary>
    ''' GUI保持情報から本体情報への変換処理を行います。
    ''' </summary>
    ''' <param name="objDeviceAdminSetting"></param>
    ''' <remarks></remarks>
    Public Sub GUIToObject(ByRef objDeviceAdminSetting As CDeviceAdminSetting)
        ' Writes into the Ntp settings of the object the caller passes, not into m_DeviceInfo.
        With objDeviceAdminSetting.NetworkSetting.Ntp
            ctlNtpEnable.GetData(.IsEnable)
            ctlNtpServerAddress.GetData(.ServerAddress)
            ctlNtpPortNo.GetData(.PortNo)
        End With
    End Sub

    ''' <summary>
    ''' リストビューボックス選択イベント処理です。
    ''' 選択された項目に応じたコントロールを表示します。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lstSetting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles lstSetting.SelectedIndexChanged
        ' When the selection is cleared the count is 0 and nothing changes, so the last shown
        ' editor stays visible and SelectedIndices(0) is never read on an empty collection.
        If lstSetting.SelectedIndices.Count > 0 Then
            '全てのユーザーコントロールをVisibleでオフ
            AllOff()
            '選択されている項目のみVisibleオンになるようにする。
            myControl.VisibleTargetPanel(myTypeList(lstSetting.SelectedIndices(0)))
        End If
    End Sub

    ''' <summary>
    ''' 項目設定によるコントロール制御を行います。
    ''' </summary>
    ''' <param name="blnEnable"></param>
    ''' <remarks></remarks>
    Private Sub SetControlEnable(ByVal blnEnable As Boolean)

    End Sub

#End Region

#Region " コントロール制御 "
    ''' <summary>
    ''' 全てのコントロールをInvisibleにします
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AllOff()
        ' Hides every editor before the selected one is shown, so at most one is visible after a
        ' selection.
        ctlNtpEnable.Visible = False
        ctlNtpServerAddress.Visible = False
        ctlNtpPortNo.Visible = False
    End Sub

    ''' <summary>
    ''' 全てのユーザーコントロールのDockプロパティを初期化します
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AllInitialize()
        ' Fill docking makes whichever editor is made visible take up its whole container.
        ctlNtpEnable.Dock = DockStyle.Fill
        ctlNtpServerAddress.Dock = DockStyle.Fill
        ctlNtpPortNo.Dock = DockStyle.Fill
    End Sub
#End Region

#Region " コントロール別処理 "
    ''' <summary>
    ''' 各コントロール用イベントハンドラの設定を行います。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddHandlerProcess()
        ' - 初期処理(コントロール通知)
        AddHandler ctlNtpEnable.DataChanged, AddressOf Me.ctlNtpEnable_DataChanged
        AddHandler ctlNtpServerAddress.DataChanged, AddressOf Me.ctlNtpServerAddress_DataChanged
        AddHandler ctlNtpPortNo.DataChanged, AddressOf Me.ctlNtpPortNo_DataChanged
    End Sub

    ''' <summary>
    ''' NTP(有効・無効)にて、入力制御を行います。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctlNtpEnable_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' - (IsEnable)項目のチェック状態にて、入力制御を行います。
        SetControlEnable(ctlNtpEnable.chkData_Acs.Checked)

        'Listviewの再設定
        myControl.DataChengedProcess(TypeAdminSetting.ctlNtpEnable, m_ParameterInfo, m_DeviceInfo)
    End Sub
    ''' <summary>
    ''' Each field handler passes its own TypeAdminSetting, so DataChengedProcess receives which
    ''' row's value changed, together with the parameter and device info.
    ''' </summary>
    Private Sub ctlNtpServerAddress_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
        'Listviewの再設定
        myControl.DataChengedProcess(TypeAdminSetting.ctlNtpServerAddress, m_ParameterInfo, m_DeviceInfo)
    End Sub
    Private Sub ctlNtpPortNo_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
        'Listviewの再設定
        myControl.DataChengedProcess(TypeAdminSetting.ctlNtpPortNo, m_ParameterInfo, m_DeviceInfo)
    End Sub

    ''' <summary>
    ''' Loading the device values is deferred to Load, after the constructor has finished setting up
    ''' the controls.
    ''' </summary>
    Private Sub MfpTimeCompensationSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ObjectToGUI()
    End Sub

    ''' <summary>
    ''' Makes the same ReviewSubItem(-1) call that ObjectToGUI makes, and returns its edit flag to
    ''' the caller.
    ''' </summary>
    Public Function ReviewSubItem() As CEnumDefine.EEditFlag
        Return myControl.ReviewSubItem(-1)
    End Function
#End Region

End Class
End Namespace
