' Shows and edits the device's POP mail-receive administrator settings as a list of setting rows,
' each backed by one user control. On Load, ObjectToGUI copies the values from
' m_DeviceInfo.DeviceData into the seven controls. It then builds the list rows through myControl
' and only afterwards attaches the DataChanged handlers. Choosing a row hides every control and
' shows the one for that row's setting type. GUIToObject copies the edited values back into an
' admin-setting object the caller supplies, and ReviewSubItem reports the edit state through
' myControl.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.AbstractFormViewCommon


Namespace GUI.MdiChild.AdminSetting.Network
Public Class MfpEmailPopSetting
    Inherits GUI.MdiChild.AbstractMfpView

#Region "初期表示"

#Region "初期処理"
    '--- メンバー ----------------------------------------------------------------
    Private myMessageBox As CMessageBox
    ''' <summary>
    ''' Helper created in myInit from this form, the admin-setting data, lstSetting and the
    ''' parameters. List building, panel switching and change processing all go through it, so it
    ''' must exist before Load runs ObjectToGUI.
    ''' </summary>
    Private myControl As CControl
    ''' <summary>
    ''' Passed to every CreateViewSubItem call in InitForm and read by list-row index in
    ''' lstSetting_SelectedIndexChanged, so its entries are expected to follow the order in which
    ''' InitForm creates the rows.
    ''' </summary>
    Private myTypeList() As CConst.TypeAdminSetting

    '------------------------------------------------------
    'コンストラクタ
    '------------------------------------------------------
    Public Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, ByVal _DeviceInfo As CDevice, ByVal _ParameterInfo As CParameterInfo)
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Call myInit()

    End Sub

    '------------------------------------------------------
    'Form初期処理
    '------------------------------------------------------
    Private Sub myInit()

        myMessageBox = New CMessageBox(m_ParameterInfo.MessageBoxTitle)
        ' Built before InitControl, AllInitialize and InitListView below, because those calls use
        ' myControl or set up the controls it will switch between.
        myControl = New CControl(Me, m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, lstSetting, m_ParameterInfo, -1)

        'フォームスタイルの設定
        Call CFormUtility.SetControlStyle(Me, ToolTip1)

        'パネルのスタイル設定
        Call CTitle.InitPanel(lblName, lblTitle_Acs, lblDetail)

        'フォーム個別の初期処理
        Call myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailPopType, m_ParameterInfo)

        'すべてのユーザコントロールの初期設定
        Call AllInitialize()

        'リストビューの初期化
        Call myControl.InitListView(22, False)

    End Sub

    '------------------------------------------------------
    '画面の初期表示
    '------------------------------------------------------
