' Shows a device's TCP/IP address settings as a read-only two-column list in an admin-settings
' child window. The constructor builds the helpers once, and both the form's Load event and
' ReviewSubItem rebuild the list through InitForm from the device data. Each rebuild remembers the
' selected row, clears the list, adds four fixed rows and one row per auto-config entry, then
' reselects the remembered row. GetDisplayValue supplies each row's value text.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.Parameter
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.Plugin.ServiceInterface

Namespace GUI.MdiChild.AdminSetting
Public Class MfpNetworkInfo
    Inherits AbstractMfpView

    ' 非公開変数
    Private myMessageBox As CMessageBox
    ''' <summary>
    ''' Built in myInit around this form, lstSetting and the device's admin settings; in this class
    ''' it is used only during initialization.
    ''' </summary>
    Private myControl As CControl
    Private myTypeList() As CConst.TypeAdminSetting ' MSA
    ''' <summary>
    ''' Holds the row index between BeginUpdateListView and EndUpdateListView so a rebuild keeps the
    ''' user's selection.
    ''' </summary>
    Private mySelectedIndex As Integer


#Region " インターフェース処理 "

    Public Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, ByVal _DeviceInfo As CDevice, _
                   ByVal _ParameterInfo As CParameterInfo)

        '<summary>
        '　コンストラクタ: メソッド
        '</summary>

        '初期設定
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        myInit()
    End Sub

#End Region

