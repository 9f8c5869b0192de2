' Shows and edits the settings of one LDAP server entry, chosen by an index from 0 to 4, as a list
' of setting rows where picking a row reveals one docked editor panel. Construction sets up the
' shared CControl helper and the list view. The Load event then copies the server entry from the
' device data into the ten editor controls and fills the list rows. Only after that does it attach
' DataChanged handlers, which forward every edit to CControl.DataChengedProcess. Callers pull
' edits back with GUIToObject into an admin-setting object they supply, and ask ReviewSubItem for
' this entry's edit state.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.MdiChild.AdminSetting.Network.LDAP
Public Class MfpServerSetting
    Inherits AbstractMfpView

#Region "領域"
    ''' <summary>
    ''' MessageBox
    ''' </summary>
    ''' <remarks></remarks>
    Private myMessageBox As CMessageBox

    ''' <summary>
    ''' 汎用Control
    ''' </summary>
    ''' <remarks></remarks>
    Private myControl As GUI.MdiChild.AdminSetting.Common.CControl

    ''' <summary>
    ''' 種別リスト
    ''' </summary>
    ''' <remarks></remarks>
    Private myTypeList() As GUI.MdiChild.AdminSetting.Common.CConst.TypeAdminSetting

    ''' <summary>
    ''' Position of the LDAP server this form edits. It indexes Ldap.ServerList when loading and
    ''' saving, chooses the tree node type in myInit and is handed to CControl, so it is expected to
    ''' lie in 0 to 4.
    ''' </summary>
    Private myIndex As Integer
#End Region


#Region "コンストラクタ"
    ''' <summary>
    '''     コンストラクタクラス</summary>
    ''' <param name="_DeviceManagementInfo">
    '''     業務データ</param>
    ''' <param name="_DeviceInfo">
    '''     MFP機器構成データオブジェクト（現在編集中）</param>
    ''' <param name="_ParameterInfo">
    '''     パラメータマスタデータ</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo _
                 , ByVal _DeviceInfo As DataObject.CDevice _
                 , ByVal _ParameterInfo As CParameterInfo _
                 , ByVal _Index As Integer)
        ' The base constructor runs first so that m_ParameterInfo and m_DeviceInfo are set before
        ' myInit reads them.
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        ' InitializeComponent must come before myInit, which uses designer controls such as
        ' lstSetting, ToolTip1 and the ten editor panels.
        Call InitializeComponent()
        Call myInit(_Index)
    End Sub

#End Region

#Region "初期処理"
    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub myInit(ByVal _Index As Integer)

        ' Stored before anything else because the CControl constructor and the Select Case below
        ' both read it.
        myIndex = _Index

        ' Messageboxの作成
        myMessageBox = New CMessageBox(MyBase.m_ParameterInfo.MessageBoxTitle)

        ' Controlの作成
        myControl = New GUI.MdiChild.AdminSetting.Common.CControl(Me, MyBase.m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, lstSetting, MyBase.m_ParameterInfo, myIndex)
        'フォームのコントロールにスタイルを設定する
        Call CFormUtility.SetControlStyle(Me, ToolTip1)
        'Panel生成
        Call GUI.UserComponent.CTitle.InitPanel(lblName, lblTitle_Acs, lblDetail)

        ' 各パネルに対する処理
        Select Case myIndex
            ' Each index maps to its own server node type; for example, index 2 initializes with
            ' AdminLdapServer3Type. An index outside 0 to 4 matches no case, so InitControl is not
            ' called.
            Case 0
                myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer1Type, MyBase.m_ParameterInfo)
            Case 1
                myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer2Type, MyBase.m_ParameterInfo)
            Case 2
                myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer3Type, MyBase.m_ParameterInfo)
            Case 3
                myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer4Type, MyBase.m_ParameterInfo)
            Case 4
                myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer5Type, MyBase.m_ParameterInfo)
        End Select

        ' Docking every editor to Fill makes them overlap in the same area, so which one is seen
        ' depends only on visibility, set by AllOff and VisibleTargetPanel.
        AllInitialize()

        ' ListViewの初期化
        myControl.InitListView(22, False)
    End Sub

    ''' <summary>
    ''' フォームの初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitForm()

        ' Adds one list row per editor, pairing a column-name key with its TypeAdminSetting value,
        ' and passes myTypeList to each call. lstSetting_SelectedIndexChanged later looks up
        ' myTypeList by the selected row number, so a row added or removed here must match an
        ' editor on the form.
        Dim _Control As GUI.MdiChild.AdminSetting.Common.CControl = myControl

        _Control.BeginUpdateListView()

        _Control.CreateViewSubItem("ColumnName_LdapServerName", GUI.MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlLdapServerName, myTypeList)
        _Control.CreateViewSubItem("ColumnName_LdapServerAddress", GUI.MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlLdapServerAddress, myTypeList)
        _Control.CreateViewSubItem("ColumnName_LdapPortNo", GUI.MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlLdapPortNo, myTypeList)
        _Control.CreateViewSubItem("ColumnName_LdapSslOn", GUI.MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlLdapSslOn, myTypeList)
        _Control.CreateViewSubItem("ColumnName_LdapSearchBase", GUI.MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlLdapSearchBase, myTypeList)
        _Control.CreateViewSubItem("ColumnName_LdapMaxResult", GUI.MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlLdapMaxResult, myTypeList)
        _Control.CreateViewSubItem("ColumnName_LdapAuthSetting", GUI.MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlLdapAuthSetting, myTypeList)
        _Control.CreateViewSubItem("ColumnName_LdapServerAuthMethod", GUI.MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlLdapServerAuthMethod, myTypeList)
        _Control.CreateViewSubItem("ColumnName_LdapReferral", GUI.MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlLdapReferral, myTypeList)
        _Control.CreateViewSubItem("ColumnName_LdapLdapTimeOut", GUI.MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlLdapTimeOut, myTypeList)

        _Control.EndUpdateListView()

        _Control = Nothing
    End Sub

    ''' <summary>
    ''' オブジェクトからGUIへの設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ObjectToGUI()

        ' Reads from m_DeviceInfo.DeviceData, while myControl was built on
        ' DeviceDataB02.DeviceAdminSetting.
        Dim objLdap As DataObject.Device.AdminSetting.Network.CLdap = Me.m_DeviceInfo.DeviceData.DeviceAdminSetting.NetworkSetting.Ldap

        With objLdap.ServerList(myIndex)
            Me.ctlLdapServerName.SetData(.ServerName)
            Me.ctlLdapServerAddress.SetData(.ServerAddress)
            Me.ctlLdapPortNo.SetData(.PortNo)
            ' The SSL editor holds two values at once: the on/off flag and the SSL port number.
            Me.ctlLdapSslOn.SetData(.IsSslOn, .SslPortNo)
            Me.ctlLdapSearchBase.SetData(.SearchBase)
            Me.ctlLdapMaxResult.SetData(.MaxResult)
        End With
        ' The authentication editor takes the whole ServerList entry rather than single fields,
        ' which is why the With block is split around this call.
        Me.ctlLdapAuthSetting.SetData(objLdap.ServerList(myIndex))

        With objLdap.ServerList(myIndex)
            Me.ctlLdapServerAuthMethod.SetData(.ServerAuthenticationMethod)
            Me.ctlLdapReferral.SetData(.IsReferral)
            Me.ctlLdapTimeOut.SetData(.TimeOut)
        End With

        ' After the values are loaded, the rows are built and the panel state is set from the
        ' selected authentication type. CControl.ReviewSubItem is then called with -1 rather than
        ' myIndex. Handlers are attached last, so the SetData calls above run while none of this
        ' form's DataChanged handlers is attached yet.
        objLdap = Nothing

        ' フォームの設定
        Call InitForm()

        ' 背景色のリセット
        Call SetControlEnable(Me.ctlLdapAuthSetting.cmbAuthenticationType.SelectedValue)

        ' 設定のリセット
        myControl.ReviewSubItem(-1)

        ' イベントハンドラ追加処理
        Call AddHandlerProcess()
    End Sub

#End Region

#Region "各データの設定"

    ''' <summary>
    ''' GUIからオブジェクトへの保存
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub GUIToObject(ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)

        ' Writes into the object the caller passes, not into m_DeviceInfo, so the caller decides
        ' which device data receives the edits. It uses the same ServerList(myIndex) entry and
        ' field order as ObjectToGUI.
        Dim objLdap As DataObject.Device.AdminSetting.Network.CLdap = objDeviceAdminSetting.NetworkSetting.Ldap

        With objLdap.ServerList(myIndex)
            Me.ctlLdapServerName.GetData(.ServerName)
            Me.ctlLdapServerAddress.GetData(.ServerAddress)
            Me.ctlLdapPortNo.GetData(.PortNo)
            ' Fills both the SSL flag and the SSL port from the one editor, mirroring the
            ' two-value SetData in ObjectToGUI.
            Me.ctlLdapSslOn.GetData(.IsSslOn, .SslPortNo)
            Me.ctlLdapSearchBase.GetData(.SearchBase)
            Me.ctlLdapMaxResult.GetData(.MaxResult)
        End With
        ' As in ObjectToGUI, the authentication editor writes its fields straight into the whole
        ' server entry.
        Me.ctlLdapAuthSetting.GetData(objLdap.ServerList(myIndex))

        With objLdap.ServerList(myIndex)
            Me.ctlLdapServerAuthMethod.GetData(.ServerAuthenticationMethod)
            Me.ctlLdapReferral.GetData(.IsReferral)
            Me.ctlLdapTimeOut.GetData(.TimeOut)
        End With

        objLdap = Nothing

    End Sub

#End Region

#Region "ListView Event"

    ''' <summary>
    ''' Switches the visible editor to the one matching the clicked row by mapping the row number
    ''' through myTypeList to a TypeAdminSetting.
    ''' </summary>
    Private Sub lstSetting_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSetting.SelectedIndexChanged
        ' SelectedIndexChanged also fires when a selection is cleared; with no selected row there
        ' is nothing to show, and this check keeps SelectedIndices(0) from being read.
        If lstSetting.SelectedIndices.Count > 0 Then
            ' 全てのパネルを非表示にする
            Call AllOff()
            ' 選択された項目のパネルのみ表示
            myControl.VisibleTargetPanel(myTypeList(lstSetting.SelectedIndices(0)))
        End If
    End Sub

#End Region

#Region "ユーザー定義関数"

    Private Sub SetControlEnable(ByVal strLdapAuthMethod As String)

    End Sub

    ''' <summary>
    ''' 全てのパネルを非表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AllOff()
        ' 個別パネル
        ctlLdapServerName.Visible = False
        ' Hides all ten editors so that only the one made visible afterwards by VisibleTargetPanel
        ' shows. A new editor on the form needs a line here, in AllInitialize and in
        ' AddHandlerProcess.
        ctlLdapServerAddress.Visible = False
        ctlLdapPortNo.Visible = False
        ctlLdapSslOn.Visible = False
        ctlLdapSearchBase.Visible = False
        ctlLdapMaxResult.Visible = False
        ctlLdapAuthSetting.Visible = False
        ctlLdapServerAuthMethod.Visible = False
        ctlLdapReferral.Visible = False
        ctlLdapTimeOut.Visible = False

    End Sub

    ''' <summary>
    ''' 初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AllInitialize()
        ' 個別パネル
        ctlLdapServerName.Dock = DockStyle.Fill
        ' All editors share the same Fill layout; any editor left undocked would not take the
        ' shared panel area.
        ctlLdapServerAddress.Dock = DockStyle.Fill
        ctlLdapPortNo.Dock = DockStyle.Fill
        ctlLdapSslOn.Dock = DockStyle.Fill
        ctlLdapSearchBase.Dock = DockStyle.Fill
        ctlLdapMaxResult.Dock = DockStyle.Fill
        ctlLdapAuthSetting.Dock = DockStyle.Fill
        ctlLdapServerAuthMethod.Dock = DockStyle.Fill
        ctlLdapReferral.Dock = DockStyle.Fill
        ctlLdapTimeOut.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' イベントハンドラ追加
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddHandlerProcess()

        ' Each editor's DataChanged goes to its own handler below. The handlers differ only in the
        ' TypeAdminSetting value they pass on.
        AddHandler ctlLdapServerName.DataChanged, AddressOf ctlLdapServerName_DataChanged
        AddHandler ctlLdapServerAddress.DataChanged, AddressOf ctlLdapServerAddress_DataChanged
        AddHandler ctlLdapPortNo.DataChanged, AddressOf ctlLdapPortNo_DataChanged
        AddHandler ctlLdapSslOn.DataChanged, AddressOf ctlLdapSslOn_DataChanged
        AddHandler ctlLdapSearchBase.DataChanged, AddressOf ctlLdapSearchBase_DataChanged
        AddHandler ctlLdapMaxResult.DataChanged, AddressOf ctlLdapMaxResult_DataChanged
        AddHandler ctlLdapAuthSetting.DataChanged, AddressOf ctlLdapAuthSetting_DataChanged

        AddHandler ctlLdapServerAuthMethod.DataChanged, AddressOf ctlLdapServerAuthMethod_DataChanged
        AddHandler ctlLdapReferral.DataChanged, AddressOf ctlLdapReferral_DataChanged
        AddHandler ctlLdapTimeOut.DataChanged, AddressOf ctlLdapTimeOut_DataChanged

    End Sub

#Region "各種イベント処理"

    ''' <summary>
    ''' 各種コントロールの変更イベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ctlLdapServerName_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Passes this setting's type, the parameter master data and the current device data to
        ' CControl, which handles the change. The other nine handlers follow the same pattern with
        ' their own type.
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlLdapServerName, MyBase.m_ParameterInfo, MyBase.m_DeviceInfo)
    End Sub

    Private Sub ctlLdapServerAddress_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlLdapServerAddress, MyBase.m_ParameterInfo, MyBase.m_DeviceInfo)
    End Sub

    Private Sub ctlLdapPortNo_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlLdapPortNo, MyBase.m_ParameterInfo, MyBase.m_DeviceInfo)
    End Sub

    Private Sub ctlLdapSslOn_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlLdapSslOn, MyBase.m_ParameterInfo, MyBase.m_DeviceInfo)
    End Sub

    Private Sub ctlLdapSearchBase_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlLdapSearchBase, MyBase.m_ParameterInfo, MyBase.m_DeviceInfo)
    End Sub

    Private Sub ctlLdapMaxResult_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlLdapMaxResult, MyBase.m_ParameterInfo, MyBase.m_DeviceInfo)
    End Sub

    Private Sub ctlLdapAuthSetting_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlLdapAuthSetting, MyBase.m_ParameterInfo, MyBase.m_DeviceInfo)
    End Sub

    Private Sub ctlLdapServerAuthMethod_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlLdapServerAuthMethod, MyBase.m_ParameterInfo, MyBase.m_DeviceInfo)
    End Sub

    Private Sub ctlLdapReferral_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlLdapReferral, MyBase.m_ParameterInfo, MyBase.m_DeviceInfo)
    End Sub

    Private Sub ctlLdapTimeOut_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlLdapTimeOut, MyBase.m_ParameterInfo, MyBase.m_DeviceInfo)
    End Sub

#End Region

#End Region

#Region "イベント処理"
    Private Sub MfpServerSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Values reach the editors only here, at Load. A GUIToObject call before the form loads
        ' would copy controls that ObjectToGUI has not yet filled.
        ObjectToGUI()
    End Sub
#End Region

    ''' <summary>
    ''' 編集チェック
    ''' </summary>
    ''' <remarks>呼び出し元はCapsuleとLDAPSearchの編集ボタンに対するチェック実装部分です。</remarks>
    Public Function ReviewSubItem() As CEnumDefine.EEditFlag

        ' Asks CControl using this form's server index, unlike the -1 passed at the end of
        ' ObjectToGUI, and returns its edit flag as it is.
        ReviewSubItem = myControl.ReviewSubItem(myIndex)

    End Function

End Class
End Namespace
