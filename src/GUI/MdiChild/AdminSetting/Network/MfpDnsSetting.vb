' Shows and edits a device's DNS settings as a list of seven items, each opening its own docked
' panel: host and domain names with three search domains, automatic domain and server acquisition,
' three DNS server addresses, and dynamic DNS. Construction sets up the CControl helper and docks
' every panel. On Load, ObjectToGUI copies the device's DNS object into the panels, builds the
' list rows and only then attaches the change handlers. Selecting a row hides all panels and asks
' the helper to show the one for that row, and each panel change is forwarded to the helper with
' its item type. GUIToObject copies panel values back into a caller's admin-setting object.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.Parameter
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common

Namespace GUI.MdiChild.AdminSetting.Network

''' <summary>
''' Form for the DNS page of the network admin settings; its three constructor arguments go straight
''' to AbstractMfpView, and m_DeviceInfo and m_ParameterInfo are read throughout the methods below.
''' </summary>
Public Class MfpDnsSetting
    Inherits AbstractMfpView

#Region "メンバー変数"
    ''' <summary>
    ''' Built in myInit with the message box title taken from the parameter info.
    ''' </summary>
    Private myMessageBox As Library.CMessageBox                                             'MessagеBoxクラス

    ''' <summary>
    ''' Helper built in myInit around this form, the device admin settings and lstSetting. List
    ''' building, panel switching, change processing and ReviewSubItem all go through it, so it must
    ''' exist before Load fires ObjectToGUI.
    ''' </summary>
    Private myControl As Common.CControl                                                    'Controlクラス

    ''' <summary>
    ''' Passed to every CreateViewSubItem call in InitForm. The selection handler reads it by the
    ''' selected row index to choose which panel to show, so its entries are expected to line up
    ''' with the list rows.
    ''' </summary>
    Private myTypeList() As Common.CConst.TypeAdminSetting                                  'subItem定義

#End Region

#Region "コンストラクタ"
    ''' ------------------------------------------------------------------------------------
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="_DeviceManagementInfo">接続情報</param>
    ''' <param name="_DeviceInfo">Deviceクラス情報</param>
    ''' <param name="_ParameterInfo">パラメタ情報</param>
    ''' <remarks></remarks>
    ''' <hisotry>
    ''' </history>
    ''' ------------------------------------------------------------------------------------
    Public Sub New(ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, ByVal _DeviceInfo As CDevice, ByVal _ParameterInfo As CParameterInfo)

        ' VB requires the base call first. myInit reads m_ParameterInfo and m_DeviceInfo and
        ' touches lstSetting and the panels, so it must come after both this call and
        ' InitializeComponent.
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        '----------------------------------------------------------------------------------
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        '----------------------------------------------------------------------------------
        InitializeComponent()

        '----------------------------------------------------------------------------------
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        '----------------------------------------------------------------------------------
        '初期処理
        myInit()

    End Sub
#End Region

#Region "初期処理メソッド　myInit"
    ''' ------------------------------------------------------------------------------------
    ''' <summary>
    ''' 初期処理メソッド
    ''' </summary>
    ''' <remarks></remarks>
    ''' <hisotry>
    ''' </history>
    ''' ------------------------------------------------------------------------------------
    Private Sub myInit()
        'MessagеBoxクラス準備
        myMessageBox = New Library.CMessageBox(m_ParameterInfo.MessageBoxTitle)

        'Controlクラス
        myControl = New Common.CControl(Me, m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, lstSetting, m_ParameterInfo, -1)

        'IME制御
        Library.CFormUtility.SetControlStyle(Me, ToolTip1)

        '項目設定
        GUI.UserComponent.CTitle.InitPanel(lblName, lblTitle_Acs, lblDetail)

        '初期表示
        myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminDnsType, m_ParameterInfo)

        '各ユーザーコントロールの初期化
        AllInitialize()

        'Listviewの初期化
        myControl.InitListView(22, False)
    End Sub
#End Region

