' Shows six contact and support fields of a device's admin settings in six user controls, with a
' list view whose rows pick which control is shown. The constructor and myInit build the helpers
' and lay out the controls. The Load event then copies the device data into the controls, builds
' the list rows and wires the change handlers, in that order. Selecting a row hides every control
' and lets CControl show the one for that row, and each control's DataChanged event is passed to
' CControl with its own CConst.TypeAdminSetting value. GUIToObject copies the six values back into
' a caller's admin-setting object, and ReviewSubItem leaves the change check to CControl.
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement

Namespace GUI.MdiChild.AdminSetting
''' <summary>
''' ＭＦＰオンラインサポート設定画面クラス
''' </summary>
Partial Public Class MfpOnlineSupportSetting
    Inherits AbstractMfpView

#Region " フィールド "


#End Region

#Region " プロパティ "


#End Region

#Region " コンストラクタ "


    ''' <summary>
    ''' The base constructor gets the three info objects before anything else. myInit is called
    ''' after InitializeComponent because it uses designer-made controls such as lstSetting, lblName
    ''' and the six ctl user controls.
    ''' </summary>
    Public Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, ByVal _DeviceInfo As DataObject.CDevice, ByVal _ParameterInfo As CParameterInfo)
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        '' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        '' InitializeComponent() 呼び出しの後で初期化を追加します。
        myInit()
    End Sub

#End Region

#Region "変数宣言"

    ''' <summary>
    ''' メッセージボックスクラス
    ''' </summary>
    Private myMessageBox As CMessageBox

    ''' <summary>
    ''' 特殊コントロールクラス
    ''' </summary>
    ''' <remarks>項目のリスト化などに使用</remarks>
    Private myControl As CControl

    ''' <summary>
    ''' Indexed by the selected list row in lstSetting_SelectedIndexChanged, so its entries must
    ''' follow the order in which InitForm creates the rows. It is never assigned in this class
    ''' itself.
    ''' </summary>
    Private myTypeList() As CConst.TypeAdminSetting
#End Region

#Region "初期処理"
    ''' <summary>
    ''' 初期処理&レイアウト設定
    ''' </summary>
    Private Sub myInit()
        ''メッセージボックスクラスインスタンス
        myMessageBox = New CMessageBox(m_ParameterInfo.MessageBoxTitle)

        '特殊コントロールクラスインタンス
        myControl = New CControl(Me, m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, lstSetting, m_ParameterInfo, -1)

        ''フォームにコントロールスタイルを適応
        CFormUtility.SetControlStyle(Me, ToolTip1)

        'トップコントロールのレイアウト設定
        CTitle.InitPanel(lblName, lblTitle_Acs, lblDetail)

        'ToolTipの表示
        myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOnLineSupportType, m_ParameterInfo)
        'user ctl全てInit
        AllInitialize()

        'リストビューレイアウト設定
        myControl.InitListView(22, False)

    End Sub
#End Region

#Region "フォーム表示処理"

    ''' <summary>
    ''' フォーム表示処理
    ''' </summary>
    Private Sub InitForm()
        ' The six rows are built between BeginUpdateListView and EndUpdateListView, and each is
        ' tied to its control's CConst.TypeAdminSetting value.
        With myControl
            .BeginUpdateListView()

            ' The order of these calls sets the row order, and that order must match myTypeList
            ' when a row is selected.
            .CreateViewSubItem("ColumnName_SiteName", CConst.TypeAdminSetting.ctlSiteName, myTypeList)
            .CreateViewSubItem("ColumnName_SiteInfo", CConst.TypeAdminSetting.ctlSiteInfo, myTypeList)
            .CreateViewSubItem("ColumnName_ProductURL", CConst.TypeAdminSetting.ctlProductURL, myTypeList)
            .CreateViewSubItem("ColumnName_CorpURL", CConst.TypeAdminSetting.ctlCorpURL, myTypeList)
            .CreateViewSubItem("ColumnName_SupplyInfo", CConst.TypeAdminSetting.ctlSupplyInfo, myTypeList)
            .CreateViewSubItem("ColumnName_OnlineURL", CConst.TypeAdminSetting.ctlOnlineURL, myTypeList)
            .EndUpdateListView()
        End With
    End Sub

    ''' <summary>
    ''' オブジェクトからユーザーコントロールへ値を設定する
    ''' </summary>
    Private Sub ObjectToGUI()
        ' Values are read from m_DeviceInfo.DeviceData, while CControl was built in myInit on
        ' DeviceDataB02's admin setting.
        With m_DeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.GeneralContact
            ctlSiteName.SetData(.SiteName)
            ctlSiteInfo.SetData(.Info)
            ctlProductURL.SetData(.ProductHelpUrl)
            ctlCorpURL.SetData(.CorpUrl)
            ctlSupplyInfo.SetData(.SupplyInfo)
            ctlOnlineURL.SetData(.OnlineHelpUrl)
        End With

        ' The list rows are built only after every control holds its loaded value.
        InitForm()

        ' Handlers are attached only after SetData has run, so any DataChanged raised while
        ' loading reaches none of them.
        AddHandlerProcess()
    End Sub

    ''' <summary>
    ''' ユーザーコントロールからオブジェクトへ設定する
    ''' </summary>
    ''' <param name="objDeviceAdminSetting">対象の端末管理者設定データオブジェクト</param>
    Public Sub GUIToObject(ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)
        ' Writes straight into the GeneralContact of the object passed in, one GetData call per
        ' control. The caller decides which admin-setting object gets the edited values.
        With objDeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.GeneralContact
            '問い合わせ先
            ctlSiteName.GetData(.SiteName)
            '問い合わせ情報
            ctlSiteInfo.GetData(.Info)
            '製品情報ホームページ
            ctlProductURL.GetData(.ProductHelpUrl)
            '製造元ホームページ
            ctlCorpURL.GetData(.CorpUrl)
            '消耗品連絡先
            ctlSupplyInfo.GetData(.SupplyInfo)
            'オンラインマニュアルホームページ
            ctlOnlineURL.GetData(.OnlineHelpUrl)
        End With

    End Sub
#End Region

#Region "リストビュー選定処理"
    ''' <summary>
    ''' リストビューのアイテムを選択した場合の処理
    ''' </summary>
    Private Sub lstSetting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSetting.SelectedIndexChanged
        ' A ListView raises SelectedIndexChanged on deselection too, when no index is selected,
        ' and in that case the visible control stays as it is.
        If lstSetting.SelectedIndices.Count > 0 Then

            ' Hides all six controls before one is shown, so that no more than one control is
            ' visible at a time.
            AllOff()

            ' Only the first selected index is used, so with more than one row selected, only the
            ' first row's control is shown.
            myControl.VisibleTargetPanel(myTypeList(lstSetting.SelectedIndices(0)))
        End If
    End Sub
