' Shows the device's FTP-related network settings as a list view, with one editing control per
' setting: proxy server address, proxy port, FTP sending, FTP port, timeout and FTP server. The
' constructor builds the form, and myInit then creates the message box and the shared CControl
' helper, docks the editors and prepares the list view. On Load, ObjectToGUI copies device values
' into the six editors, fills the list rows and only then attaches the DataChanged handlers.
' Selecting a row hides every editor and asks myControl to show the one for that row's setting
' type. GUIToObject copies the values back, and ReviewSubItem delegates to myControl.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common

Namespace GUI.MdiChild.AdminSetting.Network
Public Class MfpFtpSetting
    Inherits AbstractMfpView

#Region "変数"
    'MessageBoxクラス
    Private myMessageBox As Library.CMessageBox
    '共通の操作クラス
    Private myControl As CControl
    'タイプリスト
    Dim myTypeList() As CConst.TypeAdminSetting
#End Region


#Region "初期処理"


    ''' <summary>
    ''' Constractor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, _
                   ByVal _DeviceInfo As DataObject.CDevice, ByVal _ParameterInfo As CParameterInfo)
        ' myInit reads m_ParameterInfo and m_DeviceInfo, so the base constructor and
        ' InitializeComponent must both run before it. InitializeComponent also creates lstSetting
        ' and the ctl editors that myInit works on.
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        Call Me.InitializeComponent()

        'MessageBoxを設定
        Call myInit()
    End Sub

#End Region