#Region "初期化処理"

    '-------------------------------------------------------------
    'myInit()初期化関数
    'myInit()初期設定
    '-------------------------------------------------------------
    Private Sub myInit()

        myMessageBox = New CMessageBox(m_ParameterInfo.MessageBoxTitle)

        'コントロールを初期化する
        myControl = New CControl(Me, _
                                 m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, _
                                 lstSetting, _
                                 m_ParameterInfo, _
                                 -1)
        CFormUtility.SetControlStyle(Me, ToolTip1)

        CTitle.InitPanel(lblName, lblTitle_Acs, Nothing)
        myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetworkRootType, m_ParameterInfo)

        'ListView項目の初期設定
        myControl.InitListView(22, True)

    End Sub
    Private Sub InitForm()
        '一覧の表示処理
        BeginUpdateListView()
        'ネットワーク（他）
        Dim intIndex As Integer
        ' Call order sets row order: these four rows always take indexes 0 to 3, and auto-config
        ' rows follow from index 4.
        CreateViewSubItem("ColumnName_NetworkIpDefinitionMethod", CConst.TypeAdminSetting.ctlIpDefinitionMethod, myTypeList)
        CreateViewSubItem("ColumnName_NetworkIpAddress", CConst.TypeAdminSetting.ctlIpAddress, myTypeList)
        CreateViewSubItem("ColumnName_NetworkSubnetmask", CConst.TypeAdminSetting.ctlSubnetmask, myTypeList)
        CreateViewSubItem("ColumnName_NetworkGateway", CConst.TypeAdminSetting.ctlGateway, myTypeList)
        Dim cList As CAutoConfigList = m_DeviceInfo.DeviceData.DeviceAdminSetting.NetworkSetting.TcpipGeneral.Address. _
                                                    AutoConfigList
        ' With two auto-config entries the list holds 6 rows, the entries at indexes 4 and 5; an
        ' empty list leaves only the four fixed rows. The loop index is passed on so
        ' GetDisplayValue reads the same entry whose name is shown.
        For intIndex = 0 To cList.Count - 1
            CreateViewSubItem("ColumnName_NetworkAutoConfig", CConst.TypeAdminSetting.ctlAutoConfig, myTypeList, _
                              intIndex, cList.Item(intIndex).Name)
        Next
        EndUpdateListView()
    End Sub
    '------------------------------------------------------------------------
    '   機能      : データをオブジェクトからGUIへ
    '   返り値    : なし
    '   備考      : なし
    '------------------------------------------------------------------------
    Private Sub ObjectToGUI()
        ' Loading data into the GUI is just a full list rebuild.
        InitForm()
    End Sub

    '------------------------------------------------------------------------
    '   機能      : 入力表示画面Load時
    '   返り値    : なし
    '   備考      : なし
    '------------------------------------------------------------------------
    Private Sub MfpSecurityInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ObjectToGUI()
    End Sub

    ''' <summary>
    ''' Re-reads the current device data into the list without editing any setting, so it always
    ''' reports UnChanged.
    ''' </summary>
    Public Function ReviewSubItem() As CEnumDefine.EEditFlag
        '値表示の更新処理
        InitForm()
        Return CEnumDefine.EEditFlag.UnChanged
    End Function

    '管理者設定の更新時のListView処理
    Private Sub BeginUpdateListView()
        ' With no selection the index falls back to 0, so the first row is selected after the
        ' rebuild.
        mySelectedIndex = 0
        If lstSetting.SelectedItems.Count > 0 Then
            mySelectedIndex = lstSetting.SelectedIndices(0)
        End If
        ' Clearing first keeps repeated refreshes from adding duplicate rows.
        lstSetting.Items.Clear()
    End Sub
    '管理者設定の更新時のListView処理
    Private Sub EndUpdateListView()
        ' The saved index must exist in the rebuilt list. The four fixed rows always exist, so
        ' indexes 0 to 3 are always valid; a higher index past the rebuilt rows moves to the last row.
        If mySelectedIndex >= lstSetting.Items.Count Then
            ' Example: row 5 was selected and the rebuild yields one auto-config entry, so 5 rows;
            ' the index becomes 4.
            mySelectedIndex = lstSetting.Items.Count - 1
        End If
        lstSetting.Items(mySelectedIndex).Selected = True
    End Sub
    '管理者設定の更新時のListView項目生成処理
    Private Sub CreateViewSubItem(ByVal strNameResource As String, _
                                  ByVal enmType As Common.CConst.TypeAdminSetting, _
                                  ByRef intListIndex() As CConst.TypeAdminSetting, _
                                  Optional ByVal intAutoConfigIndex As Integer = -1, _
                                  Optional ByVal strAutoConfigName As String = "")

        Dim intCount As Integer         'ListViewのSelectedItemsのカウント数
        Dim strDisplayText As String    'ListView表示テキスト
        Dim strDisplayValue As String   'ListView表示値
        Dim lvwListViewItem As ListViewItem

        strDisplayText = CResource.GetResource(strNameResource, "", "")
        ' Only auto-config rows pass an index, so only their resource text goes through
        ' String.Format, which puts the entry name into a {0} placeholder.
        If intAutoConfigIndex <> -1 Then
            strDisplayText = String.Format(strDisplayText, strAutoConfigName)
        End If
        strDisplayValue = GetDisplayValue(enmType, intAutoConfigIndex)

        ' Items.Add returns the new row with the label as its first column; the value becomes the
        ' second column.
        lvwListViewItem = lstSetting.Items.Add(strDisplayText)
        With lvwListViewItem
            .SubItems.Add(strDisplayValue)
            ' All auto-config rows carry ctlAutoConfig in Tag, so the Tag alone does not tell
            ' which entry a row shows; its position does.
            .Tag = enmType
        End With

        If intListIndex Is Nothing Then
            intCount = 0
        Else
            intCount = UBound(intListIndex) + 1
        End If

    End Sub

    ''' <summary>
    ''' Maps a setting type to value-column text; an unlisted type, or an IP definition method other
    ''' than "Direct" or "Auto", yields an empty string.
    ''' </summary>
    Private Function GetDisplayValue(ByVal enmType As Common.CConst.TypeAdminSetting, _
                                     ByVal intAutoConfigIndex As Integer) As String
        Dim strValue As String = ""
        With m_DeviceInfo.DeviceData.DeviceAdminSetting.NetworkSetting.TcpipGeneral.Address
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlIpDefinitionMethod
                    Select Case .IpDefinitionMethod
                        Case "Direct"
                            strValue = CResource.GetResource("IpDefinitionMethod_Direct", "", "")
                        Case "Auto"
                            strValue = CResource.GetResource("IpDefinitionMethod_Auto", "", "")
                    End Select
                Case CConst.TypeAdminSetting.ctlIpAddress
                    strValue = .IpAddress
                Case CConst.TypeAdminSetting.ctlSubnetmask
                    strValue = .Subnetmask
                Case CConst.TypeAdminSetting.ctlGateway
                    strValue = .Gateway
                Case CConst.TypeAdminSetting.ctlAutoConfig
                    ' intAutoConfigIndex must be a valid position in AutoConfigList here; InitForm
                    ' supplies it from its loop over the same list.
                    If .AutoConfigList.Item(intAutoConfigIndex).IsEnable Then
                        ' Entries show the on or off wording from the parameter info rather than a
                        ' raw boolean.
                        strValue = m_ParameterInfo.OnMessage
                    Else
                        strValue = m_ParameterInfo.OffMessage
                    End If
            End Select
        End With
        Return strValue

    End Function

#End Region

End Class
End Namespace
