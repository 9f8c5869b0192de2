' Lets a user view and edit a device's SNMP admin settings with twelve editor controls, one per
' list row, where only the editor for the selected row is shown. The constructor runs myInit,
' which builds the shared CControl helper around lstSetting, docks every editor and prepares the
' list view. Loading the form runs ObjectToGUI, which copies the device model into the editors,
' fills the list rows, applies the enable rules and only then attaches the change handlers. Each
' later edit re-applies the enable rules where a checkbox is involved and reports the changed item
' to CControl. GUIToObject copies the editor values back into an admin-setting object that the
' caller supplies.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.MdiChild.AdminSetting.Network
    ''' <summary>
    ''' myTypeList is the only link from a list row back to an editor type: the selection handler
    ''' indexes it by row number, so its entries must follow the row order that InitForm creates.
    ''' </summary>
    Public Class MfpSnmpSetting

#Region "define member"

        ' Messagebox
        Private myMessageBox As CMessageBox

        ' CControlオブジェクト
        Private myControl As AdminSetting.Common.CControl

        'タイプを保存
        Private myTypeList() As AdminSetting.Common.CConst.TypeAdminSetting
#End Region

#Region "init Form"

        ''' <summary>
        ''' The base class receives the management, device and parameter objects first, because
        ''' myInit reads them through m_DeviceInfo and m_ParameterInfo.
        ''' </summary>
        Public Sub New(ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, ByVal _DeviceInfo As DataObject.CDevice, ByVal _ParameterInfo As CParameterInfo)
            ' InitializeComponent has to run before myInit, because myInit uses designer-created
            ' controls such as lstSetting, ToolTip1 and the title labels.
            MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
            InitializeComponent()

            myInit()
        End Sub

        '画面初期表示
        Private Sub myInit()

            myMessageBox = New CMessageBox(m_ParameterInfo.MessageBoxTitle)
            ' The helper is bound to this form, to lstSetting and to the admin setting of
            ' DeviceDataB02, while ObjectToGUI reads its values from DeviceData.
            myControl = New AdminSetting.Common.CControl(Me, m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, lstSetting, m_ParameterInfo, -1)

            ' Set Style
            CFormUtility.SetControlStyle(Me, ToolTip1)

            ' Sets up the title area of the form from its name, title and detail labels.
            GUI.UserComponent.CTitle.InitPanel(lblName, lblTitle_Acs, lblDetail)

            ' Action Object Init
            Me.myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSnmpType, m_ParameterInfo)

            ' Set all control Initialize
            Me.AllInitialize()

            'ListViewの初期化
            Me.myControl.InitListView(22, False)


        End Sub

        'フォーム初期表示
        Private Sub InitForm()
            ' Adds one list row per editor inside a Begin/EndUpdate pair on the helper, so the
            ' whole batch is drawn once.
            With myControl

                .BeginUpdateListView()

                ' Each row pairs a resource key for its caption with an editor type and passes
                ' myTypeList. The selection handler maps a row index back through myTypeList, so
                ' reordering these lines changes which editor a row opens.
                .CreateViewSubItem("ColumnName_SnmpEnable", AdminSetting.Common.CConst.TypeAdminSetting.ctlSnmpEnable, myTypeList)
                .CreateViewSubItem("ColumnName_SnmpV1V2", AdminSetting.Common.CConst.TypeAdminSetting.ctlSnmpV1V2, myTypeList)
                .CreateViewSubItem("ColumnName_SnmpV3", AdminSetting.Common.CConst.TypeAdminSetting.ctlSnmpV3, myTypeList)
                .CreateViewSubItem("ColumnName_SnmpV1", AdminSetting.Common.CConst.TypeAdminSetting.ctlSnmpV1, myTypeList)
                .CreateViewSubItem("ColumnName_SnmpUdpPortNo", AdminSetting.Common.CConst.TypeAdminSetting.ctlSnmpUdpPortNo, myTypeList)
                .CreateViewSubItem("ColumnName_SnmpWriteCommunityPermission", AdminSetting.Common.CConst.TypeAdminSetting.ctlSnmpWriteCommunityPermission, myTypeList)
                .CreateViewSubItem("ColumnName_SnmpReadCommunityName", AdminSetting.Common.CConst.TypeAdminSetting.ctlSnmpReadCommunityName, myTypeList)
                .CreateViewSubItem("ColumnName_SnmpWriteCommunityName", AdminSetting.Common.CConst.TypeAdminSetting.ctlSnmpWriteCommunityName, myTypeList)
                .CreateViewSubItem("ColumnName_SnmpContextName", AdminSetting.Common.CConst.TypeAdminSetting.ctlSnmpContextName, myTypeList)
                .CreateViewSubItem("ColumnName_SnmpDiscoveryUser", AdminSetting.Common.CConst.TypeAdminSetting.ctlSnmpDiscoveryUser, myTypeList)
                .CreateViewSubItem("ColumnName_SnmpReadUserName", AdminSetting.Common.CConst.TypeAdminSetting.ctlSnmpReadUserName, myTypeList)
                .CreateViewSubItem("ColumnName_SnmpWriteUserName", AdminSetting.Common.CConst.TypeAdminSetting.ctlSnmpWriteUserName, myTypeList)

                ' Must stay paired with BeginUpdateListView above, or the list view is left in
                ' update mode.
                .EndUpdateListView()
            End With
        End Sub

        'Objectデータをフォームに設定
        Private Sub ObjectToGUI()
            ' The order is fixed: editors are filled first, then the rows are built, then the
            ' enable state is taken from the freshly set checkboxes, then ReviewSubItem(-1) runs,
            ' and the handlers are attached last. Because handlers added with AddHandler are not
            ' called for events raised before they were added, the SetData calls here never reach
            ' the DataChanged handlers.
            Dim InstanceDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting
            Dim InstanceSnmpSet As DataObject.Device.AdminSetting.Network.CSnmp

            ' Values come from DeviceData, not from the DeviceDataB02 instance given to the helper
            ' in myInit.
            InstanceDeviceAdminSetting = m_DeviceInfo.DeviceData.DeviceAdminSetting
            InstanceSnmpSet = InstanceDeviceAdminSetting.NetworkSetting.Snmp

            ' The four protocol checkboxes are loaded before the enable rules run, because
            ' SetControlEnable reads their Checked state.
            ctlSnmpEnable.SetData(InstanceSnmpSet.IsEnable)
            ctlSnmpV1V2.SetData(InstanceSnmpSet.IsEnableSnmpV1V2)
            ctlSnmpV3.SetData(InstanceSnmpSet.IsEnableSnmpV3)
            ctlSnmpV1.SetData(InstanceSnmpSet.IsEnableSnmpV1)
            ctlSnmpUdpPortNo.SetData(InstanceSnmpSet.UdpPortNo)
            ctlSnmpWriteCommunityPermission.SetData(InstanceSnmpSet.IsWriteCommunityPermission)

            With InstanceSnmpSet.CommunityList
                ' Community names are found by access right "ReadOnly" and "ReadWrite". The result
                ' is used without a check, so each lookup must find an entry.
                ctlSnmpReadCommunityName.SetData(.GetItemByAccessRight("ReadOnly").CommunityName)
                ctlSnmpWriteCommunityName.SetData(.GetItemByAccessRight("ReadWrite").CommunityName)
            End With

            ctlSnmpContextName.SetData(InstanceSnmpSet.ContextName)
            ' The discovery editor takes both the enable flag and the user name of the entry whose
            ' access type is "Discovery".
            ctlSnmpDiscoveryUser.SetData(InstanceSnmpSet.IsEnableDiscoveryUser, InstanceSnmpSet.UserList.GetItemByAccessType("Discovery").UserName)
            ' The read-user editor takes the read security level plus five fields of the
            ' "ReadOnly" user entry. The entry is looked up again for each field, and the
            ' write-user line below does the same with "ReadWrite".
            ctlSnmpReadUserName.SetData(InstanceSnmpSet.ReadUserSecurityLevel, InstanceSnmpSet.UserList.GetItemByAccessType("ReadOnly").UserName, InstanceSnmpSet.UserList.GetItemByAccessType("ReadOnly").IsEnableAuthPassword, InstanceSnmpSet.UserList.GetItemByAccessType("ReadOnly").AuthPassword, InstanceSnmpSet.UserList.GetItemByAccessType("ReadOnly").IsEnablePrivacyPassword, InstanceSnmpSet.UserList.GetItemByAccessType("ReadOnly").PrivacyPassword)
            ctlSnmpWriteUserName.SetData(InstanceSnmpSet.WriteUserSecurityLevel, InstanceSnmpSet.UserList.GetItemByAccessType("ReadWrite").UserName, InstanceSnmpSet.UserList.GetItemByAccessType("ReadWrite").IsEnableAuthPassword, InstanceSnmpSet.UserList.GetItemByAccessType("ReadWrite").AuthPassword, InstanceSnmpSet.UserList.GetItemByAccessType("ReadWrite").IsEnablePrivacyPassword, InstanceSnmpSet.UserList.GetItemByAccessType("ReadWrite").PrivacyPassword)

            ' Set ListView 
            Me.InitForm()

            ' Set Control Disable
            Me.SetControlEnable(ctlSnmpEnable.chkData_Acs.Checked, ctlSnmpV1V2.chkData_Acs.Checked, ctlSnmpV3.chkData_Acs.Checked, ctlSnmpV1.chkData_Acs.Checked, ctlSnmpWriteCommunityPermission.chkData_Acs.Checked)

            ' no search check
            Me.myControl.ReviewSubItem(-1)

            'イベントの追加
            Me.AddHandlerProcess()

        End Sub

        'フォームのデータをobjectに保存
        Public Sub GUIToObject(ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)
            ' Mirrors ObjectToGUI field for field, in the same order and with the same
            ' access-right and access-type keys, so a change to either method must be made in the
            ' other. It writes into the object passed by the caller, not into m_DeviceInfo.
            Dim InstanceSnmpSet As DataObject.Device.AdminSetting.Network.CSnmp

            ' dev-class
            InstanceSnmpSet = objDeviceAdminSetting.NetworkSetting.Snmp

            ' The enable flag and the protocol flags are taken back from the checkbox editors,
            ' even when an editor is disabled.
            ctlSnmpEnable.GetData(InstanceSnmpSet.IsEnable)
            ctlSnmpV1V2.GetData(InstanceSnmpSet.IsEnableSnmpV1V2)
            ctlSnmpV3.GetData(InstanceSnmpSet.IsEnableSnmpV3)
            ctlSnmpV1.GetData(InstanceSnmpSet.IsEnableSnmpV1)
            ctlSnmpUdpPortNo.GetData(InstanceSnmpSet.UdpPortNo)
            ctlSnmpWriteCommunityPermission.GetData(InstanceSnmpSet.IsWriteCommunityPermission)

            With InstanceSnmpSet.CommunityList
                ' The community entries are found by the same access rights used when loading, so
                ' each value goes back to the entry it came from.
                ctlSnmpReadCommunityName.GetData(.GetItemByAccessRight("ReadOnly").CommunityName)
                ctlSnmpWriteCommunityName.GetData(.GetItemByAccessRight("ReadWrite").CommunityName)
            End With

            ctlSnmpContextName.GetData(InstanceSnmpSet.ContextName)
            ' The discovery flag and user name are written back to the same "Discovery" entry they
            ' were read from.
            ctlSnmpDiscoveryUser.GetData(InstanceSnmpSet.IsEnableDiscoveryUser, InstanceSnmpSet.UserList.GetItemByAccessType("Discovery").UserName)
            ctlSnmpReadUserName.GetData(InstanceSnmpSet.ReadUserSecurityLevel, InstanceSnmpSet.UserList.GetItemByAccessType("ReadOnly").UserName, InstanceSnmpSet.UserList.GetItemByAccessType("ReadOnly").IsEnableAuthPassword, InstanceSnmpSet.UserList.GetItemByAccessType("ReadOnly").AuthPassword, InstanceSnmpSet.UserList.GetItemByAccessType("ReadOnly").IsEnablePrivacyPassword, InstanceSnmpSet.UserList.GetItemByAccessType("ReadOnly").PrivacyPassword)
            ctlSnmpWriteUserName.GetData(InstanceSnmpSet.WriteUserSecurityLevel, InstanceSnmpSet.UserList.GetItemByAccessType("ReadWrite").UserName, InstanceSnmpSet.UserList.GetItemByAccessType("ReadWrite").IsEnableAuthPassword, InstanceSnmpSet.UserList.GetItemByAccessType("ReadWrite").AuthPassword, InstanceSnmpSet.UserList.GetItemByAccessType("ReadWrite").IsEnablePrivacyPassword, InstanceSnmpSet.UserList.GetItemByAccessType("ReadWrite").PrivacyPassword)
        End Sub

