' Edits a single program key in a modal dialog. The caller supplies the key to edit and an
' original copy through the two properties; the form copies the key into its controls on Load and
' back into the key when a button is pressed. The Scan or Fax send group radio buttons decide
' which send modes the combo box lists, and the chosen send mode decides which docked address
' panel is visible. Changing the group or the mode after the current panel holds non-default data
' asks the user first, and on agreement both keys are reset to defaults. OK and the two detail
' setting buttons all write the GUI into the edit key and validate it before acting, and a
' validation failure focuses the control that matches the error.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Address.Parameter.Abbr
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant
Imports DRADEVIO.bt.psa.v2.Library.Combo
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter
Namespace GUI.Setting.Address.ProgramKey
''' <summary>
''' Callers must set EditProgramKey and OriginalProgramKey before the form loads, because Load reads
''' the edit key and the setting buttons call Copy on the original key; after DialogResult OK the
''' result is read back from EditProgramKey.
''' </summary>
Public Class FSingleEdit
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Designer controls are created first because myInit styles, initialises and docks them.
    ''' </summary>
    Sub New(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As CDevice)
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。
        myInit(_ParameterInfo, _DeviceInfo)

    End Sub

#Region " Member "
    Private myParameterInfo As CParameterInfo
    Private myDeviceInfo As CDevice
    ''' <summary>
    ''' Key being edited; it is replaced by a new instance when a detail dialog returns OK, so
    ''' callers should read it back through EditProgramKey rather than keep the reference they
    ''' assigned.
    ''' </summary>
    Private myEditProgramKey As CProgramKey
    ''' <summary>
    ''' Baseline key handed to the detail dialogs and compared against in DefaultSetting;
    ''' ChangeSendGroup keeps its send group in step with the edit key, and InitData resets it
    ''' together with the edit key.
    ''' </summary>
    Private myOriginalProgramKey As CProgramKey
    ''' <summary>
    ''' Send mode keys for this device, filled in myInit and filtered per send group by CreateCombo.
    ''' </summary>
    Private mySendModeList() As String
    Private myMessageBox As CMessageBox
    ''' <summary>
    ''' Label prefixes read once from resources; the scan and communication labels show a prefix
    ''' followed by myOnMessage or myOffMessage.
    ''' </summary>
    Private myScanSetting As String
    Private myCommunicationSetting As String
    Private myOnMessage As String
    Private myOffMessage As String
    ''' <summary>
    ''' Send mode whose panel is currently shown; ChangeSendMode compares each new combo value with
    ''' it and ChengePanelSetting updates it.
    ''' </summary>
    Private mySendMode As String

#End Region
#Region " Property "
    ''' <summary>
    ''' The instance returned may differ from the one assigned, because detail dialogs replace it
    ''' with their edited copy.
    ''' </summary>
    Public Property EditProgramKey() As CProgramKey
        Get
            Return myEditProgramKey
        End Get
        Set(ByVal Value As CProgramKey)
            myEditProgramKey = Value
        End Set
    End Property
    ''' <summary>
    ''' Write-only baseline that must be set before the setting buttons are used.
    ''' </summary>
    Public WriteOnly Property OriginalProgramKey() As CProgramKey
        Set(ByVal Value As CProgramKey)
            myOriginalProgramKey = Value
        End Set
    End Property
#End Region

    'Private Method
