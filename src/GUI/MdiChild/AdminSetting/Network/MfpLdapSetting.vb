' Shows and edits a device's LDAP administration settings, an on/off switch and a default search
' server, as two setting panels chosen from a list view. On load, values are copied from the
' device data into the panels, the list rows are built and change handlers are attached; each
' later edit is handed to the shared CControl helper together with its setting type. GUIToObject
' copies the panel values back into a settings object the caller supplies, and ReviewSubItem lets
' the caller refresh the list and read the helper's edit flag.
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network

Namespace GUI.MdiChild.AdminSetting.Network
Public Class MfpLdapSetting
    Inherits AbstractMfpView

#Region "メンバ変数"
    ' メッセージボックス表示用オブジェクト
    Private myMessageBox As CMessageBox
    ''' <summary>
    ''' Helper created in myInit that works on the list view, the panels and change processing;
    ''' every later method here calls it, so myInit must run before Load.
    ''' </summary>
    Private myControl As Common.CControl
    ''' <summary>
    ''' Passed to each CreateViewSubItem call and indexed by the selected row number in the
    ''' selection handler, so its entries must follow the same order as the list rows.
    ''' </summary>
    Private myTypeList As Common.CConst.TypeAdminSetting()

#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="_DeviceManagementInfo">DeviceManagement情報</param>
    ''' <param name="_DeviceInfo">CDevice情報</param>
    ''' <param name="_ParameterInfo">パラメタ情報</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, _
                   ByVal _DeviceInfo As CDevice, ByVal _ParameterInfo As CParameterInfo)
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        myInit()
    End Sub

#End Region

#Region "初期化処理"

    ''' <summary>
    ''' 初期化処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub myInit()

        myMessageBox = New CMessageBox(m_ParameterInfo.MessageBoxTitle)
        ' The helper is bound to this form, the device's admin settings and the list view before
        ' any of its other methods are called below.
        myControl = New Common.CControl(Me, m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, lstSetting, m_ParameterInfo, -1)
        Library.CFormUtility.SetControlStyle(Me, ToolTip1)
        GUI.UserComponent.CTitle.InitPanel(lblName, lblTitle_Acs, lblDetail)
        myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapType, m_ParameterInfo)
        ' Panels are docked to fill before the list is prepared, so each panel takes the whole
        ' panel area whenever it is shown.
        AllInitialize()
        myControl.InitListView(22, False)
    End Sub

    ''' <summary>
    ''' 画面を初期化する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitForm()

        With myControl
            ' Rows are added between the update calls in this order, enable first and default
            ' server second, which is the row order the selection handler's myTypeList lookup
            ' relies on.
            .BeginUpdateListView()
            .CreateViewSubItem("ColumnName_LdapEnable", Common.CConst.TypeAdminSetting.ctlLdapEnable, myTypeList)
            .CreateViewSubItem("ColumnName_LdapDefaultServer", Common.CConst.TypeAdminSetting.ctlLdapDefaultServer, myTypeList)
            .EndUpdateListView()
        End With

    End Sub

    ''' <summary>
    ''' オブジェクトからGUIに設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ObjectToGUI()

        With m_DeviceInfo.DeviceData.DeviceAdminSetting.NetworkSetting.Ldap
            ctlLdapEnable.SetData(.IsEnable)
            ctlLdapDefaultServer.SetData(.DefaultServer)
        End With

        ' The list rows are built only after the panels hold the device values, and ReviewSubItem
        ' then refreshes the list from those values.
        InitForm()
        SetControlEnable(ctlLdapEnable.chkData_Acs.Checked)
        ' 設定リストを更新する
        myControl.ReviewSubItem(-1)
        ' Handlers are attached only after the initial values are set, so loading the device data
        ' does not run the change processing.
        AddHandlerProcess()
    End Sub


    ''' <summary>
    ''' GUIからオブジェクトに
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub GUIToObject(ByRef objDeviceAdminSetting As CDeviceAdminSetting)

        ' Writes into the caller's object rather than into m_DeviceInfo, so the caller decides
        ' where the edited values end up.
        With objDeviceAdminSetting.NetworkSetting.Ldap
            ctlLdapEnable.GetData(.IsEnable)
            ctlLdapDefaultServer.GetData(.DefaultServer)
        End With
    End Sub

#End Region

#Region "イベントハンドラ"

    ''' <summary>
    ''' 選択項目の表示パネルを切り替える
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lstSetting_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSetting.SelectedIndexChanged

        ' The selection can become empty, for example while it is being cleared, and then the
        ' panel currently shown is left as it is; otherwise only the first selected row is used.
        If lstSetting.SelectedIndices.Count > 0 Then
            AllOff()
            myControl.VisibleTargetPanel(myTypeList(lstSetting.SelectedIndices(0)))
        End If
    End Sub

    ''' <summary>
    ''' コントロールをコントロールをイネーブル/ディスエーブルにする
    ''' </summary>
    ''' <param name="blnEnable">イネーブル</param>
    ''' <remarks></remarks>
    Private Sub SetControlEnable(ByVal blnEnable As Boolean)

    End Sub
#End Region

#Region "コートロールの初期化"

    ''' <summary>
    ''' 設定パネルを全て非表示にする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AllOff()

        ctlLdapEnable.Visible = False
        ctlLdapDefaultServer.Visible = False
    End Sub

    ''' <summary>
    ''' すべてのコントロールをFillドッキングする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AllInitialize()

        ctlLdapEnable.Dock = DockStyle.Fill
        ctlLdapDefaultServer.Dock = DockStyle.Fill
    End Sub
#End Region

#Region "ハンドラエベントの追加"
    ''' <summary>
    ''' イベントハンドラの追加
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddHandlerProcess()

        ' LDAP使用設定
        AddHandler ctlLdapEnable.DataChanged, AddressOf ctlLdapEnable_DataChanged
        AddHandler ctlLdapDefaultServer.DataChanged, AddressOf ctlLdapDefaultServer_DataChanged
    End Sub
#End Region

#Region "データ変更処理"
    ''' <summary>
    ''' LDAP使用設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctlLdapEnable_DataChanged(ByVal sender As Object, ByVal e As EventArgs)

        SetControlEnable(ctlLdapEnable.chkData_Acs.Checked)
        ' The two change handlers differ only in the setting type they pass to DataChengedProcess
        ' along with the parameter and device info.
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlLdapEnable, m_ParameterInfo, m_DeviceInfo)
    End Sub

    ''' <summary>
    ''' 検索デフォルト設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctlLdapDefaultServer_DataChanged(ByVal sender As Object, ByVal e As EventArgs)

        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlLdapDefaultServer, m_ParameterInfo, m_DeviceInfo)
    End Sub

#End Region

#Region "画面イベント"
    ''' <summary>
    ''' 画面初期化イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MfpLdapSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' 取得した情報を画面に設定する
        ObjectToGUI()

    End Sub

#End Region

    Public Function ReviewSubItem() As Device.Common.CEnumDefine.EEditFlag
        ' Runs the same list refresh as ObjectToGUI and hands the helper's edit flag back to the
        ' caller.
        Return myControl.ReviewSubItem(-1)
    End Function

End Class
End Namespace
