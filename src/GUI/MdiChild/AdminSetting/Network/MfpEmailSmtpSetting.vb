' Shows the device's e-mail (SMTP) sending settings as a list of rows, where picking a row shows
' one of twelve editor controls stacked in the same docked area. The form's Load event calls
' ObjectToGUI, which copies the MailSend values read from m_DeviceInfo.DeviceData into the
' controls, builds the list rows through myControl, and only then attaches the DataChanged
' handlers. Each handler passes its own TypeAdminSetting value to myControl.DataChengedProcess.
' GUIToObject copies the control values back into a settings object supplied by the caller, and
' ReviewSubItem returns the edit flag that myControl reports.
Imports System.ComponentModel
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement

Namespace GUI.MdiChild.AdminSetting.Network
Public Class MfpEmailSmtpSetting

    '''--------------------------------------------
    ''' <summary>クラス変数宣言</summary>
    '''--------------------------------------------
    Private myMessageBox As Library.CMessageBox
    ''' <summary>
    ''' Shared helper for this form, built in myInit over the DeviceDataB02 admin settings and
    ''' lstSetting; every list, panel and change operation below goes through it.
    ''' </summary>
    Private myControl As Common.CControl
    ''' <summary>
    ''' Maps list rows to setting types: the selection handler indexes this array by the selected
    ''' row number, so its order has to match the order of the rows built in InitForm.
    ''' </summary>
    Private myTypeList As Common.CConst.TypeAdminSetting()

#Region " フォーム処理 "

    '''--------------------------------------------
    ''' <summary>コンストラクタ</summary>
    ''' <remarks>コントロールの初期化を行う</remarks>
    '''--------------------------------------------
    Public Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, _
                   ByVal _DeviceInfo As CDevice, _
                   ByVal _ParameterInfo As CParameterInfo)

        ' The base constructor runs first, and myInit reads m_ParameterInfo and m_DeviceInfo, so
        ' these three objects must be usable by the time InitializeComponent and myInit run.
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        InitializeComponent()

        '初期処理を行う
        myInit()
    End Sub
    '''--------------------------------------------
    ''' <summary>初期処理</summary>
    '''--------------------------------------------
    Private Sub myInit()

        '基本クラス生成
        myMessageBox = New Library.CMessageBox(m_ParameterInfo.MessageBoxTitle)
        ' myControl is created before any of the steps below, since each of them calls it.
        myControl = New Common.CControl(Me, m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, lstSetting, m_ParameterInfo, -1)

        '共通処理（コントロール制御より先に行う）
        Library.CFormUtility.SetControlStyle(Me, ToolTip1)

        'ペインの初期化
        GUI.UserComponent.CTitle.InitPanel(lblName, lblTitle_Acs, lblDetail)
        ' Sets myControl up for the e-mail SMTP node of the function tree, using the same
        ' parameter info the message box title came from.
        myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailSmtpType, m_ParameterInfo)

        ' Docks every editor control before the list is set up, so whichever control is made
        ' visible later fills the same area.
        AllInitialize()

        'リストをセット
        myControl.InitListView(22, False)


    End Sub

    '''----------------------------------------------------------
    ''' <summary>
    ''' 初期表示処理
    ''' </summary>
    '''----------------------------------------------------------
    Private Sub InitForm()

        ' Each CreateViewSubItem call adds one row, with a resource column-name key and its
        ' setting type, so the order of these twelve calls fixes the row order that myTypeList is
        ' indexed by.
        With myControl

            ' The Begin and End calls bracket all twelve row creations as one batch of list
            ' updates.
            .BeginUpdateListView()

            .CreateViewSubItem("ColumnName_MailSendEnable", Common.CConst.TypeAdminSetting.ctlMailSendEnable, myTypeList)
            .CreateViewSubItem("ColumnName_MailSendScanSending", Common.CConst.TypeAdminSetting.ctlMailSendScanSending, myTypeList)
            .CreateViewSubItem("ColumnName_MailSendStatusNotify", Common.CConst.TypeAdminSetting.ctlMailSendStatusNotify, myTypeList)
            .CreateViewSubItem("ColumnName_MailSendTotalCounterNotify", Common.CConst.TypeAdminSetting.ctlMailSendTotalCounterNotify, myTypeList)
            .CreateViewSubItem("ColumnName_MailSendServerAddress", Common.CConst.TypeAdminSetting.ctlMailSendServerAddress, myTypeList)
            .CreateViewSubItem("ColumnName_MailSendPortNo", Common.CConst.TypeAdminSetting.ctlMailSendPortNo, myTypeList)
            .CreateViewSubItem("ColumnName_MailSendUserSslTsl", Common.CConst.TypeAdminSetting.ctlMailSendUserSslTsl, myTypeList)
            .CreateViewSubItem("ColumnName_MailSendTimeOut", Common.CConst.TypeAdminSetting.ctlMailSendTimeOut, myTypeList)
            .CreateViewSubItem("ColumnName_MailSendServerLimit", Common.CConst.TypeAdminSetting.ctlMailSendServerLimit, myTypeList)
            .CreateViewSubItem("ColumnName_MailSendFrom", Common.CConst.TypeAdminSetting.ctlMailSendFrom, myTypeList)
            .CreateViewSubItem("ColumnName_MailSendAuthSetting", Common.CConst.TypeAdminSetting.ctlMailSendAuthSetting, myTypeList)
            .CreateViewSubItem("ColumnName_MailSendBinaryDivision", Common.CConst.TypeAdminSetting.ctlMailSendBinaryDivision, myTypeList)

            .EndUpdateListView()

        End With

    End Sub

    '''----------------------------------------------------------
    ''' <summary>
    ''' オブジェクトから画面へデータセット
    ''' </summary>
    '''----------------------------------------------------------
    Private Sub ObjectToGUI()

        ' Reads from DeviceData, while myControl was built over DeviceDataB02, so the values shown
        ' and the data myControl reviews come from two separate device-data properties.
        Dim objMailSend As DataObject.Device.AdminSetting.Network.CMailSend = _
        m_DeviceInfo.DeviceData.DeviceAdminSetting.NetworkSetting.MailSend

        With objMailSend

            'E-Mail送信設定
            ctlMailSendEnable.SetData(.IsEnable)
            'スキャン送信
            ctlMailSendScanSending.SetData(.IsScanSending)
            '状態通知機能
            ctlMailSendStatusNotify.SetData(.IsStatusNotify)
            'トータルカウンタ通知機能
            ctlMailSendTotalCounterNotify.SetData(.IsTotalCounterNotify)
            'SMTPサーバアドレス
            ctlMailSendServerAddress.SetData(.ServerAddress)
            'ポート番号
            ctlMailSendPortNo.SetData(.PortNo)
            'ポート番号(SSL)
            ctlMailSendUserSslTsl.SetData(.IsUserSslTsl, .SslTslPortNo)
            '接続タイムアウト
            ctlMailSendTimeOut.SetData(.TimeOut)
            '容量
            With .ServerLimit
                ' The server limit editor takes two values: whether the limit is on and the size.
                ctlMailSendServerLimit.SetData(.IsEnable, .LimitSize)
            End With
            '装置メールアドレス
            ctlMailSendFrom.SetData(.From)
            '認証の設定
            ctlMailSendAuthSetting.SetData(.Authentication)
            'バイナリ分割
            With .BinaryDivision
                ' Binary division is loaded as an on/off flag plus the display division size, and
                ' GUIToObject writes back the same two fields.
                ctlMailSendBinaryDivision.SetData(.IsEnable, .DispDivisionSize)
            End With

        End With

        '初期表示処理
        InitForm()

        ' Uses the send-enable checkbox state that was just loaded, in the same way the
        ' send-enable change handler does.
        SetControlEnable(ctlMailSendEnable.chkData_Acs.Checked)
        ' Reviews all rows with -1, the same argument the public ReviewSubItem uses; the returned
        ' flag is not used here.
        myControl.ReviewSubItem(-1)

        'ハンドラー追加
        Call AddHandlerProcess()

    End Sub

    '''----------------------------------------------------------
    ''' <summary>
    ''' 画面からオブジェクトへデータセット
    ''' </summary>
    '''----------------------------------------------------------
    Public Sub GUIToObject(ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)

        ' The settings object is a reference, so the GetData calls below write straight into the
        ' caller's NetworkSetting.MailSend instance rather than into a copy.
        Dim MailSend As DataObject.Device.AdminSetting.Network.CMailSend = _
            objDeviceAdminSetting.NetworkSetting.MailSend

        With MailSend

            'E-Mail送信設定
            ctlMailSendEnable.GetData(.IsEnable)
            'スキャン送信
            ctlMailSendScanSending.GetData(.IsScanSending)
            '状態通知機能
            ctlMailSendStatusNotify.GetData(.IsStatusNotify)
            'トータルカウンタ通知機能
            ctlMailSendTotalCounterNotify.GetData(.IsTotalCounterNotify)
            'SMTPサーバアドレス
            ctlMailSendServerAddress.GetData(.ServerAddress)
            'ポート番号
            ctlMailSendPortNo.GetData(.PortNo)
            'ポート番号(SSL)
            ctlMailSendUserSslTsl.GetData(.IsUserSslTsl, .SslTslPortNo)
            '接続タイムアウト
            ctlMailSendTimeOut.GetData(.TimeOut)
            '容量
            With .ServerLimit
                ' Writes the limit flag and size back in the same order that ObjectToGUI loaded
                ' them.
                ctlMailSendServerLimit.GetData(.IsEnable, .LimitSize)
            End With
            '装置メールアドレス
            ctlMailSendFrom.GetData(.From)
            '認証の設定
            ctlMailSendAuthSetting.GetData(.Authentication)
            'バイナリ分割
            With .BinaryDivision
                ' Writes DispDivisionSize, the same field ObjectToGUI showed, back together with
                ' the division flag.
                ctlMailSendBinaryDivision.GetData(.IsEnable, .DispDivisionSize)
            End With

        End With
    End Sub

#End Region


#Region " コントロールの制御処理 "

    ''' <summary>
    ''' Changes which editor is shown to match the selected list row.
    ''' </summary>
    Private Sub lstSetting_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSetting.SelectedIndexChanged
        ' Selection-changed events also fire when a row is deselected and nothing is selected; the
        ' count check skips that case, so the current editor stays visible.
        If lstSetting.SelectedIndices.Count > 0 Then
            '設定リスト非表示
            Call AllOff()

            '設定の表示切替
            myControl.VisibleTargetPanel(myTypeList(lstSetting.SelectedIndices(0)))
        End If

    End Sub
    Private Sub SetControlEnable(ByVal blnEnable As Boolean)

    End Sub

    ''' <summary>
    ''' Hides all twelve editors, so that VisibleTargetPanel leaves only the selected row's editor
    ''' visible in the shared docked area.
    ''' </summary>
    Private Sub AllOff()

        Me.ctlMailSendEnable.Visible = False
        Me.ctlMailSendScanSending.Visible = False
        Me.ctlMailSendStatusNotify.Visible = False
        Me.ctlMailSendTotalCounterNotify.Visible = False
        Me.ctlMailSendServerAddress.Visible = False
        Me.ctlMailSendPortNo.Visible = False
        Me.ctlMailSendUserSslTsl.Visible = False
        Me.ctlMailSendTimeOut.Visible = False
        Me.ctlMailSendServerLimit.Visible = False
        Me.ctlMailSendFrom.Visible = False
        Me.ctlMailSendAuthSetting.Visible = False
        Me.ctlMailSendBinaryDivision.Visible = False

    End Sub

    ''' <summary>
    ''' Fill docking places all twelve editors on top of each other, which is why AllOff must run
    ''' before a single one is shown.
    ''' </summary>
    Private Sub AllInitialize()
        Me.ctlMailSendEnable.Dock = DockStyle.Fill
        Me.ctlMailSendScanSending.Dock = DockStyle.Fill
        Me.ctlMailSendStatusNotify.Dock = DockStyle.Fill
        Me.ctlMailSendTotalCounterNotify.Dock = DockStyle.Fill
        Me.ctlMailSendServerAddress.Dock = DockStyle.Fill
        Me.ctlMailSendPortNo.Dock = DockStyle.Fill
        Me.ctlMailSendUserSslTsl.Dock = DockStyle.Fill
        Me.ctlMailSendTimeOut.Dock = DockStyle.Fill
        Me.ctlMailSendServerLimit.Dock = DockStyle.Fill
        Me.ctlMailSendFrom.Dock = DockStyle.Fill
        Me.ctlMailSendAuthSetting.Dock = DockStyle.Fill
        Me.ctlMailSendBinaryDivision.Dock = DockStyle.Fill
    End Sub