#Region "GUI初期処理メソッド"
    ''' ------------------------------------------------------------------------------------
    ''' <summary>
    ''' GUI初期処理メソッド
    ''' </summary>
    ''' <remarks></remarks>
    ''' <hisotry>
    ''' </history>
    ''' ------------------------------------------------------------------------------------
    Private Sub InitForm()

        ' Row creation is bracketed by Begin and End update on the helper. The seven calls pair
        ' each column-name key with its TypeAdminSetting value, and reordering them changes which
        ' item sits at which row index.
        With myControl
            '初期処理開始
            .BeginUpdateListView()

            'Listview設定
            .CreateViewSubItem("ColumnName_DnsHostName", Common.CConst.TypeAdminSetting.ctlDnsHostName, myTypeList)
            ' The two auto-obtain rows come straight after the host name row and before the three
            ' server address rows.
            .CreateViewSubItem("ColumnName_DnsDomainAutoObtain", Common.CConst.TypeAdminSetting.ctlDnsDomainAutoObtain, myTypeList)
            .CreateViewSubItem("ColumnName_DnsServerAutoObtain", Common.CConst.TypeAdminSetting.ctlDnsServerAutoObtain, myTypeList)
            .CreateViewSubItem("ColumnName_DNSServerSetting1", Common.CConst.TypeAdminSetting.ctlDNSServerSetting1, myTypeList)
            .CreateViewSubItem("ColumnName_DNSServerSetting2", Common.CConst.TypeAdminSetting.ctlDNSServerSetting2, myTypeList)
            .CreateViewSubItem("ColumnName_DNSServerSetting3", Common.CConst.TypeAdminSetting.ctlDNSServerSetting3, myTypeList)
            ' Last of the seven rows; a new DNS item needs a call here plus matching lines in
            ' ObjectToGUI, GUIToObject, AllOff, AllInitialize and AddHandlerProcess.
            .CreateViewSubItem("ColumnName_DynamicDnsSetting", Common.CConst.TypeAdminSetting.ctlDynamicDnsSetting, myTypeList)

            '初期処理完了
            .EndUpdateListView()

        End With
    End Sub
#End Region

#Region "オブジェクト->GUI表示"
    ''' ------------------------------------------------------------------------------------
    ''' <summary>
    ''' オブジェクト->GUI表示
    ''' </summary>
    ''' <remarks></remarks>
    ''' <hisotry>
    ''' </history>
    ''' ------------------------------------------------------------------------------------
    Private Sub ObjectToGUI()
        '管理者設定を取得する
        Dim objNetwork As CDns = m_DeviceInfo.DeviceData.DeviceAdminSetting.NetworkSetting.TcpipGeneral.Dns

        'ネットワークコントロールへデータの設定
        '基本設定
        ctlDnsHostName.SetData(objNetwork.HostName, objNetwork.DomainName, objNetwork.DnsSearchDomainList(0).DomainName, _
                                objNetwork.DnsSearchDomainList(1).DomainName, objNetwork.DnsSearchDomainList(2).DomainName)
        ' Boolean flags go to their own panels; search domain names travel with the host name in
        ' the single ctlDnsHostName panel.
        ctlDnsDomainAutoObtain.SetData(objNetwork.IsDnsDomainAutoObtain)
        ctlDnsServerAutoObtain.SetData(objNetwork.IsDnsServerAutoObtain)
        ' DNSServerList is read at indexes 0 to 2, so it needs at least three entries, as
        ' DnsSearchDomainList does above, or indexing throws before the list is built.
        ctlDNSServerSetting1.SetData(objNetwork.DNSServerList(0).IpAddress)
        ctlDNSServerSetting2.SetData(objNetwork.DNSServerList(1).IpAddress)
        ctlDNSServerSetting3.SetData(objNetwork.DNSServerList(2).IpAddress)
        ctlDynamicDnsSetting.SetData(objNetwork.IsDynamicDnsSetting)
        ' Clearing the local only drops this reference. The DNS object stays reachable through
        ' m_DeviceInfo, and the panels already hold their values.
        objNetwork = Nothing

        '初期処理
        InitForm()

        'ハンドラ処理の明示的追加
        AddHandlerProcess()
    End Sub
#End Region

#Region "GUI表示->オブジェクト"
    ''' ------------------------------------------------------------------------------------
    ''' <summary>
    ''' GUI表示->オブジェクト
    ''' </summary>
    ''' <remarks></remarks>
    ''' <hisotry>
    ''' </history>
    ''' ------------------------------------------------------------------------------------
    Public Sub GUIToObject(ByRef objDeviceAdminSetting As CDeviceAdminSetting)
        '管理者設定を取得する
        Dim objNetwork As CDns = objDeviceAdminSetting.NetworkSetting.TcpipGeneral.Dns

        'ネットワークコントロールからデータの取得
        '基本設定
        ctlDnsHostName.GetData(objNetwork.HostName, objNetwork.DomainName, objNetwork.DnsSearchDomainList(0).DomainName, _
                                objNetwork.DnsSearchDomainList(1).DomainName, objNetwork.DnsSearchDomainList(2).DomainName)
        ' Mirrors ObjectToGUI member for member, so each panel's GetData is handed the same DNS
        ' member that its SetData was given when the form loaded.
        ctlDnsDomainAutoObtain.GetData(objNetwork.IsDnsDomainAutoObtain)
        ctlDnsServerAutoObtain.GetData(objNetwork.IsDnsServerAutoObtain)
        ' Server addresses are written back by position: panel 1 to entry 0, panel 2 to entry 1,
        ' panel 3 to entry 2.
        ctlDNSServerSetting1.GetData(objNetwork.DNSServerList(0).IpAddress)
        ctlDNSServerSetting2.GetData(objNetwork.DNSServerList(1).IpAddress)
        ctlDNSServerSetting3.GetData(objNetwork.DNSServerList(2).IpAddress)
        ctlDynamicDnsSetting.GetData(objNetwork.IsDynamicDnsSetting)
        ' Only the local reference is released; the caller's objDeviceAdminSetting keeps the
        ' updated DNS object.
        objNetwork = Nothing

    End Sub
