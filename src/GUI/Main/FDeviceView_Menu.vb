' Menu and link handlers for the device view form, plus its plugin-action members. Most handlers
' read the node chosen in the function tree (SelectedFunction) and the open child view
' (GetTargetView), pass the work to a helper (counter wizard, exporter, importers, or shared
' AbstractMfpView routines), and then write results back into m_DeviceInfo. The device data is
' kept in three blocks (DeviceData, DeviceDataB01, DeviceDataB02), so a change to authentication
' or addresses has to be assigned to each block the handler touches. After a change, the list view
' is redrawn before m_ParameterInfo.UpdateTree is called. The loaders report their result as a
' string: an empty string means success, "Message_CancelDataLoad" means the user cancelled and
' nothing is shown, and any other value is a message key passed to the error box.
Imports DRADEVIO.bt.psda.pluginAction.PluginImpl
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Library.FileImportLib
Imports DRADEVIO.bt.psa.v2.Library.FileImportLib.Data
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main.Controls
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility

Namespace GUI.Main
Partial Public Class FDeviceView
    Inherits System.Windows.Forms.Form

#Region "Variable"

#End Region

#Region "Function"

#Region "Controls_Event"

    ''' <summary>
    ''' Runs the counter-area wizard on the current device and management info. Authuserrevise is
    ''' called first, so the wizard sees the print flags already forced to True.
    ''' </summary>
    Private Sub mnuAuthCounterDivisionChange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAuthCounterDivisionChange.Click
        Dim objResult As Boolean

        Authuserrevise()

        Dim objCounterAreaChange As New GUI.Main.ChangeCounterArea.CWizardControl(m_DeviceManagementInfo, m_DeviceInfo, Me, m_LogFolderPath, m_GsLpPh20Plugin.DataFolderPath, m_GsLpPh20Plugin.CryptoKey, m_GsLpPh20Plugin.HelpFolderPath)
        objResult = objCounterAreaChange.Execute()

        If (objResult = True) Then
            ' 結果を画面に反映する
            m_DeviceInfo.DeviceData.Authentication = objCounterAreaChange.ResultDevice.DeviceData.Authentication.Copy
            ' B01 and B02 are assigned after DeviceData has been updated. Each gets its own Copy
            ' call on the new DeviceData authentication, so all three blocks match the wizard
            ' result.
            m_DeviceInfo.DeviceDataB01.Authentication = m_DeviceInfo.DeviceData.Authentication.Copy
            m_DeviceInfo.DeviceDataB02.Authentication = m_DeviceInfo.DeviceData.Authentication.Copy
            ' The management info is replaced as a whole by the wizard's result, and that result
            ' is then passed to NotifyLastAccessDate.
            m_DeviceManagementInfo = objCounterAreaChange.ResultManagementInfo.Copy

            ' 最終アクセス日時を設定
            m_GsLpPh20Plugin.NotifyLastAccessDate(m_DeviceManagementInfo)

            ' カウンタ区分変更した場合
            m_ParameterInfo.CreateListColumn(m_DeviceInfo)

            ' 書込みボタン無効化
            m_ParameterInfo.SetEnabledWriteButton(False)

            ' Refreshes the form at the authentication root node, whichever node was selected
            ' before.
            FormRefrash(CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthRootType)
        End If
    End Sub

    ''' <summary>
    ''' Exports all device data. Authuserrevise runs just before Execute, so the exported users
    ''' carry the forced print flags.
    ''' </summary>
    Private Sub mnuFileExportAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileExportAll.Click
        Dim boolResult As Boolean

        Dim exporter As New GUI.Main.FileIO.CFileExportAll(Me)

        Authuserrevise()
        boolResult = exporter.Execute(m_DeviceInfo, m_DeviceManagementInfo, m_GsLpPh20Plugin.HelpFolderPath)

        Dim msg As New Library.CMessageBox(m_GsLpPh20Plugin.MessageBoxTitle)

        If boolResult Then
            msg.ShowConfirmMsg("CompleteExport", MessageBoxButtons.OK, "")
        Else
            ' A user cancel also returns False. It is told apart from a real failure through
            ' UserCancel, and a cancel ends quietly with no message.
            If exporter.UserCancel Then Exit Sub
            msg.ShowErrorMsg("Error_FailedExport", "")
        End If

    End Sub

    ''' <summary>
    ''' Imports address data only. The other parts of the device data stay as they are.
    ''' </summary>
    Private Sub mnuFileImportFromFileAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileImportFromFileAll.Click
        Dim boolResult As Boolean
        Dim importType As CGsLpPh20PluginTypes.FunctionTreeNodeType

        Dim loader As New GUI.Main.FileIO.CFileImport(Me)

        Dim dev As CDevice = Nothing
        ' dev starts as Nothing and is read below only when the call returns True. The success
        ' path depends on the loader having supplied a device there.
        boolResult = loader.ExecuteImportAddress(dev, m_DeviceManagementInfo, m_GsLpPh20Plugin.HelpFolderPath)

        ' The selected node is read after the import dialog closes and is passed to FormRefrash,
        ' so the refresh targets whatever node is current at that point.
        importType = SelectedFunction()

        Dim msg As New Library.CMessageBox(m_GsLpPh20Plugin.MessageBoxTitle)

        If boolResult Then
            ' Only the Address member of each block is replaced with the imported one.
            ' Authentication and the other settings in all three blocks are kept.
            m_DeviceInfo.DeviceDataB02.Address = dev.DeviceDataB02.Address
            m_DeviceInfo.DeviceData.Address = dev.DeviceData.Address
            m_DeviceInfo.DeviceDataB01.Address = dev.DeviceDataB01.Address

            ' The form is refreshed before the tree is rebuilt. The success message appears only
            ' after both steps.
            Call FormRefrash(importType)
            m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)

            msg.ShowConfirmMsg("CompleteImport", MessageBoxButtons.OK, "")
        Else
            If loader.UserCancel Then Exit Sub
            msg.ShowErrorMsg("Error_FailedImport", "")
        End If

    End Sub

#End Region

#Region "Set_Default_Value"
    ''' <summary>
    ''' Load処理で初期化する定義を定義
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub initDefines()

        ' Each group of validator initialisers runs only when its Do...Setting check returns True,
        ' so the groups that get set up depend on those checks at load time.
        If DoAuthSetting() Then

            '認証/カウンタ
            Validater.InitAuth_AuthSetting()

            Validater.InitAuth_TrackSetting()

            Validater.InitAuth_TrackCounter()

            Validater.InitAuth_AuthUserSetting()

            Validater.InitAuth_AuthCounter()

        End If
        If DoAbbrSetting() Then

            '短縮
            Validater.InitAddress_Abbr()

            Validater.InitAddress_GroupAbbr()

            Validater.InitAddress_ProgramKey()

        End If

        ' This uses Or, not OrElse, so DoAdminSetting is evaluated even when DoAbbrSetting is
        ' already True. The scan and system initialisers run once if either check passes.
        If DoAbbrSetting() Or DoAdminSetting() Then

            '装置設定
            'ワークフロー
            Validater.InitDevicePermanentSetting_Scan()
            Validater.InitDevicePermanentSetting_System()

        End If

        ' The network and other permanent-setting initialisers depend only on DoAdminSetting.
        If DoAdminSetting() Then
            '装置設定
            'ネットワーク
            Validater.InitDevicePermanentSetting_Admin()

            Validater.InitDevicePermanentSetting_AppleTalk()

            Validater.InitDevicePermanentSetting_Bonjour()

            Validater.InitDevicePermanentSetting_DateTime()

            Validater.InitDevicePermanentSetting_Fax()

            Validater.InitDevicePermanentSetting_Filtering()

            Validater.InitDevicePermanentSetting_FtpClient()

            Validater.InitDevicePermanentSetting_Ipp()

            Validater.InitDevicePermanentSetting_Ldap()

            Validater.InitDevicePermanentSetting_MailReceive()

            Validater.InitDevicePermanentSetting_MailSend()

            Validater.InitDevicePermanentSetting_NetWare()

            Validater.InitDevicePermanentSetting_Ntp()

            Validater.InitDevicePermanentSetting_Power()

            Validater.InitDevicePermanentSetting_RawPort()

            Validater.InitDevicePermanentSetting_Snmp()

            Validater.InitDevicePermanentSetting_TcpipGeneral()

            Validater.InitDevicePermanentSetting_TcpSocket()

            Validater.InitDevicePermanentSetting_WeeklyTimer()

            Validater.InitDevicePermanentSetting_WindowsNetwork()

            Validater.InitDevicePermanentSetting_WorkingDayInf()

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Plain wrapper over m_KeyIndex with no range check on the value assigned.
    ''' </summary>
    Public Property KeyIndex() As Integer
        Get
            Return Me.m_KeyIndex
        End Get
        Set(ByVal Value As Integer)
            m_KeyIndex = Value
        End Set
    End Property

    ''' <summary>
    ''' No setter here. ConfirmQuit reads this flag to refuse quitting.
    ''' </summary>
    Public ReadOnly Property CloseCancel() As Boolean
        Get
            Return Me.m_CloseCancel
        End Get
    End Property

    Private Sub mnuWriteToDevice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWriteToDevice.Click

        ' Reuses the write button's click handler, so the menu item and the button share one code
        ' path. PerformClick raises Click only when the button can be selected, so a hidden or
        ' disabled button makes this menu item do nothing.
        Me.btnWrite_AcsD.PerformClick()

    End Sub

    Private Sub mnuLoadFromDevice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLoadFromDevice.Click

        ' Same pattern as the write menu item: it runs the load button's handler only when that
        ' button can be selected.
        Me.btnLoad_AcsD.PerformClick()

    End Sub

    ''' <summary>
    ''' Loads from an older device, but only for the account node and the speed-dial node. For any
    ''' other selection result stays "", so the handler falls through to UpdateTree without loading
    ''' anything.
    ''' </summary>
    Private Sub mnuFileImportFromDevice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileImportFromDevice.Click
        Dim result As String = ""
        Dim dev As New CDeviceAccess(Me, m_ParameterInfo)
        Dim view As MdiChild.AbstractMfpView = GetTargetView()

        Select Case SelectedFunction()
            Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthAccountType
                result = dev.LoadTrackFromOldDevice(m_DeviceInfo)
                If result = "" Then MdiChild.AbstractMfpView.ListViewTrack(GetTargetView())
            Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressSpeedDialType
                ' The focused row is saved before the load because ListViewAbbr rebuilds the list.
                ' A value of -1 means no row had focus, and then focus is not restored.
                Dim rowIndex As Integer = MdiChild.AbstractMfpView.GetFocusRowAbbr(view)

                ' The two empty-row counts and the selected row are all read from the view before
                ' the load changes m_DeviceInfo.
                result = dev.LoadAbbrFromOldDevice(MdiChild.AbstractMfpView.AllEmptyCountAbbr(view), MdiChild.AbstractMfpView.LaterEmptyCountAbbr(view), m_DeviceInfo, MdiChild.AbstractMfpView.GetSelectRowAbbr(view))
                If result = "" Then
                    MdiChild.AbstractMfpView.ListViewAbbr(GetTargetView(), True)

                    If rowIndex > -1 Then
                        MdiChild.AbstractMfpView.SetFocusRowAbbr(view, rowIndex)
                    End If
                End If

        End Select
        ' "" leads to a tree update, the cancel key leads to nothing, and any other string is
        ' shown as an error message key.
        If result = "" Then
            m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
        ElseIf result = "Message_CancelDataLoad" Then
        Else
            Dim msg As New CMessageBox(m_GsLpPh20Plugin.MessageBoxTitle)
            msg.ShowErrorMsg(result, "")
            msg = Nothing
        End If


    End Sub

    ''' <summary>
    ''' Forwards the import request unchanged to the plugin and returns its result.
    ''' </summary>
    Function FileImportExecute(ByVal objRequest As CRequest) As CResult
        Return m_GsLpPh20Plugin.FileImportExecute(objRequest)
    End Function

    ''' <summary>
    ''' Same flow as the old-device import, but reads from a file and also supports the user node.
    ''' Unsupported nodes end with result "" and a tree update.
    ''' </summary>
    Private Sub mnuFileImportFromFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileImportFromFile.Click
        Dim result As String = ""
        Dim dev As New CFileAccess(Me, m_ParameterInfo)
        Dim view As MdiChild.AbstractMfpView = GetTargetView()

        Select Case SelectedFunction()
            Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthAccountType
                result = dev.LoadTrackFromFile(m_DeviceInfo)
                If result = "" Then MdiChild.AbstractMfpView.ListViewTrack(GetTargetView())
            Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthUserType
                result = dev.LoadUserFromFile(m_DeviceInfo)
                If result = "" Then MdiChild.AbstractMfpView.ListViewUser(GetTargetView())
            Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressSpeedDialType
                ' Saves focus before the list is rebuilt, as in the old-device import.
                Dim rowIndex As Integer = MdiChild.AbstractMfpView.GetFocusRowAbbr(view)

                result = dev.LoadAbbrFromFile(MdiChild.AbstractMfpView.AllEmptyCountAbbr(view), MdiChild.AbstractMfpView.LaterEmptyCountAbbr(view), m_DeviceInfo, MdiChild.AbstractMfpView.GetSelectRowAbbr(view))
                If result = "" Then
                    MdiChild.AbstractMfpView.ListViewAbbr(GetTargetView(), True)

                    If rowIndex > -1 Then
                        MdiChild.AbstractMfpView.SetFocusRowAbbr(view, rowIndex)
                    End If
                End If

        End Select
        ' Same result-string rules as the other loaders.
        If result = "" Then
            m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
        ElseIf result = "Message_CancelDataLoad" Then
        Else
            Dim msg As New CMessageBox(m_GsLpPh20Plugin.MessageBoxTitle)
            msg.ShowErrorMsg(result, "")
            msg = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same three cases and result handling as the file import, with the data read through the LDAP
    ''' loaders.
    ''' </summary>
    Private Sub mnuFileImportFromLDAP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileImportFromLDAP.Click
        Dim result As String = ""
        Dim dev As New CFileAccess(Me, m_ParameterInfo)
        Dim view As MdiChild.AbstractMfpView = GetTargetView()

        Select Case SelectedFunction()
            Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthAccountType
                result = dev.LoadTrackFromLDAP(m_DeviceInfo)
                If result = "" Then MdiChild.AbstractMfpView.ListViewTrack(GetTargetView())
            Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthUserType
                result = dev.LoadUserFromLDAP(m_DeviceInfo)
                If result = "" Then MdiChild.AbstractMfpView.ListViewUser(GetTargetView())
            Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressSpeedDialType
                ' Saves focus before the list is rebuilt. It is restored only when a row had focus
                ' (index above -1).
                Dim rowIndex As Integer = MdiChild.AbstractMfpView.GetFocusRowAbbr(view)

                result = dev.LoadAbbrFromLDAP(MdiChild.AbstractMfpView.AllEmptyCountAbbr(view), MdiChild.AbstractMfpView.LaterEmptyCountAbbr(view), m_DeviceInfo, MdiChild.AbstractMfpView.GetSelectRowAbbr(view))
                If result = "" Then
                    MdiChild.AbstractMfpView.ListViewAbbr(GetTargetView(), True)

                    If rowIndex > -1 Then
                        MdiChild.AbstractMfpView.SetFocusRowAbbr(view, rowIndex)
                    End If
                End If

        End Select
        ' An empty result updates the tree, the cancel key shows nothing, and other keys are shown
        ' as errors.
        If result = "" Then
            m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)
        ElseIf result = "Message_CancelDataLoad" Then
        Else
            Dim msg As New CMessageBox(m_GsLpPh20Plugin.MessageBoxTitle)
            msg.ShowErrorMsg(result, "")
            msg = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Only the account and user nodes have column settings. Any other selection does nothing.
    ''' </summary>
    Private Sub mnuListColumnSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuListColumnSetting.Click

        Select Case SelectedFunction()
            Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthAccountType
                MdiChild.AbstractMfpView.TrackListColumnSetting(GetTargetView())
            Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthUserType
                MdiChild.AbstractMfpView.UserListColumnSetting(GetTargetView())
        End Select

    End Sub

    ''' <summary>
    ''' These counter menu items hand the current view to shared AbstractMfpView routines, which act
    ''' on that view's list.
    ''' </summary>
    Private Sub mnuSettingLimitTrack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSettingLimitTrack.Click

        MdiChild.AbstractMfpView.CounterLimitSettingTrack(GetTargetView())

    End Sub

    Private Sub mnuSettingLimitUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSettingLimitUser.Click

        MdiChild.AbstractMfpView.CounterLimitSettingUser(GetTargetView())

    End Sub

    Private Sub mnuClearCounterTrack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClearCounterTrack.Click

        MdiChild.AbstractMfpView.ClearCounterTrack(GetTargetView())

    End Sub

    Private Sub mnuClearCounterUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClearCounterUser.Click

        MdiChild.AbstractMfpView.ClearCounterUser(GetTargetView())

    End Sub

    Private Sub mnuFileExportAddress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileExportAddress.Click
        ' Exports read only the DeviceData block. The B01 and B02 copies are not used for export.
        CFileAccess.SaveTabTextAbbr(m_DeviceInfo.DeviceData.Address, m_ParameterInfo)
    End Sub

    Private Sub mnuFileExportTrack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileExportTrack.Click
        ' The track export also receives AuthSetting alongside the track list.
        CFileAccess.SaveTabTextTrack(m_DeviceInfo.DeviceData.Authentication.TrackCollection, m_ParameterInfo, m_DeviceInfo.DeviceData.Authentication.AuthSetting)
    End Sub

    Private Sub mnuFileExportUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileExportUser.Click
        CFileAccess.SaveTabTextUser(m_DeviceInfo.DeviceData.Authentication.UserCollection, m_ParameterInfo)
    End Sub

    Private Sub mnuEditAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditAdd.Click
        ' The edit commands pass the selected node type along, so AbstractMfpView chooses the
        ' behaviour for that node.
        MdiChild.AbstractMfpView.OpenAdd(GetTargetView(), SelectedFunction())
    End Sub

    Private Sub mnuEditModify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditModify.Click
        MdiChild.AbstractMfpView.OpenEdit(GetTargetView(), SelectedFunction())
    End Sub

    Private Sub mnuEditSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditSearch.Click
        MdiChild.AbstractMfpView.OpenFind(GetTargetView(), SelectedFunction())
    End Sub


    Private Sub mnuEditRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditRemove.Click
        MdiChild.AbstractMfpView.RemoveItem(GetTargetView(), SelectedFunction())
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditCopy.Click
        MdiChild.AbstractMfpView.CopyItem(GetTargetView(), SelectedFunction())
    End Sub

    Private Sub mnuEditPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditPaste.Click
        MdiChild.AbstractMfpView.PasteItem(GetTargetView(), SelectedFunction())
    End Sub

    Private Sub mnuEditSetDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditSetDefault.Click
        MdiChild.AbstractMfpView.SetDefaultItem(GetTargetView(), SelectedFunction())
    End Sub

    Private Sub mnuAddressSettingClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddressSettingClear.Click
        Dim Ret As DialogResult

        ' Nothing is cleared unless the user answers Yes.
        Ret = m_MessageBox.ShowYesNoMsg("Message_DeleteAllAddress")

        If Ret = Windows.Forms.DialogResult.Yes Then
            Me.Cursor = Cursors.WaitCursor

            ' Clears the address data of DeviceData and DeviceDataB02. These are the two blocks
            ' passed to AllClear.
            CAddressSetting.AllClear(m_DeviceInfo.DeviceData.Address, m_DeviceInfo.DeviceDataB02.Address)

            Dim obj As MdiChild.AbstractMfpView

            ' Each address view is redrawn only when GetTargetView returns one for its node type.
            ' Views it returns as Nothing are skipped.
            obj = GetTargetView(CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressSpeedDialType)
            If Not obj Is Nothing Then
                MdiChild.AbstractMfpView.ListViewAbbr(obj, False)
            End If

            obj = GetTargetView(CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressGroupType)
            If Not obj Is Nothing Then
                MdiChild.AbstractMfpView.ListViewGroupAbbr(obj)
            End If

            obj = GetTargetView(CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressProgramType)
            If Not obj Is Nothing Then
                MdiChild.AbstractMfpView.ListViewProgramKey(obj)
            End If

            obj = GetTargetView(CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressRootType)
            If Not obj Is Nothing Then
                MdiChild.AbstractMfpView.DataViewAddress(obj)
            End If

            ' The tree is updated after the visible lists, and then the wait cursor is cleared.
            m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)

            Me.Cursor = Cursors.Default

        End If

    End Sub

    Public Function GetTemplate() As bt.psa.v2.Plugin.InterfaceDefine.Template.CTemplate
        ' Returns the result of Copy, not the plugin's template reference itself.
        Return m_GsLpPh20Plugin.Template.Copy
    End Function

