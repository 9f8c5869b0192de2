' Edits one speed-dial address entry in a dialog; the caller passes parameter and device info to
' the constructor and must set EditAbbr before the form loads. On load, ObjectToGUI copies the
' entry's name, search key, in-use flag, send mode and per-mode address settings into the
' controls, and ChangePanel then shows only the panel for the selected send mode. Switching mode
' after the address fields were edited asks for confirmation and resets those fields to defaults.
' OK writes the controls back into the same object, validates it and checks linked groups and
' program keys, and only then closes with DialogResult.OK.
#Region "Imports"

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant.Fixed
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Address.Parameter
#End Region

Namespace GUI.Setting.Address.SpeedDial
Public Class FSingleEdit

    ''' <summary>
    ''' Send mode the entry had when EditAbbr was assigned. It is captured once in the setter and
    ''' never updated by panel switches, so btnOK_Click can compare group links against the mode the
    ''' entry started with.
    ''' </summary>
    Private myFirstSendMode As String

#Region "FSingleAddress"

    ''' <summary>
    ''' Designer controls must exist before myInit, because myInit styles and fills them.
    ''' </summary>
    Public Sub New(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As DataObject.CDevice)
        InitializeComponent()
        myInit(_ParameterInfo, _DeviceInfo)
    End Sub