#End Region

        ''' <summary>
        ''' リストフォーカス移動
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub lstSetting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSetting.SelectedIndexChanged

            ' SelectedIndexChanged also fires when the selection is cleared, for example while
            ' moving from one row to another. The count is then zero, and SelectedIndices(0) would
            ' throw.
            If (1 <= lstSetting.SelectedIndices.Count) Then
                ' 設定活性制御
                AllOff()
                ' Every editor is hidden first, then the helper shows the one for the row's type.
                ' For example, selecting the fifth row (index 4) looks up myTypeList(4), which is
                ' ctlSnmpUdpPortNo when myTypeList follows InitForm's order.
                myControl.VisibleTargetPanel(myTypeList(lstSetting.SelectedIndices(0)))
            End If

        End Sub

        ''' <summary>
        ''' 各設定の活性制御
        ''' </summary>
        ''' <param name="blnEnableSNMP"></param>
        ''' <param name="blnEnableV1V2"></param>
        ''' <param name="blnEnableV3"></param>
        ''' <param name="blnEnableV1"></param>
        ''' <param name="blnEnableV1Write"></param>
        ''' <remarks></remarks>
        Private Sub SetControlEnable _
        ( _
            ByVal blnEnableSNMP As Boolean, _
            ByVal blnEnableV1V2 As Boolean, _
            ByVal blnEnableV3 As Boolean, _
            ByVal blnEnableV1 As Boolean, _
            ByVal blnEnableV1Write As Boolean _
        )

            ' ctlSnmpEnable and ctlSnmpUdpPortNo are never changed here. The three protocol
            ' checkboxes follow the main SNMP switch.
            ctlSnmpV1V2.Enabled = blnEnableSNMP
            ctlSnmpV3.Enabled = blnEnableSNMP
            ctlSnmpV1.Enabled = blnEnableSNMP

            ' Community settings need SNMP on together with either V1V2 or V1. For example, SNMP
            ' on, V1V2 off and V1 on gives True, while SNMP off gives False whatever the version
            ' flags are.
            Dim blnEnableWrite As Boolean = blnEnableSNMP And (blnEnableV1V2 Or blnEnableV1)
            ctlSnmpWriteCommunityPermission.Enabled = blnEnableWrite
            ctlSnmpReadCommunityName.Enabled = blnEnableWrite
            ' The write community name also needs the write permission checkbox. With SNMP on, V1
            ' on and permission off, the read name is enabled but the write name is not.
            ctlSnmpWriteCommunityName.Enabled = blnEnableWrite And blnEnableV1Write

            ' Every V3-only editor (context name, discovery user, and the read and write users)
            ' needs both SNMP and V3 on. V1 and V1V2 have no effect on these.
            Dim blnEnableV3Ex As Boolean = blnEnableSNMP And blnEnableV3
            ctlSnmpContextName.Enabled = blnEnableV3Ex
            ctlSnmpDiscoveryUser.Enabled = blnEnableV3Ex

            ctlSnmpReadUserName.Enabled = blnEnableV3Ex
            ctlSnmpWriteUserName.Enabled = blnEnableV3Ex

        End Sub

        ''' <summary>
        ''' 設定欄をすべて消す
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub AllOff()

            ' Hides all twelve editors so that only the one chosen next is seen. An editor added
            ' to the form must be listed here, in AllInitialize, in AddHandlerProcess and in
            ' InitForm.
            ctlSnmpEnable.Visible = False
            ctlSnmpV1V2.Visible = False
            ctlSnmpV3.Visible = False
            ctlSnmpV1.Visible = False
            ctlSnmpUdpPortNo.Visible = False
            ctlSnmpWriteCommunityPermission.Visible = False
            ctlSnmpReadCommunityName.Visible = False
            ctlSnmpWriteCommunityName.Visible = False
            ctlSnmpContextName.Visible = False
            ctlSnmpDiscoveryUser.Visible = False
            ctlSnmpReadUserName.Visible = False
            ctlSnmpWriteUserName.Visible = False


        End Sub

        ''' <summary>
        ''' 全てのコントロールを初期化する
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub AllInitialize()

            ' Every editor is set to fill its parent, and AllOff together with VisibleTargetPanel
            ' then decides which one is seen.
            ctlSnmpEnable.Dock = DockStyle.Fill
            ctlSnmpV1V2.Dock = DockStyle.Fill
            ctlSnmpV3.Dock = DockStyle.Fill
            ctlSnmpV1.Dock = DockStyle.Fill
            ctlSnmpUdpPortNo.Dock = DockStyle.Fill
            ctlSnmpWriteCommunityPermission.Dock = DockStyle.Fill
            ctlSnmpReadCommunityName.Dock = DockStyle.Fill
            ctlSnmpWriteCommunityName.Dock = DockStyle.Fill
            ctlSnmpContextName.Dock = DockStyle.Fill
            ctlSnmpDiscoveryUser.Dock = DockStyle.Fill
            ctlSnmpReadUserName.Dock = DockStyle.Fill
            ctlSnmpWriteUserName.Dock = DockStyle.Fill

        End Sub

        ''' <summary>
        ''' イベントの追加（フォーム遷移イベントを取得のため）
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub AddHandlerProcess()

            ' Handlers are attached at run time rather than with Handles, so they start only after
            ' ObjectToGUI has filled the editors. Each call adds one more subscription, so calling
            ' this a second time would run every handler twice per change.
            AddHandler ctlSnmpEnable.DataChanged, AddressOf ctlSnmpEnable_DataChanged
            AddHandler ctlSnmpV1V2.DataChanged, AddressOf ctlSnmpV1V2_DataChanged
            AddHandler ctlSnmpV3.DataChanged, AddressOf ctlSnmpV3_DataChanged
            AddHandler ctlSnmpV1.DataChanged, AddressOf ctlSnmpV1_DataChanged
            AddHandler ctlSnmpUdpPortNo.DataChanged, AddressOf ctlSnmpUdpPortNo_DataChanged
            AddHandler ctlSnmpWriteCommunityPermission.DataChanged, AddressOf ctlSnmpWriteCommunityPermission_DataChanged
            AddHandler ctlSnmpReadCommunityName.DataChanged, AddressOf ctlSnmpReadCommunityName_DataChanged
            AddHandler ctlSnmpWriteCommunityName.DataChanged, AddressOf ctlSnmpWriteCommunityName_DataChanged
            AddHandler ctlSnmpContextName.DataChanged, AddressOf ctlSnmpContextName_DataChanged
            AddHandler ctlSnmpDiscoveryUser.DataChanged, AddressOf ctlSnmpDiscoveryUser_DataChanged
            AddHandler ctlSnmpReadUserName.DataChanged, AddressOf ctlSnmpReadUserName_DataChanged
            AddHandler ctlSnmpWriteUserName.DataChanged, AddressOf ctlSnmpWriteUserName_DataChanged

        End Sub

        ''' <summary>
        ''' Changedイベント
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub ctlSnmpEnable_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            ' The enable rules are recomputed from the five current checkbox states before the
            ' helper is told which item changed. The same pair of calls appears in every handler
            ' whose checkbox feeds SetControlEnable.
            SetControlEnable(ctlSnmpEnable.chkData_Acs.Checked, ctlSnmpV1V2.chkData_Acs.Checked, ctlSnmpV3.chkData_Acs.Checked, ctlSnmpV1.chkData_Acs.Checked, ctlSnmpWriteCommunityPermission.chkData_Acs.Checked)
            Me.myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlSnmpEnable, m_ParameterInfo, m_DeviceInfo)

        End Sub

        ''' <summary>
        ''' V1V2 feeds the community rule, so the enable state is refreshed before the change is
        ''' reported.
        ''' </summary>
        Private Sub ctlSnmpV1V2_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            SetControlEnable(ctlSnmpEnable.chkData_Acs.Checked, ctlSnmpV1V2.chkData_Acs.Checked, ctlSnmpV3.chkData_Acs.Checked, ctlSnmpV1.chkData_Acs.Checked, ctlSnmpWriteCommunityPermission.chkData_Acs.Checked)
            Me.myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlSnmpV1V2, m_ParameterInfo, m_DeviceInfo)

        End Sub

        ''' <summary>
        ''' V3 decides whether the V3-only editors are enabled, so the state is refreshed first.
        ''' </summary>
        Private Sub ctlSnmpV3_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            SetControlEnable(ctlSnmpEnable.chkData_Acs.Checked, ctlSnmpV1V2.chkData_Acs.Checked, ctlSnmpV3.chkData_Acs.Checked, ctlSnmpV1.chkData_Acs.Checked, ctlSnmpWriteCommunityPermission.chkData_Acs.Checked)
            Me.myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlSnmpV3, m_ParameterInfo, m_DeviceInfo)

        End Sub

        ''' <summary>
        ''' V1 feeds the community rule together with V1V2.
        ''' </summary>
        Private Sub ctlSnmpV1_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            SetControlEnable(ctlSnmpEnable.chkData_Acs.Checked, ctlSnmpV1V2.chkData_Acs.Checked, ctlSnmpV3.chkData_Acs.Checked, ctlSnmpV1.chkData_Acs.Checked, ctlSnmpWriteCommunityPermission.chkData_Acs.Checked)
            Me.myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlSnmpV1, m_ParameterInfo, m_DeviceInfo)

        End Sub

        ''' <summary>
        ''' The port number plays no part in the enable rules, so this handler only reports the
        ''' change.
        ''' </summary>
        Private Sub ctlSnmpUdpPortNo_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            Me.myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlSnmpUdpPortNo, m_ParameterInfo, m_DeviceInfo)

        End Sub

        ''' <summary>
        ''' The permission checkbox decides whether the write community name is enabled.
        ''' </summary>
        Private Sub ctlSnmpWriteCommunityPermission_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            SetControlEnable(ctlSnmpEnable.chkData_Acs.Checked, ctlSnmpV1V2.chkData_Acs.Checked, ctlSnmpV3.chkData_Acs.Checked, ctlSnmpV1.chkData_Acs.Checked, ctlSnmpWriteCommunityPermission.chkData_Acs.Checked)
            Me.myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlSnmpWriteCommunityPermission, m_ParameterInfo, m_DeviceInfo)

        End Sub

        ''' <summary>
        ''' Text and user editors do not feed SetControlEnable, so these handlers only report which
        ''' item changed.
        ''' </summary>
        Private Sub ctlSnmpReadCommunityName_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            Me.myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlSnmpReadCommunityName, m_ParameterInfo, m_DeviceInfo)

        End Sub

        ''' <summary>
        ''' Reports a change of the write community name only.
        ''' </summary>
        Private Sub ctlSnmpWriteCommunityName_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            Me.myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlSnmpWriteCommunityName, m_ParameterInfo, m_DeviceInfo)

        End Sub

        ''' <summary>
        ''' Reports a change of the context name only.
        ''' </summary>
        Private Sub ctlSnmpContextName_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            Me.myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlSnmpContextName, m_ParameterInfo, m_DeviceInfo)

        End Sub

        ''' <summary>
        ''' Reports a change of the discovery flag or user only.
        ''' </summary>
        Private Sub ctlSnmpDiscoveryUser_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            Me.myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlSnmpDiscoveryUser, m_ParameterInfo, m_DeviceInfo)

        End Sub

        ''' <summary>
        ''' Reports a change of the read user or its security fields only.
        ''' </summary>
        Private Sub ctlSnmpReadUserName_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            Me.myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlSnmpReadUserName, m_ParameterInfo, m_DeviceInfo)

        End Sub

        ''' <summary>
        ''' Reports a change of the write user or its security fields only.
        ''' </summary>
        Private Sub ctlSnmpWriteUserName_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            Me.myControl.DataChengedProcess(Common.CConst.TypeAdminSetting.ctlSnmpWriteUserName, m_ParameterInfo, m_DeviceInfo)

        End Sub

        ''' <summary>
        ''' Values are shown and handlers are attached only when the form loads, not in the
        ''' constructor.
        ''' </summary>
        Private Sub MfpSnmpSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Me.ObjectToGUI()
        End Sub

        ''' <summary>
        ''' ListViewのサブアイテムがタイトルとおり変更されているかを検証する関数
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks>E_NO_EXECUTE、E_NOT_EDITED、E_EDITEDか戻り値である。</remarks>
        Public Overloads Function ReviewSubItem() As DataObject.Device.Common.CEnumDefine.EEditFlag

            ' Makes the same helper call that ObjectToGUI makes after loading, with the same -1
            ' argument, and returns its result to callers outside the form.
            Return Me.myControl.ReviewSubItem(-1)

        End Function

    End Class

End Namespace