#Region "初期処理"
    ''' <summary>
    ''' The order here matters: the helper object must exist before InitControl and InitListView are
    ''' called on it.
    ''' </summary>
    Private Sub myInit()

        With Me

            'MessageBox作成
            myMessageBox = New Library.CMessageBox(.m_ParameterInfo.MessageBoxTitle)
            '共通コントロール
            myControl = New CControl(Me, .m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, lstSetting, .m_ParameterInfo, -1)

            ' Applies the shared control style to the whole form, together with its tooltip
            ' component.
            Call Library.CFormUtility.SetControlStyle(Me, ToolTip1)

            ' Sets up the title panel from the name, title and detail labels.
            GUI.UserComponent.CTitle.InitPanel(lblName, lblTitle_Acs, lblDetail)

            'コントロール初期化
            Call .myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFtpType, .m_ParameterInfo)
            ' Docks every editor to Fill before any of them is shown, so whichever one becomes
            ' visible takes up its whole parent.
            Call AllInitialize()

            'リストビュー初期化
            Call .myControl.InitListView(22, False)
        End With

    End Sub
    ''' <summary>
    ''' 初期化処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitForm()
        ' The rows are created here, on Load, rather than in myInit, so they are added only after
        ' ObjectToGUI has put values into the editors.
        With Me.myControl
            ' BeginUpdateListView and EndUpdateListView bracket the six additions as one batch.
            .BeginUpdateListView()
            ' Each call adds one row from a column-name key and a setting type. The order of these
            ' calls fixes the row order: ServerAddress is row 0 and FtpdEnable is row 5.
            Call .CreateViewSubItem("ColumnName_ServerAddress", CConst.TypeAdminSetting.ctlProxyServerAddress, Me.myTypeList)
            Call .CreateViewSubItem("ColumnName_PortNo", CConst.TypeAdminSetting.ctlProxyPortNo, Me.myTypeList)
            Call .CreateViewSubItem("ColumnName_FtpEnable", CConst.TypeAdminSetting.ctlFtpSending, Me.myTypeList)
            Call .CreateViewSubItem("ColumnName_FtpPortNo", CConst.TypeAdminSetting.ctlFtpPortNo, Me.myTypeList)
            Call .CreateViewSubItem("ColumnName_TimeOut", CConst.TypeAdminSetting.ctlFtpTimeOut, Me.myTypeList)
            Call .CreateViewSubItem("ColumnName_FtpdEnable", CConst.TypeAdminSetting.ctlFtpServer, Me.myTypeList)
            .EndUpdateListView()
        End With
    End Sub

    ''' <summary>
    ''' オブジェクトＴｏ画面項目
    ''' </summary>
    ''' <remarks>DataObject（プリンタ）⇒Gui</remarks>
    Private Sub ObjectToGUI()

        ' Reads from DeviceData.DeviceAdminSetting.NetworkSetting. Proxy values come from
        ' FtpClient.Proxy, the sending, port and timeout values from FtpClient, and the server
        ' switch from Ftpd.
        With Me.m_DeviceInfo.DeviceData.DeviceAdminSetting.NetworkSetting

            '=========================================================================================
            '   プロキシサーバアドレス 
            '=========================================================================================
            Call Me.ctlProxyServerAddress.SetData(.FtpClient.Proxy.ServerAddress)
            '=========================================================================================
            '   プロキシサーバポート番号
            '=========================================================================================
            Call Me.ctlProxyPortNo.SetData(.FtpClient.Proxy.PortNo)
            '=========================================================================================
            ' FTP送信
            '=========================================================================================
            Call Me.ctlFtpSending.SetData(.FtpClient.IsEnable)
            '=========================================================================================
            ' ポート番号
            '=========================================================================================
            Call Me.ctlFtpPortNo.SetData(.FtpClient.PortNo)
            '=========================================================================================
            ' サーバタイムアウト
            '=========================================================================================
            Call Me.ctlFtpTimeOut.SetData(.FtpClient.TimeOut)
            '=========================================================================================
            ' FTPサーバ
            '=========================================================================================
            Call Me.ctlFtpServer.SetData(.Ftpd.IsEnable)

        End With
        'リストに項目追加
        Call Me.InitForm()
        ' ハンドラ追加
        Call Me.AddHandlerProcess()
    End Sub

    ''' <summary>
    ''' 画面項目ＴｏＯｂｊｅｃｔ
    ''' </summary>
    ''' <param name="objDeviceAdminSetting">デバイス情報</param>
    ''' <remarks>Gui⇒DataObject(プリンタ)</remarks>
    Public Overloads Sub GUIToObject(ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)

        ' Writes the editors into the NetworkSetting of the caller's object, field for field in
        ' the same order as ObjectToGUI. A setting added to one of these two methods needs a
        ' matching line in the other.
        With objDeviceAdminSetting.NetworkSetting

            '=========================================================================================
            '   プロキシサーバアドレス 
            '=========================================================================================
            Call Me.ctlProxyServerAddress.GetData(.FtpClient.Proxy.ServerAddress)
            '=========================================================================================
            '   プロキシサーバポート番号
            '=========================================================================================
            Call Me.ctlProxyPortNo.GetData(.FtpClient.Proxy.PortNo)
            '=========================================================================================
            ' FTP送信
            '=========================================================================================
            Call Me.ctlFtpSending.GetData(.FtpClient.IsEnable)
            '=========================================================================================
            ' ポート番号
            '=========================================================================================
            Call Me.ctlFtpPortNo.GetData(.FtpClient.PortNo)
            '=========================================================================================
            ' サーバタイムアウト
            '=========================================================================================
            Call Me.ctlFtpTimeOut.GetData(.FtpClient.TimeOut)
            '=========================================================================================
            ' FTPサーバ
            '=========================================================================================
            Call Me.ctlFtpServer.GetData(.Ftpd.IsEnable)


        End With

    End Sub

    ''' <summary>
    ''' リストアイテムクリック
    ''' </summary>
    ''' <param name="sender">イベント発生元コントロール</param>
    ''' <param name="e">引数</param>
    ''' <remarks></remarks>
    Private Sub lstSetting_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles lstSetting.SelectedIndexChanged
        ' A ListView can raise SelectedIndexChanged while nothing is selected, for example in the
        ' middle of moving from one row to another. This guard skips that case and leaves the
        ' current editor as it is.
        If lstSetting.SelectedIndices.Count > 0 Then
            '一旦すべてのコントロールを非表示にする
            Call Me.AllOff()
            ' Only the first selected index is used. Selecting row 2, for example, looks up
            ' myTypeList(2), which is the ctlFtpSending entry if the list follows InitForm's
            ' order.
            Call Me.myControl.VisibleTargetPanel(Me.myTypeList(lstSetting.SelectedIndices(0)))
        End If
    End Sub

    ''' <summary>
    ''' すべてオフ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AllOff()
        ' Hides all six editors, so that after a selection only the panel shown by
        ' VisibleTargetPanel stays visible.
        ctlProxyServerAddress.Visible = False
        ctlProxyPortNo.Visible = False
        ctlFtpSending.Visible = False
        ctlFtpPortNo.Visible = False
        ctlFtpTimeOut.Visible = False
        ctlFtpServer.Visible = False

    End Sub

    ''' <summary>
    ''' コントロール初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AllInitialize()
        ' All six editors share the same area and are told apart only by visibility.
        ctlProxyServerAddress.Dock = DockStyle.Fill
        ctlProxyPortNo.Dock = DockStyle.Fill
        ctlFtpSending.Dock = DockStyle.Fill
        ctlFtpPortNo.Dock = DockStyle.Fill
        ctlFtpTimeOut.Dock = DockStyle.Fill
        ctlFtpServer.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' ハンドラを追加する処理。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddHandlerProcess()
        ' The handlers are attached here, after ObjectToGUI has called SetData, so loading the
        ' first values does not go through DataChengedProcess by way of these handlers.
        AddHandler ctlProxyServerAddress.DataChanged, AddressOf ctlProxyServerAddress_DataChanged
        AddHandler ctlProxyPortNo.DataChanged, AddressOf ctlProxyPortNo_DataChanged
        AddHandler ctlFtpSending.DataChanged, AddressOf ctlFtpSending_DataChanged
        AddHandler ctlFtpPortNo.DataChanged, AddressOf ctlFtpPortNo_DataChanged
        AddHandler ctlFtpTimeOut.DataChanged, AddressOf ctlFtpTimeOut_DataChanged
        AddHandler ctlFtpServer.DataChanged, AddressOf ctlFtpServer_DataChanged
    End Sub

    ''' <summary>
    ''' プロキシサーバアドレスチェンジイベント
    ''' </summary>
    ''' <param name="sender">イベント発生元コントロール</param>
    ''' <param name="e">引数</param>
    ''' <remarks></remarks>
    Private Sub ctlProxyServerAddress_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Each DataChanged handler differs only in the setting type it passes. That type tells
        ' myControl which setting changed, together with the current parameter and device
        ' information.
        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlProxyServerAddress, Me.m_ParameterInfo, Me.m_DeviceInfo)
    End Sub

    ''' <summary>
    ''' プロキシサーバポート番号チェンジイベント
    ''' </summary>
    ''' <param name="sender">イベント発生元コントロール</param>
    ''' <param name="e">引数</param>
    ''' <remarks></remarks>
    Private Sub ctlProxyPortNo_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same pattern as the other handlers, with the proxy port number setting type.
        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlProxyPortNo, Me.m_ParameterInfo, Me.m_DeviceInfo)
    End Sub

    ''' <summary>
    ''' FTP送信チェンジイベント
    ''' </summary>
    ''' <param name="sender">イベント発生元コントロール</param>
    ''' <param name="e">引数</param>
    ''' <remarks></remarks>
    Private Sub ctlFtpSending_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same pattern as the other handlers, for the FTP sending switch.
        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlFtpSending, Me.m_ParameterInfo, Me.m_DeviceInfo)
    End Sub

    ''' <summary>
    ''' FTPポート番号チェンジイベント
    ''' </summary>
    ''' <param name="sender">イベント発生元コントロール</param>
    ''' <param name="e">引数</param>
    ''' <remarks></remarks>
    Private Sub ctlFtpPortNo_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same pattern as the other handlers, for the FTP port number.
        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlFtpPortNo, Me.m_ParameterInfo, Me.m_DeviceInfo)
    End Sub

    ''' <summary>
    ''' サーバタイムアウトチェンジイベント
    ''' </summary>
    ''' <param name="sender">イベント発生元コントロール</param>
    ''' <param name="e">引数</param>
    ''' <remarks></remarks>
    Private Sub ctlFtpTimeOut_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same pattern as the other handlers, for the FTP server timeout.
        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlFtpTimeOut, Me.m_ParameterInfo, Me.m_DeviceInfo)
    End Sub

    ''' <summary>
    ''' FTPサーバチェンジイベント
    ''' </summary>
    ''' <param name="sender">イベント発生元コントロール</param>
    ''' <param name="e">引数</param>
    ''' <remarks></remarks>
    Private Sub ctlFtpServer_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same pattern as the other handlers, for the FTP server switch.
        Call myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlFtpServer, Me.m_ParameterInfo, Me.m_DeviceInfo)
    End Sub

    ''' <summary>
    ''' フォームロードイベント
    ''' </summary>
    ''' <param name="sender">イベント発生元コントロール</param>
    ''' <param name="e">引数</param>
    ''' <remarks></remarks>
    Private Sub MfpFtpSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'リフレッシュ処理
        Call Me.ObjectToGUI()
    End Sub

#End Region

#Region "実行処理"


    ''' <summary>
    ''' サブアイテムレビュー
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Function ReviewSubItem() As DataObject.Device.Common.CEnumDefine.EEditFlag
        ' Passes -1, the same value given as the last argument when myControl was constructed in
        ' myInit. The edit flag comes straight from the helper.
        Return Me.myControl.ReviewSubItem(-1)
    End Function

#End Region


End Class
End Namespace