#End Region

#Region " ハンドラー制御 "


    ''' <summary>
    ''' Called once at the end of ObjectToGUI, after the loaded values are set. Running ObjectToGUI
    ''' a second time would attach each handler again.
    ''' </summary>
    Private Sub AddHandlerProcess()

        AddHandler ctlMailSendEnable.DataChanged, AddressOf ctlMailSendEnable_DataChanged
        AddHandler ctlMailSendScanSending.DataChanged, AddressOf ctlMailSendScanSending_DataChanged
        AddHandler ctlMailSendStatusNotify.DataChanged, AddressOf ctlMailSendStatusNotify_DataChanged
        AddHandler ctlMailSendTotalCounterNotify.DataChanged, AddressOf ctlMailSendTotalCounterNotify_DataChanged
        AddHandler ctlMailSendServerAddress.DataChanged, AddressOf ctlMailSendServerAddress_DataChanged
        AddHandler ctlMailSendPortNo.DataChanged, AddressOf ctlMailSendPortNo_DataChanged
        AddHandler ctlMailSendUserSslTsl.DataChanged, AddressOf ctlMailSendUserSslTsl_DataChanged
        AddHandler ctlMailSendTimeOut.DataChanged, AddressOf ctlMailSendTimeOut_DataChanged
        AddHandler ctlMailSendServerLimit.DataChanged, AddressOf ctlMailSendServerLimit_DataChanged
        AddHandler ctlMailSendFrom.DataChanged, AddressOf ctlMailSendFrom_DataChanged
        AddHandler ctlMailSendAuthSetting.DataChanged, AddressOf ctlMailSendAuthSetting_DataChanged
        AddHandler ctlMailSendBinaryDivision.DataChanged, AddressOf ctlMailSendBinaryDivision_DataChanged

    End Sub

    ''' <summary>
    ''' The enable checkbox needs extra work: its checked state is passed on first, and then the
    ''' usual change processing runs.
    ''' </summary>
    Private Sub ctlMailSendEnable_DataChanged(ByVal sender As Object, ByVal e As EventArgs)

        SetControlEnable(ctlMailSendEnable.chkData_Acs.Checked)
        ' Reports the change to myControl, tagged with this control's setting type and the current
        ' parameter and device info.
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlMailSendEnable, m_ParameterInfo, m_DeviceInfo)

    End Sub

    ''' <summary>
    ''' Each handler from here on only passes its own setting type to DataChengedProcess; when
    ''' adding a new setting, add its handler here, add it to AddHandlerProcess, AllOff,
    ''' AllInitialize and InitForm, and keep the same order.
    ''' </summary>
    Private Sub ctlMailSendScanSending_DataChanged(ByVal sender As Object, ByVal e As EventArgs)

        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlMailSendScanSending, m_ParameterInfo, m_DeviceInfo)

    End Sub

    Private Sub ctlMailSendStatusNotify_DataChanged(ByVal sender As Object, ByVal e As EventArgs)

        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlMailSendStatusNotify, m_ParameterInfo, m_DeviceInfo)

    End Sub

    Private Sub ctlMailSendTotalCounterNotify_DataChanged(ByVal sender As Object, ByVal e As EventArgs)

        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlMailSendTotalCounterNotify, m_ParameterInfo, m_DeviceInfo)

    End Sub

    Private Sub ctlMailSendServerAddress_DataChanged(ByVal sender As Object, ByVal e As EventArgs)

        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlMailSendServerAddress, m_ParameterInfo, m_DeviceInfo)

    End Sub

    Private Sub ctlMailSendPortNo_DataChanged(ByVal sender As Object, ByVal e As EventArgs)

        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlMailSendPortNo, m_ParameterInfo, m_DeviceInfo)

    End Sub

    Private Sub ctlMailSendUserSslTsl_DataChanged(ByVal sender As Object, ByVal e As EventArgs)

        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlMailSendUserSslTsl, m_ParameterInfo, m_DeviceInfo)

    End Sub

    Private Sub ctlMailSendTimeOut_DataChanged(ByVal sender As Object, ByVal e As EventArgs)

        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlMailSendTimeOut, m_ParameterInfo, m_DeviceInfo)

    End Sub

    Private Sub ctlMailSendServerLimit_DataChanged(ByVal sender As Object, ByVal e As EventArgs)

        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlMailSendServerLimit, m_ParameterInfo, m_DeviceInfo)

    End Sub

    Private Sub ctlMailSendFrom_DataChanged(ByVal sender As Object, ByVal e As EventArgs)

        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlMailSendFrom, m_ParameterInfo, m_DeviceInfo)

    End Sub

    Private Sub ctlMailSendAuthSetting_DataChanged(ByVal sender As Object, ByVal e As EventArgs)

        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlMailSendAuthSetting, m_ParameterInfo, m_DeviceInfo)

    End Sub

    Private Sub ctlMailSendBinaryDivision_DataChanged(ByVal sender As Object, ByVal e As EventArgs)

        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlMailSendBinaryDivision, m_ParameterInfo, m_DeviceInfo)

    End Sub

#End Region

#Region " コントロールのデータセット "


    ''' <summary>
    ''' Loading is done on the form's Load event rather than in the constructor, so the controls are
    ''' filled after construction and docking are finished.
    ''' </summary>
    Private Sub MfpEmailSmtpSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ObjectToGUI()
    End Sub

    ''' <summary>
    ''' Lets the owner ask for the editing state of all rows at once, using -1 just as ObjectToGUI
    ''' does.
    ''' </summary>
    Public Function ReviewSubItem() As Device.Common.CEnumDefine.EEditFlag
        Return myControl.ReviewSubItem(-1)
    End Function

#End Region


End Class
End Namespace