#End Region


#Region "listView選択処理"
    ''' ------------------------------------------------------------------------------------
    ''' <summary>
    ''' listView選択処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント発行パラメータ</param>
    ''' <remarks></remarks>
    ''' <hisotry>
    ''' </history>
    ''' ------------------------------------------------------------------------------------
    Private Sub lstSetting_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSetting.SelectedIndexChanged
        '------------------------------------------------------------------------------------
        ' リストが選択されている場合のみ通す
        '------------------------------------------------------------------------------------
        If Not (Me.lstSetting.SelectedIndices.Count > 0) Then
            ' WinForms ListView raises this event also when a selection is cleared, for example
            ' while moving from one row to another. Leaving here keeps the current panel on screen
            ' and avoids reading SelectedIndices(0) when nothing is selected.
            Exit Sub
        End If

        '全てのコントロールをVisible=Falseする。
        Call AllOff()

        'コントロールの表示
        myControl.VisibleTargetPanel(myTypeList(Me.lstSetting.SelectedIndices(0)))

    End Sub
#End Region

#Region "コントロールの非表示処理"
    ''' ------------------------------------------------------------------------------------
    ''' <summary>
    ''' コントロールの非表示処理
    ''' </summary>
    ''' <remarks></remarks>
    ''' <hisotry>
    ''' </history>
    ''' ------------------------------------------------------------------------------------
    Private Sub AllOff()

        ' All seven panels share one docked area, so hiding every one first leaves only the panel
        ' chosen by VisibleTargetPanel showing. Any new panel must be added here too.
        ctlDnsHostName.Visible = False
        ctlDnsDomainAutoObtain.Visible = False
        ctlDnsServerAutoObtain.Visible = False
        ctlDNSServerSetting1.Visible = False
        ctlDNSServerSetting2.Visible = False
        ctlDNSServerSetting3.Visible = False
        ctlDynamicDnsSetting.Visible = False

    End Sub

#End Region

#Region "すべてのコントロールの初期化"
    ''' ------------------------------------------------------------------------------------
    ''' <summary>
    ''' すべてのコントロールの初期化
    ''' </summary>
    ''' <remarks></remarks>
    ''' <hisotry>
    ''' </history>
    ''' ------------------------------------------------------------------------------------
    Private Sub AllInitialize()

        ' Fill docking makes every panel occupy the whole host area. Which panel the user sees is
        ' then decided purely by Visible, as set in AllOff and the selection handler.
        ctlDnsHostName.Dock = DockStyle.Fill
        ctlDnsDomainAutoObtain.Dock = DockStyle.Fill
        ctlDnsServerAutoObtain.Dock = DockStyle.Fill
        ctlDNSServerSetting1.Dock = DockStyle.Fill
        ctlDNSServerSetting2.Dock = DockStyle.Fill
        ctlDNSServerSetting3.Dock = DockStyle.Fill
        ctlDynamicDnsSetting.Dock = DockStyle.Fill


    End Sub
#End Region

#Region "自動Listview再設定処理"
    ''' ------------------------------------------------------------------------------------
    ''' <summary>
    ''' ハンドラ処理の明示的追加
    ''' </summary>
    ''' <remarks></remarks>
    ''' <hisotry>
    ''' </history>
    ''' ------------------------------------------------------------------------------------
    Private Sub AddHandlerProcess()

        ' Called at the end of ObjectToGUI, after the SetData calls. Any DataChanged raised while
        ' loading the device values therefore reaches no handler and is not processed as a user
        ' edit.
        AddHandler ctlDnsHostName.DataChanged, AddressOf ctlDnsHostName_DataChanged
        AddHandler ctlDnsDomainAutoObtain.DataChanged, AddressOf ctlDnsDomainAutoObtain_DataChanged
        AddHandler ctlDnsServerAutoObtain.DataChanged, AddressOf ctlDnsServerAutoObtain_DataChanged
        AddHandler ctlDNSServerSetting1.DataChanged, AddressOf ctlDNSServerSetting1_DataChanged
        AddHandler ctlDNSServerSetting2.DataChanged, AddressOf ctlDNSServerSetting2_DataChanged
        AddHandler ctlDNSServerSetting3.DataChanged, AddressOf ctlDNSServerSetting3_DataChanged
        AddHandler ctlDynamicDnsSetting.DataChanged, AddressOf ctlDynamicDnsSetting_DataChanged


    End Sub

    ''' ------------------------------------------------------------------------------------
    ''' <summary>
    ''' ctlDnsHostName の Changed 処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント発行パラメータ</param>
    ''' <remarks></remarks>
    ''' <hisotry>
    ''' </history>
    ''' ------------------------------------------------------------------------------------
    Private Sub ctlDnsHostName_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Each handler differs only in the TypeAdminSetting value passed, which tells the helper
        ' which item changed. The current parameter and device info go along with it.
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlDnsHostName, m_ParameterInfo, m_DeviceInfo)
    End Sub

    ''' ------------------------------------------------------------------------------------
    ''' <summary>
    ''' ctlDnsDomainAutoObtain の Changed 処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント発行パラメータ</param>
    ''' <remarks></remarks>
    ''' <hisotry>
    ''' </history>
    ''' ------------------------------------------------------------------------------------
    Private Sub ctlDnsDomainAutoObtain_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Same forwarding as the host name handler, tagged as the domain auto-obtain item.
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlDnsDomainAutoObtain, m_ParameterInfo, m_DeviceInfo)
    End Sub

    ''' ------------------------------------------------------------------------------------
    ''' <summary>
    ''' ctlDnsServerAutoObtain の Changed 処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント発行パラメータ</param>
    ''' <remarks></remarks>
    ''' <hisotry>
    ''' </history>
    ''' ------------------------------------------------------------------------------------
    Private Sub ctlDnsServerAutoObtain_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Same forwarding, tagged as the server auto-obtain item.
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlDnsServerAutoObtain, m_ParameterInfo, m_DeviceInfo)
    End Sub

    ''' ------------------------------------------------------------------------------------
    ''' <summary>
    ''' ctlDNSServerSetting1 の Changed 処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント発行パラメータ</param>
    ''' <remarks></remarks>
    ''' <hisotry>
    ''' </history>
    ''' ------------------------------------------------------------------------------------
    Private Sub ctlDNSServerSetting1_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Same forwarding, tagged as the first DNS server address.
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlDNSServerSetting1, m_ParameterInfo, m_DeviceInfo)
    End Sub

    ''' ------------------------------------------------------------------------------------
    ''' <summary>
    ''' ctlDNSServerSetting2 の Changed 処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント発行パラメータ</param>
    ''' <remarks></remarks>
    ''' <hisotry>
    ''' </history>
    ''' ------------------------------------------------------------------------------------
    Private Sub ctlDNSServerSetting2_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Same forwarding, tagged as the second DNS server address.
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlDNSServerSetting2, m_ParameterInfo, m_DeviceInfo)
    End Sub

    ''' ------------------------------------------------------------------------------------
    ''' <summary>
    ''' ctlDNSServerSetting3 の Changed 処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント発行パラメータ</param>
    ''' <remarks></remarks>
    ''' <hisotry>
    ''' </history>
    ''' ------------------------------------------------------------------------------------
    Private Sub ctlDNSServerSetting3_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Same forwarding, tagged as the third DNS server address.
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlDNSServerSetting3, m_ParameterInfo, m_DeviceInfo)
    End Sub

    ''' ------------------------------------------------------------------------------------
    ''' <summary>
    ''' ctlDynamicDnsSetting の Changed 処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント発行パラメータ</param>
    ''' <remarks></remarks>
    ''' <hisotry>
    ''' </history>
    ''' ------------------------------------------------------------------------------------
    Private Sub ctlDynamicDnsSetting_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Same forwarding, tagged as the dynamic DNS item.
        myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlDynamicDnsSetting, m_ParameterInfo, m_DeviceInfo)
    End Sub

#End Region

#Region " フォームイベント "
    ''' ------------------------------------------------------------------------------------
    ''' <summary>
    ''' フォームロード処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント発行パラメータ</param>
    ''' <remarks></remarks>
    ''' <hisotry>
    ''' </history>
    ''' ------------------------------------------------------------------------------------
    Private Sub MfpAdminSetting_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        '画面を表示する
        ObjectToGUI()
    End Sub
#End Region

    ''' <summary>
    ''' Public entry point that returns the helper's edit flag for this page.
    ''' </summary>
    Public Function ReviewSubItem() As CEnumDefine.EEditFlag
        ' Passes -1, the same value given as the last argument when myControl was constructed in
        ' myInit.
        Return myControl.ReviewSubItem(-1)
    End Function
End Class
End Namespace
