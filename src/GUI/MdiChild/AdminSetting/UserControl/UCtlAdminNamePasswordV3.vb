' Edits a security level, a user name and two optional passwords (authentication and privacy) on
' one user control. It reports them back in three forms: separate ByRef values, a comma-separated
' value list and a readable summary. InitControl runs first: it fills the level combo box,
' prepares the inputs, loads captions and messages from resources, and only then hooks the combo's
' change handler. SetData loads values and also keeps them as initial values. GetData and GetValue
' return those initial values for fields that the chosen level or an unchecked box leaves unused,
' and for every field while the control is disabled. SetControlEnabled decides which inputs are
' enabled, and every combo or checkbox change reruns it and raises DataChanged.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace GUI.MdiChild.AdminSetting.UserControl
Public Class UCtlAdminNamePasswordV3
#Region "Enums"
    Public Enum AccessType
        AccessRead
        AccessWrite
    End Enum
#End Region

#Region "Events"
    ''' <summary>
    ''' Raised after any text edit, level selection or checkbox change, including changes made by
    ''' code such as SetData, so a listener cannot take it to mean a user edit.
    ''' </summary>
    Public Event DataChanged(ByVal sender As Object, ByVal e As EventArgs)
#End Region

#Region "Properties"
    ''' <summary>
    ''' This caption property and the ones after it only pass text through to a label or checkbox,
    ''' so they never touch the stored values and can be set before or after InitControl.
    ''' </summary>
    Public Property TitleTextUserName() As String
        Get
            Return Me.lblUserName_Acs.Text
        End Get
        Set(ByVal Value As String)
            Me.lblUserName_Acs.Text = Value
        End Set
    End Property

    Public Property TitleTextSecurityLevel() As String
        Get
            Return Me.lblSecurityLevel_Acs.Text
        End Get
        Set(ByVal Value As String)
            Me.lblSecurityLevel_Acs.Text = Value
        End Set
    End Property

    Public Property TitleEnableAuthPassword() As String
        Get
            Return Me.chkEnableAuthPassword_Acs.Text
        End Get
        Set(ByVal Value As String)
            Me.chkEnableAuthPassword_Acs.Text = Value
        End Set
    End Property

    Public Property TitleEnablePrivatePassword() As String
        Get
            Return Me.chkEnablePrivatePassword_Acs.Text
        End Get
        Set(ByVal Value As String)
            Me.chkEnablePrivatePassword_Acs.Text = Value
        End Set
    End Property

    Public Property TitleTextPasswordAuth() As String
        Get
            Return Me.lblAuthPassword_Acs.Text
        End Get
        Set(ByVal Value As String)
            Me.lblAuthPassword_Acs.Text = Value
        End Set
    End Property

    Public Property TitleTextPasswordPriv() As String
        Get
            Return Me.lblPrivPassword_Acs.Text
        End Get
        Set(ByVal Value As String)
            Me.lblPrivPassword_Acs.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Shown in lblDetail; nothing else in the control reads or writes it.
    ''' </summary>
    Public Property HelpText() As String
        Get
            Return Me.lblDetail.Text
        End Get
        Set(ByVal Value As String)
            Me.lblDetail.Text = Value
        End Set
    End Property

#End Region

#Region "Members"
    ''' <summary>
    ''' Supplies the no-setting message that GetText returns when the control is disabled and
    ''' myDispSpread is False; it is set only by InitControl.
    ''' </summary>
    Private myParameterInfo As CParameterInfo
    Private myUserNameTitle As String
    Private mySecurityTitle As String
    Private myAccessType As AccessType
    ''' <summary>
    ''' When True, GetText describes the current inputs even while the control is disabled;
    ''' InitControl defaults it to True.
    ''' </summary>
    Private myDispSpread As Boolean
    ''' <summary>
    ''' The myInit fields hold the values last passed to SetData. They are the fallback for fields
    ''' that the level or checkboxes exclude, and the whole result while the control is disabled.
    ''' </summary>
    Private myInitSecurityLevel As String
    Private myInitUserName As String
    Private myInitIsAuthPasswordEnable As Boolean
    Private myInitIsPrivPasswordEnable As Boolean
    Private myInitAuthPassword As String
    Private myInitPrivPassword As String
    ''' <summary>
    ''' The four enable/disable messages are loaded from resources in InitControl and are only
    ''' appended to the GetText summary.
    ''' </summary>
    Private myAuthPasswordEnableMessage As String
    Private myAuthPasswordDisableMessage As String
    Private myPrivPasswordEnableMessage As String
    Private myPrivPasswordDisableMessage As String

#End Region

#Region "Methods"

#Region "Set Data / Get Data"

    ''' <summary>
    ''' Set Data
    ''' </summary>
    Public Sub SetData(ByVal _ValueSecurityLevel As String, ByVal _ValueUserName As String, _
                        ByVal _ValueAuthEnablePassword As Boolean, ByVal _ValueAuthPassword As String, _
                        ByVal _ValuePrivEnablePassword As Boolean, ByVal _ValuePrivPassword As String)
        ' Each assignment can fire a change handler: checkbox changes rerun SetControlEnabled and
        ' every change raises DataChanged. The enabled state can therefore be stale midway, and
        ' the final SetControlEnabled call settles it from the passed values.
        Me.cmbSecurityLevel.SelectedValue = _ValueSecurityLevel
        Me.txtUserName.Text = _ValueUserName
        Me.chkEnableAuthPassword_Acs.Checked = _ValueAuthEnablePassword
        Me.chkEnablePrivatePassword_Acs.Checked = _ValuePrivEnablePassword
        Me.txtAuthPassword.Text = _ValueAuthPassword
        Me.txtPrivPassword.Text = _ValuePrivPassword

        'Set initial value
        myInitSecurityLevel = _ValueSecurityLevel
        ' The controls are written before these fields, but none of the change handlers reads
        ' them, so this order does not alter what the handlers do.
        myInitUserName = _ValueUserName
        myInitIsAuthPasswordEnable = _ValueAuthEnablePassword
        myInitIsPrivPasswordEnable = _ValuePrivEnablePassword
        myInitAuthPassword = _ValueAuthPassword
        myInitPrivPassword = _ValuePrivPassword

        'Set control enabled
        SetControlEnabled(_ValueSecurityLevel, myInitIsAuthPasswordEnable, myInitIsPrivPasswordEnable)

    End Sub

    ''' <summary>
    ''' Get Data
    ''' </summary>
    Public Sub GetData(ByRef _ValueSecurityLevel As String, ByRef _ValueUserName As String, _
                       ByRef _ValueAuthEnablePassword As Boolean, ByRef _ValueAuthPassword As String, _
                       ByRef _ValuePrivEnablePassword As Boolean, ByRef _ValuePrivPassword As String)
        If Me.Enabled Then
            _ValueSecurityLevel = CStr(Me.cmbSecurityLevel.SelectedValue)
            ' Only "None" and "AuthPassword" are matched by name. Any other value, including
            ' "AuthPrivPassword" or an empty selection (CStr of Nothing), takes the Case Else path
            ' and reads both password groups.
            Select Case _ValueSecurityLevel
                Case "None", "None" 'None
                    ' At level None the inputs are disabled, so the stored user name and passwords
                    ' come back unchanged rather than being blanked.
                    _ValueUserName = myInitUserName
                    _ValueAuthEnablePassword = myInitIsAuthPasswordEnable
                    _ValuePrivEnablePassword = myInitIsPrivPasswordEnable
                    _ValueAuthPassword = myInitAuthPassword
                    _ValuePrivPassword = myInitPrivPassword

                Case "AuthPassword", "AuthPassword" 'AuthPassword
                    _ValueUserName = Me.txtUserName.Text
                    _ValueAuthEnablePassword = Me.chkEnableAuthPassword_Acs.Checked
                    ' An unchecked box returns the initial password instead of the text box, so
                    ' text typed in a disabled or unchecked field is ignored.
                    If _ValueAuthEnablePassword = True Then
                        _ValueAuthPassword = Me.txtAuthPassword.Text
                    Else
                        _ValueAuthPassword = myInitAuthPassword
                    End If
                    ' The privacy group does not apply at this level, so its initial flag and
                    ' password pass through unchanged.
                    _ValuePrivEnablePassword = myInitIsPrivPasswordEnable
                    _ValuePrivPassword = myInitPrivPassword

                Case Else 'AuthPrivPassword
                    _ValueUserName = Me.txtUserName.Text

                    _ValueAuthEnablePassword = Me.chkEnableAuthPassword_Acs.Checked
                    If _ValueAuthEnablePassword = True Then
                        _ValueAuthPassword = Me.txtAuthPassword.Text
                    Else
                        _ValueAuthPassword = myInitAuthPassword
                    End If

                    _ValuePrivEnablePassword = Me.chkEnablePrivatePassword_Acs.Checked
                    If _ValuePrivEnablePassword = True Then
                        _ValuePrivPassword = Me.txtPrivPassword.Text
                    Else
                        _ValuePrivPassword = myInitPrivPassword
                    End If
            End Select
        Else
            ' While the whole control is disabled, no input is read and the result equals what
            ' SetData received.
            _ValueSecurityLevel = myInitSecurityLevel
            _ValueUserName = myInitUserName
            _ValueAuthEnablePassword = myInitIsAuthPasswordEnable
            _ValuePrivEnablePassword = myInitIsPrivPasswordEnable
            _ValueAuthPassword = myInitAuthPassword
            _ValuePrivPassword = myInitPrivPassword
        End If
    End Sub

    ''' <summary>
    ''' Get Text Info
    ''' </summary>
    Public Function GetText() As String
        Dim mySb As String = ""
        ' The summary is built only when the control is enabled or myDispSpread asks for it;
        ' otherwise the parameter info's no-setting text is returned.
        If Me.Enabled = True Or myDispSpread = True Then
            mySb = mySb & mySecurityTitle & "=" & Me.cmbSecurityLevel.Text
            ' SetControlEnabled leaves txtUserName disabled at None or at any level it does not
            ' match, so in those cases the summary stops after the level pair.
            If Me.txtUserName.Enabled = True Then
                mySb = mySb & ", " & myUserNameTitle & "=" & Me.txtUserName.Text
                ' Checkbox enablement mirrors the level. The auth message is added at AuthPassword
                ' and AuthPrivPassword, the priv message only at AuthPrivPassword. Each message
                ' follows the checkbox state, never the password text.
                If Me.chkEnableAuthPassword_Acs.Enabled = True Then
                    If Me.chkEnableAuthPassword_Acs.Checked = True Then
                        mySb = mySb & ", " & myAuthPasswordEnableMessage
                    Else
                        mySb = mySb & ", " & myAuthPasswordDisableMessage
                    End If
                End If
                If Me.chkEnablePrivatePassword_Acs.Enabled = True Then
                    If Me.chkEnablePrivatePassword_Acs.Checked = True Then
                        mySb = mySb & ", " & myPrivPasswordEnableMessage
                    Else
                        mySb = mySb & ", " & myPrivPasswordDisableMessage
                    End If
                End If
            End If

            Return mySb
        Else
            Return myParameterInfo.GetNoSettingMessage()
        End If
    End Function

    ''' <summary>
    ''' Create value list
    ''' </summary>
    Public Function CreateValueList(ByVal _ValueSecurityLevel As String, ByVal _ValueUserName As String, _
                                    ByVal _ValueEnableAuthPassword As Boolean, ByVal _ValueAuthPassword As String, _
                                    ByVal _ValueEnablePrivPassword As Boolean, ByVal _ValuePrivPassword As String) _
                                    As String
        Dim mySb As String
        ' Booleans concatenate as "True" or "False". For example, ("AuthPassword", "user1", True,
        ' "pw1", False, "x") gives "AuthPassword,user1,True,pw1", and with the auth flag False it
        ' gives "AuthPassword,user1,False". The field count varies, so a reader must use the flags
        ' to know which passwords follow.
        Select Case _ValueSecurityLevel
            Case "None", "None"   'None
                ' At None only the level is written; the user name, flags and passwords are
                ' dropped.
                mySb = _ValueSecurityLevel

            Case "AuthPassword", "AuthPassword"  'AuthPassword
                mySb = ""
                mySb = mySb & _ValueSecurityLevel & "," & _ValueUserName & "," & _ValueEnableAuthPassword
                If _ValueEnableAuthPassword = True Then
                    mySb = mySb & "," & _ValueAuthPassword
                End If

            ' Any level other than the two named ones is written in the AuthPrivPassword layout.
            Case Else   'AuthPrivPassword
                mySb = ""
                ' Both flags come before either password. For example, ("AuthPrivPassword", "u",
                ' False, "a", True, "p") gives "AuthPrivPassword,u,False,True,p".
                mySb = mySb & _ValueSecurityLevel & "," & _ValueUserName & "," & _ValueEnableAuthPassword & "," & _ValueEnablePrivPassword
                If _ValueEnableAuthPassword = True Then
                    mySb = mySb & "," & _ValueAuthPassword
                End If
                If _ValueEnablePrivPassword = True Then
                    mySb = mySb & "," & _ValuePrivPassword
                End If
        End Select
        Return mySb
    End Function

    ''' <summary>
    ''' The four branches only choose, per checkbox, between the typed password and the initial one.
    ''' CreateValueList writes a password only when its flag is True, so an unchecked box's password
    ''' never reaches the result.
    ''' </summary>
    Public Function GetValue() As String
        If Me.Enabled = True Then
            If Me.chkEnableAuthPassword_Acs.Checked Then
                If Me.chkEnablePrivatePassword_Acs.Checked Then
                    Return CreateValueList(CStr(Me.cmbSecurityLevel.SelectedValue), Me.txtUserName.Text, Me.chkEnableAuthPassword_Acs.Checked, Me.txtAuthPassword.Text, Me.chkEnablePrivatePassword_Acs.Checked, Me.txtPrivPassword.Text)
                Else
                    Return CreateValueList(CStr(Me.cmbSecurityLevel.SelectedValue), Me.txtUserName.Text, Me.chkEnableAuthPassword_Acs.Checked, Me.txtAuthPassword.Text, Me.chkEnablePrivatePassword_Acs.Checked, myInitPrivPassword)
                End If
            Else
                If Me.chkEnablePrivatePassword_Acs.Checked Then
                    Return CreateValueList(CStr(Me.cmbSecurityLevel.SelectedValue), Me.txtUserName.Text, Me.chkEnableAuthPassword_Acs.Checked, myInitAuthPassword, Me.chkEnablePrivatePassword_Acs.Checked, Me.txtPrivPassword.Text)
                Else
                    Return CreateValueList(CStr(Me.cmbSecurityLevel.SelectedValue), Me.txtUserName.Text, Me.chkEnableAuthPassword_Acs.Checked, myInitAuthPassword, Me.chkEnablePrivatePassword_Acs.Checked, myInitPrivPassword)
                End If
            End If

        Else
            ' Disabled: the list is built entirely from the values last given to SetData.
            Return CreateValueList(myInitSecurityLevel, myInitUserName, myInitIsAuthPasswordEnable, myInitAuthPassword, myInitIsPrivPasswordEnable, myInitPrivPassword)
        End If
    End Function