#Region "Init"
    ''' <summary>
    ''' Order matters here: the message box title needs the parameter info, and controls are
    ''' initialised before the send mode list is built. That list only becomes combo items later, in
    ''' CreateCombo, once ObjectToGUI has chosen a send group.
    ''' </summary>
    Private Sub myInit(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As CDevice)
        'Member
        myParameterInfo = _ParameterInfo
        myDeviceInfo = _DeviceInfo
        myMessageBox = New CMessageBox(myParameterInfo.MessageBoxTitle)
        myScanSetting = CResource.GetResource("ListColumn_ScanSetting", "", "") '読込設定
        myCommunicationSetting = CResource.GetResource("ListColumn_CommunicationSetting", "", "") '通信設定
        myOnMessage = CResource.GetResource("ListColumn_SettingOn", "", "") 'あり
        myOffMessage = CResource.GetResource("ListColumn_SettingOff", "", "") 'なし

        'Form Setting
        CFormUtility.SetFormStyle(Me, _
            CFormUtility.FormSizeType.Size_600_440, _
            btnOK, btnCancel, Nothing, _
            ToolTip1, HelpProvider1, _
            myParameterInfo.HelpFolderPath, True, False, True)


        'Control Init
        InitControl()

        'モードリストを作成
        Utility.CProgramKey.CreateSendModeList(mySendModeList, myParameterInfo, "", myDeviceInfo)

        InitPanel()

        '送信グループラベルに必須マークをつける。
        lblSendGroup.Text = lblSendGroup.Text & "*"
    End Sub
    ''' <summary>
    ''' Binds each input control and address panel to its definition from DefAddress_ProgramKey or
    ''' DefAddress_Abbr, together with the shared tooltip and required-field label. ctlFax also
    ''' receives the IsSupportFax2nd result, and ctlBox receives the device's security setting.
    ''' </summary>
    Private Sub InitControl()
        'Name
        txtName.InitControl(DefAddress_ProgramKey.Name, UserComponent.PsaInputText.ControlType.All, lblName_Acs, lblNecessary, ToolTip1)

        'SendMode
        CComboBox.InitControl(DefAddress_Abbr.SendConfiguration.AddressInfo.SendMode, _
            cmbSendMode, lblDestinationType_Acs, ToolTip1)

        '送信グループ 
        CRadioButton.InitControl(rdoSendGroupScan_Acs, ToolTip1)
        CRadioButton.InitControl(rdoSendGroupFax_Acs, ToolTip1)

        ctlFax.InitControl(DefAddress_Abbr.SendConfiguration.AddressInfo.FaxMode, lblNecessary, ToolTip1, myParameterInfo.IsSupportFax2nd(myDeviceInfo, ""))
        ctlSmb.InitControl(DefAddress_Abbr.SendConfiguration.AddressInfo.SmbMode, lblNecessary, ToolTip1)
        ctlFtp.InitControl(DefAddress_Abbr.SendConfiguration.AddressInfo.FtpServerMode, lblNecessary, ToolTip1)
        ctlBox.InitControl(DefAddress_Abbr.SendConfiguration.AddressInfo.BoxMode, ToolTip1, Setting.Address.UserControl.FSelectList.DataType.SelectBoxFromProgram, myDeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Security)
        ctlEmail.InitControl(DefAddress_Abbr.SendConfiguration.AddressInfo.EmailMode, lblNecessary, ToolTip1)
        ctlIfax.InitControl(DefAddress_Abbr.SendConfiguration.AddressInfo.IfaxMode, lblNecessary, ToolTip1)

        'Abbr,GroupAbbr
        ctlAbbr.InitControl()
        ctlGroup.InitControl()
    End Sub
    ''' <summary>
    ''' Every address panel, including the empty ctlNoSetting, fills its parent, so only the
    ''' visibility set by ChengePanelSetting decides which one is seen.
    ''' </summary>
    Private Sub InitPanel()
        SetPanelProperty(ctlNoSetting)
        SetPanelProperty(ctlFax)
        SetPanelProperty(ctlSmb)
        SetPanelProperty(ctlFtp)
        SetPanelProperty(ctlBox)
        SetPanelProperty(ctlEmail)
        SetPanelProperty(ctlIfax)
        SetPanelProperty(ctlAbbr)
        SetPanelProperty(ctlGroup)
    End Sub
    Private Sub SetPanelProperty(ByVal objControl As Control)
        With objControl
            .Dock = DockStyle.Fill
        End With
    End Sub
    Private Sub SetPanelVisible(ByVal objControl As Control, ByVal blnVisible As Boolean)
        With objControl
            .Visible = blnVisible
        End With
    End Sub
    ''' <summary>
    ''' The item value is the raw mode key, such as "Email", which is what SelectedValue returns and
    ''' what the key stores; the display text comes from GetSendModeNameProgramKey.
    ''' </summary>
    Private Function CreateComboItem(ByVal strMode As String) As CComboBoxListItem
        Return New CComboBoxListItem(strMode, myParameterInfo.GetSendModeNameProgramKey(strMode, True))
    End Function
    ''' <summary>
    ''' Filters mySendModeList by IsViewComMode for the group currently checked, so it must run
    ''' after the radio buttons are set; ObjectToGUI and ChangeSendGroup both call it after the
    ''' group is decided.
    ''' </summary>
    Private Sub CreateCombo()
        Dim i As Integer, items As New ArrayList
        With Me
            For i = 0 To UBound(mySendModeList) - 1
                If IsViewComMode(mySendModeList(i)) = True Then
                    items.Add(CreateComboItem(mySendModeList(i)))
                End If
            Next
        End With
        SetComboBoxItem(cmbSendMode, items)
    End Sub
    ''' <summary>
    ''' Example: with Scan checked, "Ftp" returns True and "Fax" False; with Fax checked it is the
    ''' reverse. "Ifax" is in neither list, and with no radio button checked every mode is rejected.
    ''' </summary>
    Private Function IsViewComMode(ByVal strSendMode As String) As Boolean
        With Me
            If .rdoSendGroupScan_Acs.Checked = True Then
                Select Case strSendMode
                    Case "Email", "Ftp", "Smb", "Box", "Abbr", "GroupAbbr", "None"
                        Return True
                    Case Else
                        Return False
                End Select
            ElseIf .rdoSendGroupFax_Acs.Checked = True Then
                Select Case strSendMode
                    Case "Email", "Box", "Fax", "Abbr", "GroupAbbr", "None"
                        Return True
                    Case Else
                        Return False
                End Select
            Else
                Return False
            End If
        End With
    End Function
    ''' <summary>
    ''' DataSource is assigned before the member names, and CComboBoxListItem must expose properties
    ''' named DisplayMember and ValueMember for this binding to work.
    ''' </summary>
    Private Sub SetComboBoxItem(ByVal target As ListControl, ByVal itemList As ArrayList)
        With target
            .DataSource = itemList
            .DisplayMember = "DisplayMember"
            .ValueMember = "ValueMember"
        End With
    End Sub
#End Region

#Region "ObjectToGUI"
    ''' <summary>
    ''' Called from Load. The handlers for the combo and the Scan radio button are attached only at
    ''' the end, so setting Checked and SelectedValue here does not trigger ChangeSendGroup or
    ''' ChangeSendMode.
    ''' </summary>
    Private Sub ObjectToGUI()
        With myEditProgramKey
            'Header
            txtKeyNo.Text = .DispKeyNo
            txtName.Text = .Name

            ' An empty send group is written back into the edit key as Scan, which matches the
            ' fallback in GetSendGroup.
            If .SendConfiguration.SendGroup = "" Then
                .SendConfiguration.SendGroup = "Scan"
            End If

            Select Case .WhatIsMySendGroup
                Case CEnumDefine.SendGroupType.Scan
                    rdoSendGroupScan_Acs.Checked = True
                Case CEnumDefine.SendGroupType.Fax
                    rdoSendGroupFax_Acs.Checked = True
            End Select
            ' Devices without fax support are forced to Scan and lose the Fax option, even if the
            ' key stored Fax, before the combo is built.
            If myParameterInfo.IsSupportFax(myDeviceInfo, "") = False Then
                rdoSendGroupScan_Acs.Checked = True
                rdoSendGroupFax_Acs.Enabled = False
            End If

            ' The combo must hold the items for the chosen group before SelectedValue can select
            ' the stored mode.
            CreateCombo()
            cmbSendMode.SelectedValue = .SendConfiguration.AddressInfo.SendMode
            ObjectToGUI_AddressInfo()
            ObjectToGUI_ScanSetting(.EnableScanSetting)
            ObjectToGUI_CommunicationSetting(.EnableCommunicationSetting)
            ' Seeding mySendMode with the stored mode makes the ChangeSendMode call at Load see no
            ' change, so it only shows the matching panel without asking the user.
            mySendMode = .SendConfiguration.AddressInfo.SendMode

        End With
        AddHandler cmbSendMode.SelectionChangeCommitted, AddressOf cmbSendMode_SelectionChangeCommitted
        AddHandler rdoSendGroupScan_Acs.CheckedChanged, AddressOf rdoSendGroupScan_Acs_CheckedChanged
    End Sub
    ''' <summary>
    ''' Loads every panel from the key, not only the visible one, so switching panels later shows
    ''' whatever the key held for that mode; the Abbr and GroupAbbr panels also receive the send
    ''' group.
    ''' </summary>
    Private Sub ObjectToGUI_AddressInfo()
        With myEditProgramKey
            ctlFax.ObjectToGUI(.SendConfiguration.AddressInfo.FaxMode, .FaxConfiguration.FaxCommonMode)
            ctlSmb.ObjectToGUI(.SendConfiguration.AddressInfo.SmbMode)
            ctlFtp.ObjectToGUI(.SendConfiguration.AddressInfo.FtpServerMode)
            ctlBox.ObjectToGUI(.SendConfiguration.AddressInfo.BoxMode, myParameterInfo, myDeviceInfo)
            ctlEmail.ObjectToGUI(.SendConfiguration.AddressInfo.EmailMode)
            ctlIfax.ObjectToGUI(.SendConfiguration.AddressInfo.IfaxMode)
            ctlAbbr.ObjectToGUI(.SendConfiguration.AddressInfo, myParameterInfo, myDeviceInfo, .WhatIsMySendGroup)
            ctlGroup.ObjectToGUI(.SendConfiguration.AddressInfo, myParameterInfo, myDeviceInfo, .WhatIsMySendGroup)
        End With
    End Sub
    ''' <summary>
    ''' The flag arrives as a string. Empty means off; otherwise it is converted with CType, so
    ''' "True" shows the on text and "False" the off text, and a string that is not a valid Boolean
    ''' raises InvalidCastException.
    ''' </summary>
    Private Sub ObjectToGUI_ScanSetting(ByVal strSettingMode As String)
        Const strON As Boolean = True

        Dim strMessage As String
        strMessage = myScanSetting
        If strSettingMode = "" Then
            strMessage &= myOffMessage
        Else
            Select Case CType(strSettingMode, Boolean)
                Case strON
                    strMessage &= myOnMessage
                Case Else
                    strMessage &= myOffMessage
            End Select
        End If
        lblScanSetting.Text = strMessage
    End Sub
    ''' <summary>
    ''' Follows the same rules as ObjectToGUI_ScanSetting but writes to the communication setting
    ''' label.
    ''' </summary>
    Private Sub ObjectToGUI_CommunicationSetting(ByVal strSettingMode As String)
        Const strON As Boolean = True

        Dim strMessage As String
        strMessage = myCommunicationSetting
        If strSettingMode = "" Then
            strMessage &= myOffMessage
        Else
            Select Case CType(strSettingMode, Boolean)
                Case strON
                    strMessage &= myOnMessage
                Case Else
                    strMessage &= myOffMessage
            End Select
        End If
        lblCommunicationSetting.Text = strMessage
    End Sub