#Region "Properties"

    Private myParameterInfo As CParameterInfo
    Private myDeviceInfo As DataObject.CDevice
    Private myEditAbbr As DataObject.Device.Address.CAbbr
    ''' <summary>
    ''' Assigned through OriginalAbbr; none of the shown methods read it.
    ''' </summary>
    Private myOriginalAbbr As DataObject.Device.Address.CAbbr

    Private mySendModeList() As String
    Private myMessageBox As CMessageBox
    ''' <summary>
    ''' Send mode whose panel is currently shown. ChangePanel compares the combo's new value against
    ''' it to tell a real switch from a repeated commit.
    ''' </summary>
    Private mySendMode As String

    ''' <summary>
    ''' Setting this also records myFirstSendMode, so the entry must be assigned before Load runs
    ''' ObjectToGUI. The form edits this object in place; it is not a copy.
    ''' </summary>
    Public Property EditAbbr() As DataObject.Device.Address.CAbbr
        Set(ByVal value As DataObject.Device.Address.CAbbr)
            myEditAbbr = value
            myFirstSendMode = myEditAbbr.SendConfiguration.AddressInfo.SendMode
        End Set
        Get
            Return myEditAbbr
        End Get
    End Property

    Public WriteOnly Property OriginalAbbr() As DataObject.Device.Address.CAbbr
        Set(ByVal value As DataObject.Device.Address.CAbbr)
            myOriginalAbbr = value
        End Set
    End Property

#End Region

#Region "Function"

    ''' <summary>
    ''' Order matters here: controls are set up first, then the send-mode list is built, and
    ''' CreateCombo reads that list to fill the combo. The commit handler is attached last, once the
    ''' combo has its items.
    ''' </summary>
    Private Sub myInit(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As DataObject.CDevice)
        myParameterInfo = _ParameterInfo
        myDeviceInfo = _DeviceInfo
        myMessageBox = New CMessageBox(myParameterInfo.MessageBoxTitle)

        CFormUtility.SetFormStyle(Me, CFormUtility.FormSizeType.Size_600_440, btnOK, btnCancel, Nothing, ToolTip1, HelpProvider1, myParameterInfo.HelpFolderPath, True, False, True)

        Call InitControl()

        CAbbr.CreateSendModeList(mySendModeList, myParameterInfo, myDeviceInfo)

        Call InitPanel()

        Call CreateCombo()

        AddHandler Me.cmbSendMode.SelectionChangeCommitted, AddressOf cmbSendMode_SelectionChangeCommitted
    End Sub

    ''' <summary>
    ''' Each control gets its field definition, an accessibility label and the shared tooltip. The
    ''' FAX panel also receives whether a second FAX line is supported for this device, and the BOX
    ''' panel receives the device's security setting.
    ''' </summary>
    Private Sub InitControl()

        txtName.InitControl(DefAddress_Abbr.Name, 0, lblName_Acs, lblNecessary, Me.ToolTip1)

        ' 検索キー セット
        UserComponent.CComboBox.InitControl(DefAddress_Abbr.SearchKey, cmbSearchKey, lblSearchKey_Acs, Me.ToolTip1)

        '送信モード
        UserComponent.CComboBox.InitControl(DefAddress_Abbr.SendConfiguration.AddressInfo.SendMode, cmbSendMode, lblSendMode_Acs, Me.ToolTip1)

        '使用可(Yes/No)
        UserComponent.CCheckBox.InitControl(chkWellUse_Acs, Me.ToolTip1)

        'FAX
        ctlFax.InitControl(DefAddress_Abbr.SendConfiguration.AddressInfo.FaxMode, lblNecessary, Me.ToolTip1, myParameterInfo.IsSupportFax2nd(myDeviceInfo, ""))

        'SMB
        ctlSmb.InitControl(DefAddress_Abbr.SendConfiguration.AddressInfo.SmbMode, lblNecessary, Me.ToolTip1)

        'FTP
        ctlFtp.InitControl(DefAddress_Abbr.SendConfiguration.AddressInfo.FtpServerMode, lblNecessary, Me.ToolTip1)

        'BOX
        ctlBox.InitControl(DefAddress_Abbr.SendConfiguration.AddressInfo.BoxMode, Me.ToolTip1, UserControl.FSelectList.DataType.SelectBoxFromDial, myDeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Security)

        'Email
        ctlEmail.InitControl(DefAddress_Abbr.SendConfiguration.AddressInfo.EmailMode, lblNecessary, Me.ToolTip1)

        ' iFax セット
        ctlIfax.InitControl(DefAddress_Abbr.SendConfiguration.AddressInfo.IfaxMode, lblNecessary, Me.ToolTip1)

    End Sub

    ''' <summary>
    ''' All seven panels fill the same area; ChangePanel keeps only one of them visible at a time.
    ''' </summary>
    Private Sub InitPanel()
        Call SetPanelProperty(Me.ctlNoSetting)
        Call SetPanelProperty(Me.ctlFax)
        Call SetPanelProperty(Me.ctlSmb)
        Call SetPanelProperty(Me.ctlFtp)
        Call SetPanelProperty(Me.ctlBox)
        Call SetPanelProperty(Me.ctlEmail)
        Call SetPanelProperty(Me.ctlIfax)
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
    ''' Loads the entry into the controls. WellUse is stored as a string and read with CBool,
    ''' matching the CStr written back in GUIToObject.
    ''' </summary>
    Private Sub ObjectToGUI()
        With myEditAbbr
            ' *No
            txtAbbrNo.Text = .DispAbbrNo
            ' Name
            txtName.Text = .Name
            '　WellUse
            chkWellUse_Acs.Checked = CBool(.WellUse)
            ' SearchKey
            If .SearchKey = "" Then
                ' An empty stored search key is shown as the "Other" item.
                cmbSearchKey.SelectedValue = "Other"
            Else
                cmbSearchKey.SelectedValue = .SearchKey
            End If
            ' SendMode
            mySendMode = .SendConfiguration.AddressInfo.SendMode
            ' mySendMode is set to the same value first, so the ChangePanel call made during Load
            ' sees no change and only shows the matching panel, without asking.
            cmbSendMode.SelectedValue = .SendConfiguration.AddressInfo.SendMode
        End With

        Call ObjectToGUI_AddressInfo()

    End Sub

    ''' <summary>
    ''' Refreshes only the per-mode panels. ChangePanel reuses this after resetting the address
    ''' settings to defaults.
    ''' </summary>
    Private Sub ObjectToGUI_AddressInfo()

        With myEditAbbr
            ' Fax
            ctlFax.ObjectToGUI(.SendConfiguration.AddressInfo.FaxMode, .FaxConfiguration.FaxCommonMode)

            'SMB
            ctlSmb.ObjectToGUI(.SendConfiguration.AddressInfo.SmbMode)

            'FTP
            ctlFtp.ObjectToGUI(.SendConfiguration.AddressInfo.FtpServerMode)

            'BOX
            ctlBox.ObjectToGUI(.SendConfiguration.AddressInfo.BoxMode, myParameterInfo, myDeviceInfo)

            'Email
            ctlEmail.ObjectToGUI(.SendConfiguration.AddressInfo.EmailMode)

            'iFax
            ctlIfax.ObjectToGUI(.SendConfiguration.AddressInfo.IfaxMode)

        End With

    End Sub

    ''' <summary>
    ''' Writes the controls into the given object. Both btnOK_Click, with the live entry, and
    ''' IsDataEdited, with a scratch copy, call this.
    ''' </summary>
    Private Sub GUIToObject(ByVal objEditAbbr As DataObject.Device.Address.CAbbr)

        With objEditAbbr

            ' Name
            .Name = txtName.Text

            ' 使用可(Yes/No)
            .WellUse = CStr(chkWellUse_Acs.Checked)

            ' SearchKey
            .SearchKey = CType(cmbSearchKey.SelectedValue, String)

            ' SendMode
            .SendConfiguration.AddressInfo.SendMode = CType(cmbSendMode.SelectedValue, String)


        End With


        ' The per-mode panels write into both SendConfiguration.AddressInfo and
        ' FaxConfiguration.FaxCommonMode.
        Call GUIToObject_AddressInfo(objEditAbbr)

    End Sub

    Private Sub GUIToObject_AddressInfo(ByVal objEditAbbr As DataObject.Device.Address.CAbbr)

        With objEditAbbr

            ' Fax
            ctlFax.GUIToObject(.SendConfiguration.AddressInfo.FaxMode, .FaxConfiguration.FaxCommonMode)

            ' SMB
            ctlSmb.GUIToObject(.SendConfiguration.AddressInfo.SmbMode)

            ' FTP
            ctlFtp.GUIToObject(.SendConfiguration.AddressInfo.FtpServerMode)

            ' BOX
            ctlBox.GUIToObject(.SendConfiguration.AddressInfo.BoxMode)

            ' Email
            ctlEmail.GUIToObject(.SendConfiguration.AddressInfo.EmailMode)

            ' iFax
            ctlIfax.GUIToObject(.SendConfiguration.AddressInfo.IfaxMode)

        End With

    End Sub

    ''' <summary>
    ''' Runs on each commit and Leave of the send-mode combo, and once on Load. The confirmation and
    ''' reset happen only when the mode really changed and the address fields differ from defaults.
    ''' </summary>
    Private Sub ChangePanel(ByVal strSendMode As String)

        If mySendMode <> strSendMode Then
            If IsDataEdited() Then
                Dim dlgRet As DialogResult = myMessageBox.ShowYesNoMsg("Message_ChangeComMode")
                ' Declining restores the previous combo value and leaves the current panel and
                ' data untouched, so mySendMode is not updated.
                If dlgRet = DialogResult.No Then
                    ' 「いいえ」の場合、送信モードを元に戻し、抜ける
                    cmbSendMode.SelectedValue = mySendMode
                    Return
                End If
                ' パネルを初期化してから、切り替える
                With myEditAbbr
                    ' Accepting resets both the address info and the fax common settings, then
                    ' writes the new mode back, because SetDefault would otherwise overwrite it.
                    .SendConfiguration.AddressInfo.SetDefault()
                    .FaxConfiguration.FaxCommonMode.SetDefault()
                    ' 送信モードは上書き
                    .SendConfiguration.AddressInfo.SendMode = strSendMode
                End With
                Call ObjectToGUI_AddressInfo()
            End If
        End If
        ' すべてのPanelを非表示
        SetPanelVisible(ctlNoSetting, False)
        ' All panels are hidden first. A mode not listed in the Select Case below leaves every
        ' panel hidden.
        SetPanelVisible(ctlFax, False)
        SetPanelVisible(ctlSmb, False)
        SetPanelVisible(ctlFtp, False)
        SetPanelVisible(ctlBox, False)
        SetPanelVisible(ctlEmail, False)
        SetPanelVisible(ctlIfax, False)

        Select Case strSendMode
            Case "None"
                ' 設定なし
                SetPanelVisible(ctlNoSetting, True)
            Case "Email"
                ' Email
                SetPanelVisible(ctlEmail, True)
            Case "Ifax"
                ' iFax
                SetPanelVisible(ctlIfax, True)
            Case "Ftp"
                ' FTP
                SetPanelVisible(ctlFtp, True)
            Case "Smb"
                ' SMB
                SetPanelVisible(ctlSmb, True)
            Case "Box"
                ' BOX
                SetPanelVisible(ctlBox, True)
            Case "Fax"
                ' FAX
                SetPanelVisible(ctlFax, True)
            ' An unset send mode shows the same empty panel as "None".
            Case "" ' 未設定に対応
                SetPanelVisible(ctlNoSetting, True)

        End Select

        ' Recorded only after the panel switch, so the next commit compares against the mode now
        ' on screen.
        mySendMode = strSendMode

    End Sub

    ''' <summary>
    ''' Reports whether the address fields on screen differ from defaults for the selected mode.
    ''' Only AddressInfo is compared; changes made only to FaxCommonMode do not count here.
    ''' </summary>
    Private Function IsDataEdited() As Boolean

        ' GUI編集データを載せ替え
        Dim objGUIAbbr As DataObject.Device.Address.CAbbr = myEditAbbr.Copy
        Dim objDefaultAbbr As DataObject.Device.Address.CAbbr = myEditAbbr.Copy
        ' Both scratch objects are copies of myEditAbbr, so this check never changes the real
        ' entry.
        GUIToObject(objGUIAbbr)
        ' 初期化
        With objDefaultAbbr.SendConfiguration.AddressInfo
            .SetDefault()
            ' The default copy takes the send mode from the screen, so the mode itself never
            ' counts as an edit. For example, switching from Fax to Email with untouched fields
            ' compares equal and needs no confirmation.
            .SendMode = objGUIAbbr.SendConfiguration.AddressInfo.SendMode
        End With

        Return Not (objGUIAbbr.SendConfiguration.AddressInfo.Equals(objDefaultAbbr.SendConfiguration.AddressInfo))

    End Function

    ''' <summary>
    ''' Fills the search-key combo from the device, then the send-mode combo from mySendModeList.
    ''' </summary>
    Private Sub CreateCombo()

        ' 検索キー
        CFormUtility.SetComboBoxItem(cmbSearchKey, CDeviceInfo.GetSearchKeyItemList(myDeviceInfo, False))

        ' 送信モード
        Dim objComboList As New ArrayList
        ' The list's last element is placed first, then the rest follow in their original order; a
        ' list {A, B, C} shows as C, A, B. Each item shows the speed-dial display name for its
        ' mode value.
        objComboList.Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem(mySendModeList(UBound(mySendModeList)), myParameterInfo.GetSendModeNameSpeedDial(mySendModeList(UBound(mySendModeList)))))
        For i As Integer = 0 To UBound(mySendModeList) - 1
            objComboList.Add(New DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem(mySendModeList(i), myParameterInfo.GetSendModeNameSpeedDial(mySendModeList(i))))
        Next i
        CFormUtility.SetComboBoxItem(cmbSendMode, objComboList)

    End Sub