#End Region

    ''' <summary>
    ''' Creates one list row per setting control, in this fixed order: enable, server address, port,
    ''' SSL/TLS, user name, APOP, timeout. Row positions in lstSetting follow this order.
    ''' </summary>
    Private Sub InitForm()

        With myControl

            ' Begin and End bracket all seven row insertions, so the list view is refreshed once
            ' at the end rather than after each row.
            Call .BeginUpdateListView()

            .CreateViewSubItem("ColumnName_MailReceiveEnable", CConst.TypeAdminSetting.ctlMailReceiveEnable, myTypeList)
            .CreateViewSubItem("ColumnName_MailReceiveServerAddress", CConst.TypeAdminSetting.ctlMailReceiveServerAddress, myTypeList)
            .CreateViewSubItem("ColumnName_MailReceivePortNo", CConst.TypeAdminSetting.ctlMailReceivePortNo, myTypeList)
            .CreateViewSubItem("ColumnName_MailReceiveUserSslTsl", CConst.TypeAdminSetting.ctlMailReceiveUserSslTsl, myTypeList)
            .CreateViewSubItem("ColumnName_MailReceiveUserName", CConst.TypeAdminSetting.ctlMailReceiveUserName, myTypeList)
            .CreateViewSubItem("ColumnName_MailReceiveApop", CConst.TypeAdminSetting.ctlMailReceiveApop, myTypeList)
            .CreateViewSubItem("ColumnName_MailReceiveTimeOut", CConst.TypeAdminSetting.ctlMailReceiveTimeOut, myTypeList)

            Call .EndUpdateListView()

        End With

    End Sub

    '-------------------------------------------------------------
    Private Sub ObjectToGUI()

        '管理者設定
        With m_DeviceInfo.DeviceData.DeviceAdminSetting.NetworkSetting.MailReceive
            ctlMailReceiveEnable.SetData(.IsEnable)
            ctlMailReceiveServerAddress.SetData(.ServerAddress)
            ctlMailReceivePortNo.SetData(.PortNo)
            ' Some rows edit several fields: the SSL/TLS control carries its flag and its own port
            ' number, and the user-name control carries the user, the password-enable flag and the
            ' password.
            ctlMailReceiveUserSslTsl.SetData(.IsUserSslTsl, .SslTslPortNo)
            ctlMailReceiveUserName.SetData(.User, .IsPasswordEnable, .Password)
            ctlMailReceiveApop.SetData(.IsApop)
            ctlMailReceiveTimeOut.SetData(.TimeOut)
        End With 'm_DeviceInfo.DeviceData.DeviceAdminSetting.NetworkSetting.MailReceive

        'リストビュー内容設定
        Call InitForm()

        ' Runs after the controls are filled, so the enable state follows the loaded checkbox
        ' value rather than the designer default.
        Call SetControlEnable(ctlMailReceiveEnable.chkData_Acs.Checked)
        '文字数カウントの更新
        Call myControl.ReviewSubItem(-1)

        ' Handlers are attached last, so the SetData calls above run with no DataChanged handler
        ' attached. AddHandler adds a new subscription on each call, so calling ObjectToGUI a
        ' second time would run every handler twice per change.
        Call AddHandlerProcess()

    End Sub

    '-------------------------------------------------------------
    Public Sub GUIToObject(ByRef objDeviceAdminSetting As CDeviceAdminSetting)

        ' Writes into the object passed in, not into m_DeviceInfo. Each property is passed as an
        ' argument, and VB copies the value back into the property after the call when the
        ' parameter is ByRef.
        With objDeviceAdminSetting.NetworkSetting.MailReceive
            ctlMailReceiveEnable.GetData(.IsEnable)
            ctlMailReceiveServerAddress.GetData(.ServerAddress)
            ctlMailReceivePortNo.GetData(.PortNo)
            ctlMailReceiveUserSslTsl.GetData(.IsUserSslTsl, .SslTslPortNo)
            ctlMailReceiveUserName.GetData(.User, .IsPasswordEnable, .Password)
            ctlMailReceiveApop.GetData(.IsApop)
            ctlMailReceiveTimeOut.GetData(.TimeOut)
        End With

    End Sub

    '------------------------------------------------------
    '①管理者設定一覧の選択インデックス変更時
    '------------------------------------------------------
    Private Sub lstSetting_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSetting.SelectedIndexChanged

        'リストから選択されたものに合わせて表示するセッティングページを切り替え
        If (lstSetting.SelectedIndices.Count > 0) Then

            ' Everything is hidden first so that only the page chosen next is visible. When
            ' nothing is selected, no branch runs and the previous page stays shown.
            Call AllOff()
            ' Only the first selected index is used. If the rows were registered in InitForm
            ' order, selecting the second row (index 1) reads myTypeList(1) and shows the
            ' server-address control.
            Call myControl.VisibleTargetPanel(myTypeList(lstSetting.SelectedIndices.Item(0)))

        End If

    End Sub

    '------------------------------------------------------
    'コントロールの制御
    '------------------------------------------------------
    Private Sub SetControlEnable(ByVal blnEnable As Boolean)

    End Sub

    '------------------------------------------------------
    '①すべてのコントロールを非表示にする
    '------------------------------------------------------
    Private Sub AllOff()

        'デフォルトですべて非表示にする
        Me.ctlMailReceiveEnable.Visible = False
        ' Every setting control must appear here; a control left out would stay visible next to
        ' the newly selected page.
        Me.ctlMailReceiveServerAddress.Visible = False
        Me.ctlMailReceivePortNo.Visible = False
        Me.ctlMailReceiveUserSslTsl.Visible = False
        Me.ctlMailReceiveUserName.Visible = False
        Me.ctlMailReceiveApop.Visible = False
        Me.ctlMailReceiveTimeOut.Visible = False

    End Sub

    '------------------------------------------------------
    'すべてのユーザコントロールの初期設定
    '------------------------------------------------------
    Private Sub AllInitialize()

        'すべてのUserControlのドッキングを設定する
        Me.ctlMailReceiveEnable.Dock = DockStyle.Fill
        ' Every control fills its container, so switching visibility shows one full-size page at a
        ' time in the same area.
        Me.ctlMailReceiveServerAddress.Dock = DockStyle.Fill
        Me.ctlMailReceivePortNo.Dock = DockStyle.Fill
        Me.ctlMailReceiveUserSslTsl.Dock = DockStyle.Fill
        Me.ctlMailReceiveUserName.Dock = DockStyle.Fill
        Me.ctlMailReceiveApop.Dock = DockStyle.Fill
        Me.ctlMailReceiveTimeOut.Dock = DockStyle.Fill

    End Sub

    '----------------------------------------------------------------------
    'ユーザーコントロールのイベントハンドラ設定
    '----------------------------------------------------------------------
    Private Sub AddHandlerProcess()

        ' Each control's DataChanged event is wired to a handler that reports its own setting
        ' type.
        AddHandler ctlMailReceiveEnable.DataChanged, AddressOf ctlMailReceiveEnable_DataChanged

        AddHandler ctlMailReceiveServerAddress.DataChanged, AddressOf ctlMailReceiveServerAddress_DataChanged

        AddHandler ctlMailReceivePortNo.DataChanged, AddressOf ctlMailReceivePortNo_DataChanged

        AddHandler ctlMailReceiveUserSslTsl.DataChanged, AddressOf ctlMailReceiveUserSslTsl_DataChanged

        AddHandler ctlMailReceiveUserName.DataChanged, AddressOf ctlMailReceiveUserName_DataChanged

        AddHandler ctlMailReceiveApop.DataChanged, AddressOf ctlMailReceiveApop_DataChanged

        AddHandler ctlMailReceiveTimeOut.DataChanged, AddressOf ctlMailReceiveTimeOut_DataChanged

    End Sub

    '----------------------------------------------------------------------
    'ユーザーコントロールのDataChangedイベント

    '受信(POPプロトコルによるEメールの受信の有効・無効)
    Private Sub ctlMailReceiveEnable_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The enable checkbox is applied first, then the change is passed to myControl like any
        ' other row.
        Call SetControlEnable(ctlMailReceiveEnable.chkData_Acs.Checked)

        ' Each handler passes the TypeAdminSetting value of the control that raised the event. A
        ' mismatched value would make myControl process the change for the wrong row.
        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlMailReceiveEnable, m_ParameterInfo, m_DeviceInfo)

    End Sub

    '----------------------------------------------------------------------
    '受信サーバアドレス
    Private Sub ctlMailReceiveServerAddress_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Same pattern as the other handlers, with only the setting type differing.
        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlMailReceiveServerAddress, m_ParameterInfo, m_DeviceInfo)

    End Sub

    '----------------------------------------------------------------------
    'ポート番号
    Private Sub ctlMailReceivePortNo_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlMailReceivePortNo, m_ParameterInfo, m_DeviceInfo)

    End Sub

    '----------------------------------------------------------------------
    'ポート番号(SSL)
    Private Sub ctlMailReceiveUserSslTsl_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlMailReceiveUserSslTsl, m_ParameterInfo, m_DeviceInfo)

    End Sub

    '----------------------------------------------------------------------
    'ユーザー名
    Private Sub ctlMailReceiveUserName_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlMailReceiveUserName, m_ParameterInfo, m_DeviceInfo)

    End Sub

    '----------------------------------------------------------------------
    'APOP認証
    Private Sub ctlMailReceiveApop_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlMailReceiveApop, m_ParameterInfo, m_DeviceInfo)

    End Sub

    '----------------------------------------------------------------------
    '接続タイムアウト時間
    Private Sub ctlMailReceiveTimeOut_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlMailReceiveTimeOut, m_ParameterInfo, m_DeviceInfo)

    End Sub

    '----------------------------------------------------------------------
    Private Sub MfpEmailPopSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '画面へ情報反映
        Call ObjectToGUI()

    End Sub
#End Region

#Region "編集項目取得"

    ''' <summary>
    ''' Lets the owning code ask for the edit flag. It forwards to myControl with the same -1
    ''' argument used after loading, so both calls give the same kind of result.
    ''' </summary>
    Public Function ReviewSubItem() As CEnumDefine.EEditFlag

        Return myControl.ReviewSubItem(-1)

    End Function

#End Region

End Class
End Namespace