#End Region

#Region "GUIToObject"
    ''' <summary>
    ''' Writes the header first, then only the address panel matching the key's send mode, leaving
    ''' other modes' data in the key untouched. The key is changed in place, so myEditProgramKey is
    ''' updated even when the validation that follows fails.
    ''' </summary>
    Private Sub GUIToObject(ByRef objProgramKey As CProgramKey)
        GUIToObject_Header(objProgramKey, txtName.Text, GetSendGroup, CType(cmbSendMode.SelectedValue, String))
        GUIToObject_AddressInfo(objProgramKey)
    End Sub
    ''' <summary>
    ''' Falls back to Scan when neither button is checked, the same default ObjectToGUI applies to
    ''' an empty group.
    ''' </summary>
    Private Function GetSendGroup() As String
        If rdoSendGroupScan_Acs.Checked = True Then
            Return "Scan"
        ElseIf rdoSendGroupFax_Acs.Checked = True Then
            Return "Fax"
        Else
            Return "Scan"
        End If
    End Function
    Private Sub GUIToObject_Header(ByRef objProgramKey As CProgramKey, ByVal strName As String, ByVal strSendGroup As String, ByVal strSendMode As String)
        With objProgramKey
            .Name = strName
            .SendConfiguration.SendGroup = strSendGroup
            .SendConfiguration.AddressInfo.SendMode = strSendMode
        End With
    End Sub
    ''' <summary>
    ''' The branch is picked from the key's WhatIsMySendMode, so callers run GUIToObject_Header
    ''' first to store the combo's mode; a mode with no case here, such as None, copies nothing.
    ''' </summary>
    Private Sub GUIToObject_AddressInfo(ByRef objProgramKey As CProgramKey)
        With objProgramKey
            Select Case .WhatIsMySendMode
                Case CEnumDefine.SendModeType.Fax
                    ctlFax.GUIToObject(.SendConfiguration.AddressInfo.FaxMode, .FaxConfiguration.FaxCommonMode)
                Case CEnumDefine.SendModeType.Smb
                    ctlSmb.GUIToObject(.SendConfiguration.AddressInfo.SmbMode)
                Case CEnumDefine.SendModeType.Ftp
                    ctlFtp.GUIToObject(.SendConfiguration.AddressInfo.FtpServerMode)
                Case CEnumDefine.SendModeType.Box
                    ctlBox.GUIToObject(.SendConfiguration.AddressInfo.BoxMode)
                Case CEnumDefine.SendModeType.Email
                    ctlEmail.GUIToObject(.SendConfiguration.AddressInfo.EmailMode)
                Case CEnumDefine.SendModeType.Ifax
                    ctlIfax.GUIToObject(.SendConfiguration.AddressInfo.IfaxMode)
                Case CEnumDefine.SendModeType.GroupAbbr
                    ctlGroup.GUIToObject(.SendConfiguration.AddressInfo.GroupAbbrNo)
                Case CEnumDefine.SendModeType.Abbr
                    ctlAbbr.GUIToObject(.SendConfiguration.AddressInfo)
            End Select
        End With
    End Sub
#End Region

#Region "Form Button Event"
    ''' <summary>
    ''' On a validation failure the form stays open with focus on the offending control; only a
    ''' valid key sets DialogResult, which closes the modal form.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim strErrorResource As String = ""

        GUIToObject(myEditProgramKey)

        ' The box panel's select-list choice is passed as the string "True" or "False". The final
        ' True here differs from the False used by the two setting buttons.
        If Utility.CProgramKey.Validator(myEditProgramKey, strErrorResource, ctlBox.rdoSelectList_Acs.Checked.ToString, True) = False Then
            SetFocusErrorControl(strErrorResource)
            Exit Sub
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' The key must validate before the scan detail dialog opens. The dialog works on copies of
    ''' both keys, and DefaultSetting may seed scan defaults into its edit copy. Only on OK does the
    ''' returned copy replace myEditProgramKey and refresh the scan label, so Cancel discards every
    ''' change made in the dialog.
    ''' </summary>
    Private Sub btnScanSetting_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScanSetting_AcsD.Click
        Dim strErrorResource As String = ""

        GUIToObject(myEditProgramKey)

        If Utility.CProgramKey.Validator(myEditProgramKey, strErrorResource, ctlBox.rdoSelectList_Acs.Checked.ToString, False) = False Then
            SetFocusErrorControl(strErrorResource)
            Exit Sub
        End If

        ' The wait cursor covers construction of the detail dialog and is reset before the dialog
        ' is shown.
        Me.Cursor = Cursors.WaitCursor
        Using dlg As New Setting.Address.ProgramKey.Detail.FScanSetting(Me, myParameterInfo, myDeviceInfo)
            Me.Cursor = Cursors.Default
            With dlg
                .OriginalProgramKey = myOriginalProgramKey.Copy
                .EditProgramKey = myEditProgramKey.Copy
                Call DefaultSetting(.EditProgramKey, .OriginalProgramKey)
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    myEditProgramKey = .EditProgramKey.Copy
                    ObjectToGUI_ScanSetting(myEditProgramKey.EnableScanSetting)
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Applies send-group scan defaults only when IsEntry is False and the send group differs from
    ''' the original key's. Example: going from original Scan to edited Fax sets Resolution to
    ''' "Fine" and FileFormat to "Tiff" and leaves OriginalImage as it was; going from Fax to Scan
    ''' sets "Dpi200x200", "Jpeg" and "TextPrintedPhoto".
    ''' </summary>
    Private Sub DefaultSetting(ByVal objEditProgramKey As CProgramKey, ByVal objOriginalProgramKey As CProgramKey)
        With objEditProgramKey
            If .IsEntry = True Then GoTo end_Call

            '読込設定デフォルト
            If .WhatIsMySendGroup = objOriginalProgramKey.WhatIsMySendGroup Then GoTo end_Call
            Select Case .WhatIsMySendGroup
                Case CEnumDefine.SendGroupType.Scan
                    .ScanConfiguration.Resolution.Type = "Dpi200x200"
                    .ScanConfiguration.FileFormat = "Jpeg"
                    .ScanConfiguration.OriginalImage.Type = "TextPrintedPhoto"
                Case CEnumDefine.SendGroupType.Fax
                    .ScanConfiguration.Resolution.Type = "Fine"
                    .ScanConfiguration.FileFormat = "Tiff"
            End Select
