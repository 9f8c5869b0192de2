' Shows and edits a device's Bonjour enable flag and Bonjour name in an admin-settings child form.
' The constructor builds the helper CControl, styles the form and prepares the panels and list
' view. The Load event then copies the device values into the two setting controls, fills the list
' view and attaches change handlers. GUIToObject copies the control values back into a given
' admin-setting object. Selecting a list row shows only the panel for that row's setting type.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent

Namespace GUI.MdiChild.AdminSetting.Network
Public Class MfpBonjourSetting
    Inherits AbstractMfpView

    Private myMessageBox As CMessageBox
    Private myControl As CControl
    ''' <summary>
    ''' Setting types matched to list rows by position; the selection handler reads it with the
    ''' selected row index.
    ''' </summary>
    Private myTypeList() As GUI.MdiChild.AdminSetting.Common.CConst.TypeAdminSetting

    Public Sub New(ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, _
                    ByVal _DeviceInfo As DataObject.CDevice, _
                    ByVal _ParameterInfo As CParameterInfo)
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        '※Designerのサポートに必要な呼び出しです。
        InitializeComponent()

        '独自初期化は、この InitializeComponent() 呼び出しの後で実行してください。

        'メッセージボックス初期化
        myInit()

    End Sub


    ''' <summary>
    ''' メッセージボックス、イベント設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub myInit()

        'メッセージボックスのタイトル設定
        myMessageBox = New CMessageBox(m_ParameterInfo.MessageBoxTitle)

        'コントロール初期化
        '--------------------------------------------------------------
        myControl = New CControl(Me, _
                                 m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, _
                                lstSetting, m_ParameterInfo, -1)

        'コントロールのSTYLEを統一
        '--------------------------------------------------------------
        CFormUtility.SetControlStyle(Me, ToolTip1)

        '②コントロールの表示初期設定です。
        '--------------------------------------------------------------
        CTitle.InitPanel(lblName, lblTitle_Acs, lblDetail)

        ' Passes the Bonjour node type so the helper prepares its controls for this screen.
        myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminBonjourType, m_ParameterInfo)

        '再初期化
        AllInitialize()

        'リストビューの初期設定
        myControl.InitListView(22, False)

    End Sub

    ''' <summary>
    ''' Builds the two list-view rows, the enable flag and then the name, inside one begin/end
    ''' update pair.
    ''' </summary>
    Private Sub InitForm()

        With myControl

            'リストビュー更新開始
            .BeginUpdateListView()

            '新規追加
            .CreateViewSubItem("ColumnName_BonjourEnable", GUI.MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlBonjourEnable, myTypeList)
            .CreateViewSubItem("ColumnName_BonjourName", GUI.MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlBonjourName, myTypeList)


            'リストビュー更新終了
            .EndUpdateListView()

        End With

    End Sub

    ''' <summary>
    ''' Called from Load. The initial values are set before AddHandlerProcess runs, so those SetData
    ''' calls reach no DataChanged handler of this form.
    ''' </summary>
    Private Sub ObjectToGUI()

        With m_DeviceInfo.DeviceData.DeviceAdminSetting.NetworkSetting.Bonjour

            'Bonjour設定
            ctlBonjourEnable.SetData(.IsEnable)
            'Bonjour名
            ctlBonjourName.SetData(.BonjourName)

        End With

        ' The list rows are built after the controls hold the device values.
        InitForm()

        ' Matches the name control's enabled state to the loaded checkbox. For example, an
        ' unchecked box disables the name control from the start.
        SetControlEnable(ctlBonjourEnable.chkData_Acs.Checked)

        'ListView登録
        myControl.ReviewSubItem(-1)

        'ハンドラ追加
        AddHandlerProcess()

    End Sub

    ''' <summary>
    ''' Reads the current control values into the NetworkSetting.Bonjour part of the object passed
    ''' in. No other part of that object is written here.
    ''' </summary>
    Public Sub GUIToObject(ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)

        With objDeviceAdminSetting.NetworkSetting.Bonjour

            'Bonjour設定
            ctlBonjourEnable.GetData(.IsEnable)
            'Bonjour名
            ctlBonjourName.GetData(.BonjourName)

        End With


    End Sub

#Region " Control制御、状態制御 "

    ''' <summary>
    '''  リストビュー選択時変更
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lstSetting_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                Handles lstSetting.SelectedIndexChanged

        ' An empty selection, such as while the selection is moving between rows, leaves the shown
        ' panel unchanged.
        If lstSetting.SelectedIndices.Count > 0 Then
            '全てを非表示にする
            AllOff()
            'パネル、コントロールの表示
            myControl.VisibleTargetPanel(myTypeList(lstSetting.SelectedIndices(0)))
        End If

    End Sub

    ''' <summary>
    '''  コントロールUI制御処理
    ''' </summary>
    ''' <param name="blnEnable"></param>
    ''' <remarks></remarks>
    Private Sub SetControlEnable(ByVal blnEnable As Boolean)

        ' Only the name control depends on the checkbox. The enable control itself always stays
        ' enabled.
        ctlBonjourName.Enabled = blnEnable

    End Sub

    ''' <summary>
    '''  画面遷移時、Invisible
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AllOff()

        ' Hides both panels so that VisibleTargetPanel can then show just one.
        ctlBonjourEnable.Visible = False
        ctlBonjourName.Visible = False

    End Sub

    ''' <summary>
    '''  コントロール状態を初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AllInitialize()
        ' Both controls fill the same area, and AllOff and the selection handler choose which one
        ' is visible.
        ctlBonjourEnable.Dock = DockStyle.Fill
        ctlBonjourName.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' ハンドラ追加
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddHandlerProcess()

        ' Each call adds another subscription, so this must run only once per form instance.
        AddHandler ctlBonjourEnable.DataChanged, AddressOf ctlBonjourEnable_DataChanged
        AddHandler ctlBonjourName.DataChanged, AddressOf ctlBonjourName_DataChanged

    End Sub

    ''' <summary>
    ''' 有効無効
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctlBonjourEnable_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The enabled state is updated before the change is passed on to the helper.
        SetControlEnable(ctlBonjourEnable.chkData_Acs.Checked)

        myControl.DataChengedProcess(GUI.MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlBonjourEnable, m_ParameterInfo, m_DeviceInfo)
    End Sub

    ''' <summary>
    ''' Bonjour名
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctlBonjourName_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(GUI.MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlBonjourName, m_ParameterInfo, m_DeviceInfo)
    End Sub
#End Region

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MfpBonjourSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                   Handles MyBase.Load

        'オブジェクトからGUIへ反映
        ObjectToGUI()

    End Sub

    ''' <summary>
    ''' 変更チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReviewSubItem() As DataObject.Device.Common.CEnumDefine.EEditFlag
        ' Returns the helper's edit flag for all rows, using the same -1 argument as ObjectToGUI,
        ' so the caller can tell whether anything was changed.
        Return myControl.ReviewSubItem(-1)
    End Function

End Class
End Namespace