#End Region

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Set control enabled
    ''' </summary>
    Private Sub SetControlEnabled(ByVal strSecurityLevel As String, ByVal blnCheckAuthPassword As Boolean, ByVal blnCheckPrivPassword As Boolean)
        ' Locals default to False, so a level matching no Case leaves every dependent input
        ' disabled, the same as None.
        Dim ctrlAuthPassword As Boolean
        Dim ctrlEnableAuthPassword As Boolean
        Dim ctrlEnablePrivPassword As Boolean
        Dim ctrlPrivPassword As Boolean
        Dim ctrlEnableUserNamePassword As Boolean

        'judge security level
        Select Case strSecurityLevel
            Case "None", "None"  'None
                ctrlEnableUserNamePassword = False
                ctrlEnableAuthPassword = False
                ctrlEnablePrivPassword = False
                ctrlAuthPassword = False
                ctrlPrivPassword = False
            Case "AuthPassword", "AuthPassword"  'AuthPassword
                ctrlEnableUserNamePassword = True
                ctrlEnableAuthPassword = True
                ctrlEnablePrivPassword = False
                ' A password box follows its checkbox only when that checkbox is enabled at this
                ' level. At None both password boxes stay disabled whatever the checkboxes show,
                ' and at AuthPassword the privacy box stays disabled.
                ctrlAuthPassword = blnCheckAuthPassword
                ctrlPrivPassword = False
            Case "AuthPrivPassword", "AuthPrivPassword"  'AuthPrivPassword
                ctrlEnableUserNamePassword = True
                ctrlEnableAuthPassword = True
                ctrlEnablePrivPassword = True
                ctrlAuthPassword = blnCheckAuthPassword
                ctrlPrivPassword = blnCheckPrivPassword
        End Select

        'set control enabled
        Me.lblUserName_Acs.Enabled = ctrlEnableUserNamePassword
        Me.txtUserName.Enabled = ctrlEnableUserNamePassword
        Me.chkEnableAuthPassword_Acs.Enabled = ctrlEnableAuthPassword
        Me.chkEnablePrivatePassword_Acs.Enabled = ctrlEnablePrivPassword
        Me.lblAuthPassword_Acs.Enabled = ctrlAuthPassword
        Me.txtAuthPassword.Enabled = ctrlAuthPassword
        Me.lblPrivPassword_Acs.Enabled = ctrlPrivPassword
        Me.txtPrivPassword.Enabled = ctrlPrivPassword
    End Sub

    ''' <summary>
    ''' Text edits only notify listeners; they never change which inputs are enabled.
    ''' </summary>
    Private Sub txtAuthPassword_TextChanged(ByVal sender As Object, _
                                            ByVal e As System.EventArgs) _
                                            Handles txtAuthPassword.TextChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

    Private Sub txtPrivPassword_TextChanged(ByVal sender As Object, _
                                            ByVal e As System.EventArgs) _
                                            Handles txtPrivPassword.TextChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

    Private Sub txtUserName_TextChanged(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles txtUserName.TextChanged
        RaiseEvent DataChanged(Me, e)
    End Sub
    ''' <summary>
    ''' Reads both checkboxes, so moving from None back to a password level re-enables each password
    ''' box according to its checkbox.
    ''' </summary>
    Private Sub cmbSecurityLevel_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'Set control enabled
        SetControlEnabled(CStr(Me.cmbSecurityLevel.SelectedValue), Me.chkEnableAuthPassword_Acs.Checked, Me.chkEnablePrivatePassword_Acs.Checked)
        RaiseEvent DataChanged(Me, e)
    End Sub
    ''' <summary>
    ''' Rerunning SetControlEnabled enables or disables the matching password box as soon as the box
    ''' is toggled.
    ''' </summary>
    Private Sub chkEnableAuthPassword_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableAuthPassword_Acs.CheckedChanged
        'Set control enabled
        SetControlEnabled(CStr(Me.cmbSecurityLevel.SelectedValue), Me.chkEnableAuthPassword_Acs.Checked, Me.chkEnablePrivatePassword_Acs.Checked)
        RaiseEvent DataChanged(Me, e)
    End Sub

    Private Sub chkEnablePrivatePassword_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnablePrivatePassword_Acs.CheckedChanged
        'Set control enabled
        SetControlEnabled(CStr(Me.cmbSecurityLevel.SelectedValue), Me.chkEnableAuthPassword_Acs.Checked, Me.chkEnablePrivatePassword_Acs.Checked)
        RaiseEvent DataChanged(Me, e)
    End Sub
#End Region

#Region "InitControl"
    ''' <summary>
    ''' Needed before SetData for level changes to be tracked, and before GetText for its titles,
    ''' messages and parameter info. Combo items are loaded first, so the combo already holds its
    ''' list when it is initialised.
    ''' </summary>
    Public Sub InitControl(ByVal objDefineUserName As CDefineItem, _
                            ByVal objDefineAuthPassword As CDefineItem, _
                            ByVal objDefinePrivPassword As CDefineItem, _
                            ByVal objDefineSecurityLevel As CDefineItem, _
                            ByVal aryComboList As ArrayList, _
                            ByRef objToolTip As ToolTip, _
                            ByVal objParameterInfo As CParameterInfo, _
                            ByVal enmAccessType As AccessType, _
                            Optional ByVal blnDispSpread As Boolean = True)
        CFormUtility.SetComboBoxItem(cmbSecurityLevel, aryComboList)
        Me.myParameterInfo = objParameterInfo
        Me.myAccessType = enmAccessType

        'Init controls
        CComboBox.InitControl(objDefineSecurityLevel, Me.cmbSecurityLevel, Me.lblSecurityLevel_Acs, objToolTip)
        CCheckBox.InitControl(Me.chkEnableAuthPassword_Acs, objToolTip)
        CCheckBox.InitControl(Me.chkEnablePrivatePassword_Acs, objToolTip)
        ' The user name box uses the All input type while both password boxes use Password, each
        ' tied to its own caption label and the shared tooltip.
        Me.txtUserName.InitControl(objDefineUserName, PsaInputText.ControlType.All, Me.lblUserName_Acs, Nothing, objToolTip)
        Me.txtAuthPassword.InitControl(objDefineAuthPassword, PsaInputText.ControlType.Password, Me.lblAuthPassword_Acs, Nothing, objToolTip)
        Me.txtPrivPassword.InitControl(objDefinePrivPassword, PsaInputText.ControlType.Password, Me.lblPrivPassword_Acs, Nothing, objToolTip)

        'init control title
        myUserNameTitle = CResource.GetResource("ColumnName_SnmpUserName", "", "")
        mySecurityTitle = CResource.GetResource("ColumnName_SnmpSecurityLevel", "", "")
        myDispSpread = blnDispSpread

        'init message
        myAuthPasswordEnableMessage = CResource.GetResource("AuthPasswordEnableMessage", "", "")
        myAuthPasswordDisableMessage = CResource.GetResource("AuthPasswordDisableMessage", "", "")
        myPrivPasswordEnableMessage = CResource.GetResource("PrivPasswordEnableMessage", "", "")
        myPrivPasswordDisableMessage = CResource.GetResource("PrivPasswordDisableMessage", "", "")

        ' Hooked last with AddHandler instead of Handles, so filling and initialising the combo
        ' above does not rerun SetControlEnabled or raise DataChanged.
        AddHandler cmbSecurityLevel.SelectedValueChanged, AddressOf Me.cmbSecurityLevel_SelectedValueChanged
    End Sub
#End Region


End Class
End Namespace