end_Call:
        End With
    End Sub
    ''' <summary>
    ''' Same flow as the scan setting button, but without DefaultSetting, and it refreshes the
    ''' communication label when the dialog returns OK.
    ''' </summary>
    Private Sub btnCommunicationSetting_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCommunicationSetting_AcsD.Click
        Dim strErrorResource As String = ""

        GUIToObject(myEditProgramKey)

        If Utility.CProgramKey.Validator(myEditProgramKey, strErrorResource, ctlBox.rdoSelectList_Acs.Checked.ToString, False) = False Then
            SetFocusErrorControl(strErrorResource)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Using dlg As New Setting.Address.ProgramKey.Detail.FCommunicationSetting(Me, myParameterInfo, myDeviceInfo)
            Me.Cursor = Cursors.Default
            With dlg
                .OriginalProgramKey = myOriginalProgramKey.Copy
                .EditProgramKey = myEditProgramKey.Copy
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    myEditProgramKey = .EditProgramKey.Copy
                    ObjectToGUI_CommunicationSetting(myEditProgramKey.EnableCommunicationSetting)
                End If
            End With
        End Using
    End Sub
#End Region

    ''' <summary>
    ''' Focus is chosen in two stages. ErrorItem_ABBR is checked first for the FTP port, the box
    ''' name or ID, and the send mode; if none of these matches, the ErrorItem_PROGRAM_KEY of the
    ''' first entry in ErrorLists is used. Either way the message for strErrorResource is shown
    ''' once, after focus is set.
    ''' </summary>
    Private Sub SetFocusErrorControl(ByVal strErrorResource As String)
        Dim isSetFocus As Boolean = False
        Select Case ErrorItem_ABBR
            Case Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_PortNo
                ctlFtp.txtPortNo.Focus()
                isSetFocus = True
            Case Fixed.ABBR.SendConfiguration_AddressInfo_BoxMode_Name, Fixed.ABBR.SendConfiguration_AddressInfo_BoxMode_BoxID
                ' For box errors the focus target follows the box panel's mode: the browse button
                ' when selecting from the list, otherwise the box text field.
                If ctlBox.rdoSelectList_Acs.Checked = True Then
                    ctlBox.btnBrowse_AcsD.Focus()
                Else
                    ctlBox.txtBox.Focus()
                End If
                isSetFocus = True
            Case Fixed.ABBR.SendConfiguration_AddressInfo_SendMode
                cmbSendMode.Focus()
                isSetFocus = True
        End Select

        If isSetFocus = True Then
            myMessageBox.ShowErrorMsgBackDetail(strErrorResource, ErrorFormatPatternValue)
            Exit Sub
        End If

        ' An item not listed below leaves focus where it was and still shows the message.
        Select Case CType(ErrorLists(0), Define.ErrorListItem).ErrorItem_PROGRAM_KEY
            Case Fixed.PROGRAM_KEY.Name
                txtName.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.SendConfiguration_SendGroup
                lblSendGroup.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_SendMode
                cmbSendMode.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_EmailMode_ToInfo
                ctlEmail.txtAddress.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_FtpServerMode_User
                ctlFtp.txtUserID.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_FtpServerMode_Password
                ctlFtp.txtPassword.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_FtpServerMode_Folder
                ctlFtp.txtFilePath.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_FtpServerMode_Address
                ctlFtp.txtHost.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_FtpServerMode_PortNo
                ctlFtp.txtPortNo.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_FtpServerMode_Proxy
                ctlFtp.chkProxy_Acs.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_FtpServerMode_Anonymous
                ctlFtp.chkAnonymous_Acs.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_FtpServerMode_Passive
                ctlFtp.chkPassive_Acs.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_SmbMode_Host
                ctlSmb.txtHost.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_SmbMode_User
                ctlSmb.txtUserID.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_SmbMode_Password
                ctlSmb.txtPassword.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_SmbMode_Folder
                ctlSmb.txtFilePath.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_BoxMode_Name, Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_BoxMode_BoxID
                If ctlBox.rdoSelectList_Acs.Checked = True Then
                    ctlBox.btnBrowse_AcsD.Focus()
                Else
                    ctlBox.txtBox.Focus()
                End If
                Exit Select

            Case Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_FaxMode_PhoneNumber
                ctlFax.txtNumber.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxCommonMode_FaxCapability
                ctlFax.chkG3_Acs.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxCommonMode_V34Modem
                ctlFax.rdoV34_Acs.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxCommonMode_Ecm
                ctlFax.rdoECM_Acs.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxCommonMode_Overseas
                ctlFax.chkComm_Acs.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.FaxConfiguration_FaxCommonMode_Check
                ctlFax.chkCheck_Acs.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_IfaxMode_ToInfo
                ctlIfax.txtAddress.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_AbbrNo
                ctlAbbr.btnBrowse_AcsD.Focus()
                Exit Select

            Case Fixed.PROGRAM_KEY.SendConfiguration_AddressInfo_GroupAbbrNo
                ctlGroup.btnBrowse_AcsD.Focus()
                Exit Select
        End Select
        myMessageBox.ShowErrorMsgBackDetail(strErrorResource, ErrorFormatPatternValue)
    End Sub