#End Region

#Region "Event"

    Private Sub cmbSendMode_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Detaching the handler keeps this handler from running again while ChangePanel shows its
        ' dialog or resets the combo value. It is attached again afterwards.
        RemoveHandler cmbSendMode.SelectionChangeCommitted, AddressOf cmbSendMode_SelectionChangeCommitted
        ChangePanel(CType(cmbSendMode.SelectedValue, String))
        AddHandler cmbSendMode.SelectionChangeCommitted, AddressOf cmbSendMode_SelectionChangeCommitted
    End Sub

    ''' <summary>
    ''' Re-running the commit logic on Leave catches a selection that changed without a commit. If
    ''' the value is unchanged, ChangePanel only shows the same panel again.
    ''' </summary>
    Private Sub cmbSendMode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSendMode.Leave
        Call cmbSendMode_SelectionChangeCommitted(sender, e)
    End Sub

    Private Sub FSingleEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ObjectToGUI()

        ' Shows the panel for the loaded send mode.
        Call cmbSendMode_SelectionChangeCommitted(sender, e)
    End Sub


    ''' <summary>
    ''' The form stays open on a validation failure or when the group-link check returns No. Only
    ''' the remaining path sets DialogResult.OK.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim strErrorResource As String = ""

        ' Edits go into myEditAbbr before validation, so the caller's object holds them even if
        ' the dialog is not confirmed.
        GUIToObject(Me.myEditAbbr)

        ' The BOX radio state is passed as the string "True" or "False".
        If Not Utility.CAbbr.Validator(myEditAbbr, strErrorResource, ctlBox.rdoSelectList_Acs.Checked.ToString) Then
            SetFocusErrorControl(strErrorResource)

        Else

            '----------------------------------------
            'Abbreviated Addressにてグループ登録されたGroupが
            '不正な送信モードに変更されるかどうかを判定する
            '不正な送信モードに変更される場合は警告を出す
            '----------------------------------------

            'GROUPのMODE退避
            Dim strFirstSendMode As String
            ' The group type is taken from the send mode the entry had when it was assigned, not
            ' from the current one.
            strFirstSendMode = Utility.CAbbr.GetSendGroupType(myFirstSendMode)

            'Abbreviated Addressにてグループ登録されたGroupが不正な送信モードに変更されると判断された場合、Cancelが選択される
            If Utility.CAbbr.LinkCancelToGroupAndProgram(myEditAbbr, strFirstSendMode, myDeviceInfo.DeviceData.Address.GroupAbbrCollection, myDeviceInfo.DeviceData.Address.ProgramKeyCollection, myParameterInfo) = DialogResult.No Then
            Else
                ' Setting DialogResult on a modal form closes it.
                Me.DialogResult = DialogResult.OK
            End If

        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = DialogResult.Cancel

    End Sub

    Private Sub FSingleEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Alt+F4 is routed through the Cancel button, so closing this way also returns
        ' DialogResult.Cancel.
        If e.Alt AndAlso e.KeyCode = Keys.F4 Then
            btnCancel.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Moves focus to the control for the failed field, then shows the error message built from
    ''' strErrorResource.
    ''' </summary>
    Private Sub SetFocusErrorControl(ByVal strErrorResource As String)
        Select Case Define.Validater.ErrorItem_ABBR

            Case Define.Constant.Fixed.ABBR.Name
                txtName.Focus()

            Case Define.Constant.Fixed.ABBR.SearchKey
                cmbSearchKey.Focus()

            Case Define.Constant.Fixed.ABBR.WellUse
                chkWellUse_Acs.Focus()

            Case Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_SendMode
                cmbSendMode.Focus()

                'EMAIL
            Case Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_EmailMode_ToInfo
                ctlEmail.txtAddress.Focus()

                'FTP
            Case Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_User
                ctlFtp.txtUserID.Focus()

            Case Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_Password
                ctlFtp.txtPassword.Focus()

            Case Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_Folder
                ctlFtp.txtFilePath.Focus()

            Case Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_Address
                ctlFtp.txtHost.Focus()

            Case Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_PortNo
                ctlFtp.txtPortNo.Focus()

            Case Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_Proxy
                ctlFtp.chkProxy_Acs.Focus()

            Case Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_Anonymous
                ctlFtp.chkAnonymous_Acs.Focus()

            Case Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_Passive
                ctlFtp.chkPassive_Acs.Focus()

            Case Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_SmbMode_Host
                ctlSmb.txtHost.Focus()

            Case Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_SmbMode_User
                ctlSmb.txtUserID.Focus()

            Case Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_SmbMode_Password
                ctlSmb.txtPassword.Focus()

            Case Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_SmbMode_Folder
                ctlSmb.txtFilePath.Focus()

            ' Both BOX errors focus the browse button when selecting from the list, and the text
            ' box otherwise.
            Case Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_BoxMode_Name, _
            Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_BoxMode_BoxID
                If ctlBox.rdoSelectList_Acs.Checked Then
                    ctlBox.btnBrowse_AcsD.Focus()
                Else
                    ctlBox.txtBox.Focus()
                End If

            Case Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FaxMode_PhoneNumber
                ctlFax.txtNumber.Focus()

            Case Define.Constant.Fixed.ABBR.FaxConfiguration_FaxCommonMode_FaxCapability
                ctlFax.chkG3_Acs.Focus()

            Case Define.Constant.Fixed.ABBR.FaxConfiguration_FaxCommonMode_V34Modem
                ctlFax.rdoV34_Acs.Focus()

            Case Define.Constant.Fixed.ABBR.FaxConfiguration_FaxCommonMode_Ecm
                ctlFax.rdoECM_Acs.Focus()

            Case Define.Constant.Fixed.ABBR.FaxConfiguration_FaxCommonMode_Overseas
                ctlFax.chkComm_Acs.Focus()

            Case Define.Constant.Fixed.ABBR.FaxConfiguration_FaxCommonMode_Check
                ctlFax.chkCheck_Acs.Focus()

            Case Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_IfaxMode_ToInfo
                ctlIfax.txtAddress.Focus()

            ' Items without a matching control send focus to the OK button.
            Case Else
                btnOK.Focus()

        End Select

        ' The message is shown after focus has moved, so the failing control is focused when the
        ' dialog closes.
        myMessageBox.ShowErrorMsgBackDetail(strErrorResource, Define.Validater.ErrorFormatPatternValue)

    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Opens help through the HelpProvider configured in myInit.
    ''' </summary>
    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        CFormUtility.DoShowHelp(Me, Me.HelpProvider1)
    End Sub

End Class
End Namespace