#End Region

#Region "Set_Menu_List_Button_Item_State"

    Public Sub SetMenuEnabled()

        ' Menu enabling depends on the selected node and on DeviceData only.
        CMenu.SetMenuEnabled(Me, SelectedFunction(), m_DeviceInfo.DeviceData)

    End Sub

    Public Sub SetButtonsEnabled()

        ' Button state is worked out by the current view for the selected node.
        MdiChild.AbstractMfpView.ButtonsEnabled(GetTargetView(), SelectedFunction())

    End Sub

    ''' <summary>
    ''' 認証系データの整合性を確認します
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AuthValidator()

    End Sub

#End Region

    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        ' Shows help through the form's HelpProvider1.
        CFormUtility.DoShowHelp(Me, HelpProvider1)
    End Sub

    Public Function IsTrackTypePassword() As Boolean
        ' The answer comes from m_ParameterInfo, evaluated against the current m_DeviceInfo.
        Return m_ParameterInfo.IsTrackTypePassword(m_DeviceInfo)
    End Function

    ''' <summary>
    ''' Linear scan of the plugin's target device keys. It returns True at the first key whose
    ''' SysObjectId equals the argument under VB string comparison, and returns False for an empty
    ''' collection or no match.
    ''' </summary>
    Public Function IsMyDeviceType(ByVal strSysobjectID As String) As Boolean

        Dim objKeys As InterfaceDefine.CDeviceKeyCollection
        objKeys = m_GsLpPh20Plugin.GetTargetDeviceCollection()

        For Each objKey As InterfaceDefine.CDeviceKey In objKeys
            If objKey.SysObjectId = strSysobjectID Then
                Return True
            End If
        Next
        Return False

    End Function

    Private Sub mnuFileClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileClose.Click
        ' Close raises the normal form closing events, so any closing handlers still run.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets IsPrint to True for both black-and-white and colour print, first for the public user
    ''' setting and then for every user. Callers run this before the counter wizard and before
    ''' export-all.
    ''' </summary>
    Private Sub Authuserrevise()
        m_DeviceInfo.DeviceData.Authentication.AuthSetting.PublicUserSetting.BwPrint.IsPrint = True
        m_DeviceInfo.DeviceData.Authentication.AuthSetting.PublicUserSetting.ColorPrint.IsPrint = True

        Dim userCollection As New DataObject.Device.UserAuth.CUserInfoCollection
        ' The loop changes each user in place and also collects the same objects into a new
        ' collection.
        For Each userInfo As DataObject.Device.UserAuth.CUserInfo In m_DeviceInfo.DeviceData.Authentication.UserCollection
            userInfo.AuthUserSetting.BwPrint.IsPrint = True
            userInfo.AuthUserSetting.ColorPrint.IsPrint = True
            userCollection.Add(userInfo)
        Next
        ' With no users the existing collection is left alone. Otherwise it is replaced by a Copy
        ' of the rebuilt collection, which holds the same users in the same order.
        If 1 > userCollection.Count Then
        Else
            m_DeviceInfo.DeviceData.Authentication.UserCollection = userCollection.Copy
        End If
    End Sub

    ''' <summary>
    ''' Replaces the device reference without refreshing anything. Callers must refresh the form
    ''' themselves.
    ''' </summary>
    Public WriteOnly Property DeviceData() As CDevice
        Set(ByVal value As CDevice)
            m_DeviceInfo = value
        End Set
    End Property


    ''' <summary>
    ''' Returns the stored m_ActionID for the plugin host.
    ''' </summary>
    Public ReadOnly Property ActionId() As String Implements pluginAction.ActionId
        Get
            Return m_ActionID
        End Get
    End Property

    <CLSCompliant(False)>
    Public Sub ChangeAppContext(ByVal AppContext As DRADEVIO.bt.psda.Core.DataContainer.BeanDefine.Bean) Implements pluginAction.ChangeAppContext

    End Sub

    ''' <summary>
    ''' 状態を変更します
    ''' </summary>
    ''' <param name="WindowState"></param>
    ''' <remarks></remarks>
    Public Sub ChangeWindowState(ByVal WindowState As String) Implements pluginAction.ChangeWindowState

    End Sub

    ''' <summary>終了します</summary>
    ''' <returns>終了可能かを返します。</returns>
    ''' <remarks></remarks>
    Public Function ConfirmQuit() As Boolean Implements pluginAction.ConfirmQuit
        ' Quitting is allowed only when CanClose is True and CloseCancel is False. And evaluates
        ' both operands, so CanClose is always read.
        If CanClose And CloseCancel = False Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Sub DoQuit() Implements pluginAction.DoQuit

    End Sub

End Class
End Namespace