#Region "Change"
    ''' <summary>
    ''' The handler detaches itself while ChangeSendMode runs, so a selection change made inside
    ''' that method cannot re-enter it.
    ''' </summary>
    Private Sub cmbSendMode_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs)
        RemoveHandler cmbSendMode.SelectionChangeCommitted, AddressOf cmbSendMode_SelectionChangeCommitted
        ChangeSendMode(CType(cmbSendMode.SelectedValue, String))
        AddHandler cmbSendMode.SelectionChangeCommitted, AddressOf cmbSendMode_SelectionChangeCommitted
    End Sub
    ''' <summary>
    ''' Leaving the combo reapplies its current value; when that value equals mySendMode, only the
    ''' visible panel is refreshed.
    ''' </summary>
    Private Sub cmbSendMode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSendMode.Leave
        Call cmbSendMode_SelectionChangeCommitted(sender, e)
    End Sub
    ''' <summary>
    ''' ObjectToGUI must run first so the combo holds the stored mode; the handler call that follows
    ''' then shows that mode's panel.
    ''' </summary>
    Private Sub FSingleEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ObjectToGUI()
        Call cmbSendMode_SelectionChangeCommitted(sender, e)
    End Sub
    ''' <summary>
    ''' Reads the GUI into a copy of the edit key under the given group and mode, and builds a
    ''' second copy reset by SettingDefault with the same group and mode. It returns True when any
    ''' compared section differs by Equals. For example, an address typed into the Email panel lands
    ''' only in the first copy's SendConfiguration.
    ''' </summary>
    Private Function IsDataEdited(ByVal strSendGroup As String, ByVal strSendMode As String) As Boolean
        Dim objProgramKey1 As CProgramKey = myEditProgramKey.Copy
        Dim objProgramKey2 As CProgramKey = myEditProgramKey.Copy
        Dim blnIsDataEdited As Boolean
        Call GUIToObject_Header(objProgramKey1, txtName.Text, strSendGroup, strSendMode)
        Call GUIToObject_AddressInfo(objProgramKey1)

        ' Only the group and mode are carried over to the default copy, so the comparison isolates
        ' what the panels hold for that mode.
        Utility.CProgramKey.SettingDefault(objProgramKey2)
        With objProgramKey2
            .SendConfiguration.SendGroup = objProgramKey1.SendConfiguration.SendGroup
            .SendConfiguration.AddressInfo.SendMode = objProgramKey1.SendConfiguration.AddressInfo.SendMode
        End With

        blnIsDataEdited = False

        ' Sections are checked in order, and the first difference found decides the result.
        If objProgramKey1.IsEnableScanSetting.Equals(objProgramKey2.IsEnableScanSetting) = False Then
            blnIsDataEdited = True
        ElseIf objProgramKey1.IsEnableCommunicationSetting.Equals(objProgramKey2.IsEnableCommunicationSetting) = False Then
            blnIsDataEdited = True
        ElseIf objProgramKey1.JobCommonConfiguration.Equals(objProgramKey2.JobCommonConfiguration) = False Then
            blnIsDataEdited = True
        ElseIf objProgramKey1.ScanConfiguration.Equals(objProgramKey2.ScanConfiguration) = False Then
            blnIsDataEdited = True
        ElseIf objProgramKey1.SendConfiguration.Equals(objProgramKey2.SendConfiguration) = False Then
            blnIsDataEdited = True
        ElseIf objProgramKey1.FaxConfiguration.Equals(objProgramKey2.FaxConfiguration) = False Then
            blnIsDataEdited = True
        End If
        Return blnIsDataEdited
    End Function
    ''' <summary>
    ''' The edit check uses mySendMode, the mode being left, so it asks whether the old panel holds
    ''' non-default data. Answering No restores the combo and keeps the old panel. Answering Yes
    ''' resets both keys, stores the new mode and redraws panels and labels. With no edits, only the
    ''' visible panel changes and the key data is kept.
    ''' </summary>
    Private Sub ChangeSendMode(ByVal strSendMode As String)
        If mySendMode <> strSendMode Then
            If IsDataEdited(GetSendGroup, mySendMode) = True Then
                If myMessageBox.ShowYesNoMsg("Message_ChangeComMode") = Windows.Forms.DialogResult.No Then
                    cmbSendMode.SelectedValue = mySendMode
                    Exit Sub
                End If
                Call InitData()
                myEditProgramKey.SendConfiguration.AddressInfo.SendMode = strSendMode
                DispInitData()
            End If
        End If
        ChengePanelSetting(strSendMode)
    End Sub
    ''' <summary>
    ''' Hides every panel, then shows the one for the mode. An empty mode shows ctlNoSetting like
    ''' None, and any other unknown value leaves all panels hidden; mySendMode is updated in every
    ''' case.
    ''' </summary>
    Private Sub ChengePanelSetting(ByVal strSendMode As String)
        SetPanelVisible(ctlNoSetting, False)
        SetPanelVisible(ctlFax, False)
        SetPanelVisible(ctlSmb, False)
        SetPanelVisible(ctlFtp, False)
        SetPanelVisible(ctlBox, False)
        SetPanelVisible(ctlEmail, False)
        SetPanelVisible(ctlIfax, False)
        SetPanelVisible(ctlGroup, False)
        SetPanelVisible(ctlAbbr, False)

        Select Case strSendMode
            Case "None"
                SetPanelVisible(ctlNoSetting, True)
            Case "Email"
                SetPanelVisible(ctlEmail, True)
            Case "Ifax"
                SetPanelVisible(ctlIfax, True)
            Case "Ftp"
                SetPanelVisible(ctlFtp, True)
            Case "Smb"
                SetPanelVisible(ctlSmb, True)
            Case "Box"
                SetPanelVisible(ctlBox, True)
            Case "Fax"
                SetPanelVisible(ctlFax, True)
            Case "Abbr"
                SetPanelVisible(ctlAbbr, True)
            Case "GroupAbbr"
                SetPanelVisible(ctlGroup, True)
            Case "" 'No Data
                SetPanelVisible(ctlNoSetting, True)
        End Select
        mySendMode = strSendMode
    End Sub
    ''' <summary>
    ''' Only the Scan button's CheckedChanged is wired to this method, and the edit check uses the
    ''' newly checked group with the current mode.
    ''' </summary>
    Private Sub ChangeSendGroup()
        If IsDataEdited(GetSendGroup, mySendMode) = True Then
            If myMessageBox.ShowYesNoMsg("Message_ChangeSendGroup") = Windows.Forms.DialogResult.No Then
                ' On No the Scan button is flipped back; the caller has detached its handler, so
                ' this does not re-enter, and Fax is checked explicitly when Scan ends up
                ' unchecked.
                rdoSendGroupScan_Acs.Checked = Not rdoSendGroupScan_Acs.Checked
                If rdoSendGroupScan_Acs.Checked = False Then
                    rdoSendGroupFax_Acs.Checked = True
                    rdoSendGroupFax_Acs.Focus()
                Else
                    rdoSendGroupScan_Acs.Focus()
                End If
                Exit Sub
            End If
        End If
        Dim strTemp As String = ""
        Dim strSendGroup As String = ""
        strTemp = myEditProgramKey.Name
        If rdoSendGroupScan_Acs.Checked = True Then
            strSendGroup = "Scan"
        Else
            strSendGroup = "Fax"
        End If
        ' Accepting the change rebuilds the combo for the new group, writes the group into both
        ' keys before InitData resets them, and shows the None panel.
        CreateCombo()
        myEditProgramKey.SendConfiguration.SendGroup = strSendGroup
        myOriginalProgramKey.SendConfiguration.SendGroup = strSendGroup
        InitData()
        DispInitData()
        ChengePanelSetting("None")
    End Sub
    ''' <summary>
    ''' Resets both keys with SettingDefault together, so after a group or mode change neither keeps
    ''' the data the form was opened with.
    ''' </summary>
    Private Sub InitData()
        Utility.CProgramKey.SettingDefault(myEditProgramKey)
        Utility.CProgramKey.SettingDefault(myOriginalProgramKey)
    End Sub
    ''' <summary>
    ''' Refreshes every address panel and both setting labels from myEditProgramKey after InitData;
    ''' the combo and radio buttons are not touched.
    ''' </summary>
    Private Sub DispInitData()
        Call ObjectToGUI_AddressInfo()
        Call ObjectToGUI_ScanSetting(myEditProgramKey.EnableScanSetting)
        Call ObjectToGUI_CommunicationSetting(myEditProgramKey.EnableCommunicationSetting)
    End Sub
#End Region
    ''' <summary>
    ''' Alt+F4 is routed through btnCancel, so closing this way sets DialogResult to Cancel just
    ''' like the Cancel button.
    ''' </summary>
    Private Sub FSingleEdit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'Alt+[F4] (×ボタン)を無効にする。
        If e.Alt = True AndAlso e.KeyCode = Keys.F4 Then
            btnCancel.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' The handler detaches itself while ChangeSendGroup runs, because that method may set Checked
    ''' back, which would otherwise raise this event again.
    ''' </summary>
    Private Sub rdoSendGroupScan_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RemoveHandler rdoSendGroupScan_Acs.CheckedChanged, AddressOf rdoSendGroupScan_Acs_CheckedChanged
        Call ChangeSendGroup()
        AddHandler rdoSendGroupScan_Acs.CheckedChanged, AddressOf rdoSendGroupScan_Acs_CheckedChanged
    End Sub
    ''' <summary>
    ''' Help is shown through HelpProvider1, which myInit passed to SetFormStyle together with the
    ''' help folder path.
    ''' </summary>
    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Call CFormUtility.DoShowHelp(Me, HelpProvider1)
    End Sub

End Class
End Namespace