#End Region

#Region "Initialize"
    ''' <summary>
    ''' すべてのコントロールを不可視にする
    ''' </summary>
    Private Sub AllOff()
        ctlSiteName.Visible = False
        ctlSiteInfo.Visible = False
        ctlProductURL.Visible = False
        ctlCorpURL.Visible = False
        ctlSupplyInfo.Visible = False
        ctlOnlineURL.Visible = False
    End Sub

    ''' <summary>
    ''' すべてのコントロールの初期化
    ''' </summary>
    Private Sub AllInitialize()
        ' Every control fills its container, so whichever control is made visible takes up the
        ' whole area.
        ctlSiteName.Dock = DockStyle.Fill
        ctlSiteInfo.Dock = DockStyle.Fill
        ctlProductURL.Dock = DockStyle.Fill
        ctlCorpURL.Dock = DockStyle.Fill
        ctlSupplyInfo.Dock = DockStyle.Fill
        ctlOnlineURL.Dock = DockStyle.Fill
    End Sub
#End Region

#Region "ハンドラーイベント"
    ''' <summary>
    ''' ハンドラーイベント設定
    ''' </summary>
    Private Sub AddHandlerProcess()
        ' Each control gets its own handler, so CControl learns which setting changed from the
        ' enum value passed in, not from the sender.
        AddHandler ctlSiteName.DataChanged, AddressOf ctlSiteName_DataChanged
        AddHandler ctlSiteInfo.DataChanged, AddressOf ctlSiteInfo_DataChanged
        AddHandler ctlProductURL.DataChanged, AddressOf ctlProductURL_DataChanged
        AddHandler ctlCorpURL.DataChanged, AddressOf ctlCorpURL_DataChanged
        AddHandler ctlSupplyInfo.DataChanged, AddressOf ctlSupplyInfo_DataChanged
        AddHandler ctlOnlineURL.DataChanged, AddressOf ctlOnlineURL_DataChanged
    End Sub

    ''' <summary>
    ''' 問い合わせ先
    ''' </summary>
    Private Sub ctlSiteName_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Every handler below follows this pattern: its own setting type plus the shared parameter
        ' and device info.
        myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlSiteName, m_ParameterInfo,
                                     m_DeviceInfo)

    End Sub

    ''' <summary>
    ''' 問い合わせ情報
    ''' </summary>
    Private Sub ctlSiteInfo_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
        myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlSiteInfo, m_ParameterInfo,
                                     m_DeviceInfo)
    End Sub

    ''' <summary>
    ''' 製品情報ホームページ
    ''' </summary>
    Private Sub ctlProductURL_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
        myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlProductURL, m_ParameterInfo,
                                     m_DeviceInfo)
    End Sub

    ''' <summary>
    ''' 製造元ホームページ
    ''' </summary>
    Private Sub ctlCorpURL_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
        myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlCorpURL, m_ParameterInfo,
                                     m_DeviceInfo)
    End Sub


    ''' <summary>
    ''' 消耗品連絡先
    ''' </summary>
    Private Sub ctlSupplyInfo_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
        myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlSupplyInfo, m_ParameterInfo,
                                     m_DeviceInfo)
    End Sub

    ''' <summary>
    ''' オンラインマニュアルホームページ
    ''' </summary>
    Private Sub ctlOnlineURL_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
        myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlOnlineURL, m_ParameterInfo,
                                     m_DeviceInfo)
    End Sub


#End Region


#Region " 内部処理 "


    ''' <summary>
    ''' Loading device data into the controls is deferred from the constructor to the Load event.
    ''' </summary>
    Private Sub MfpOnlineSupportSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ObjectToGUI()
    End Sub

    ''' <summary>
    ''' Viewクラスのサブアイテムの項目とDataObjectの各プロパティの内容を比較し、差異があるかチェックする
    ''' </summary>
    ''' <returns>チェック結果</returns>
    Public Function ReviewSubItem() As EEditFlag
        ' Passes -1, the same value given to the CControl constructor in myInit, and returns
        ' CControl's EEditFlag result unchanged.
        Return myControl.ReviewSubItem(-1)
    End Function
#End Region

End Class
End Namespace
