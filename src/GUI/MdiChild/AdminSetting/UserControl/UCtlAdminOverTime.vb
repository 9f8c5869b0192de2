' Edits an on/off setting together with a password switch and password that apply only while the
' setting is on. InitControl stores the summary texts and prepares the two check boxes and the
' password box. SetData then loads and remembers the current values. Check box handlers keep the
' dependent controls enabled in step and raise DataChanged on each change. GetValue joins the
' values into one comma-separated string through CreateValueList, and GetText builds a readable
' summary. While the control is disabled, GetValue and GetData use the remembered values, and
' GetText falls back to a no-setting message unless myDispSpread is set.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace GUI.MdiChild.AdminSetting.UserControl
Public Class UCtlAdminOverTime


#Region "宣言"

    Public Event DataChanged(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Summary texts that GetText uses for the setting switched on and off.
    ''' </summary>
    Private myChecked As String

    Private myUnChecked As String

    ''' <summary>
    ''' When True, GetText describes the current state even while the control is disabled.
    ''' </summary>
    Private myDispSpread As Boolean

    Private myParameterInfo As CParameterInfo

#End Region


#Region "Property"

    Public Property TitleText() As String
        Get
            Return Me.chkSetting_Acs.Text
        End Get
        Set(ByVal value As String)
            Me.chkSetting_Acs.Text = value
        End Set
    End Property

    Public Property TitleTextPassword() As String
        Get
            Return Me.lblPassword_Acs.Text
        End Get
        Set(ByVal value As String)
            Me.lblPassword_Acs.Text = value
        End Set
    End Property

    Public Property TitleEnablePassword() As String
        Get
            Return Me.chkEnable_Acs.Text
        End Get
        Set(ByVal value As String)
            Me.chkEnable_Acs.Text = value
        End Set
    End Property

    Public Property HelpText() As String
        Get
            Return Me.lblDetail.Text
        End Get
        Set(ByVal value As String)
            Me.lblDetail.Text = value
        End Set
    End Property

#End Region


#Region "Publicメソッド"

    ''' <summary>
    ''' Values last given to SetData, returned by GetValue and GetData while the control is
    ''' disabled.
    ''' </summary>
    Private myInitValSetting As Boolean = False
    Private myInitEnablePass As Boolean = False
    Private myInitValPass As String = ""
    ''' <summary>
    ''' Setting the check boxes can fire their change handlers. Those handlers raise DataChanged,
    ''' and the password switch handler may enable the password box on its own.
    ''' SetSettingControlEnabled is called last to apply the combined rule, so the password box
    ''' stays disabled while the setting is off.
    ''' </summary>
    Public Sub SetData(ByVal _ValueSetting As Boolean, ByVal _EnablePassword As Boolean, ByVal _ValuePassword As String)
        Me.chkSetting_Acs.Checked = _ValueSetting
        Me.chkEnable_Acs.Checked = _EnablePassword
        Me.txtPassword.Text = _ValuePassword

        myInitValSetting = _ValueSetting
        myInitEnablePass = _EnablePassword
        myInitValPass = _ValuePassword

        SetSettingControlEnabled(_ValueSetting)
    End Sub

    ''' <summary>
    ''' With the setting on, the password state is appended after a comma as the enabled or disabled
    ''' message. The password text itself is never included.
    ''' </summary>
    Public Function GetText() As String
        If Me.Enabled Or myDispSpread Then
            Dim strData As String = ""

            If Me.chkSetting_Acs.Checked Then
                strData = myChecked
                If Me.chkEnable_Acs.Checked Then
                    strData += ", " + myParameterInfo.PasswordEnableMessage()
                Else
                    strData += ", " + myParameterInfo.PasswordDisableMessage()
                End If
            Else
                strData = myUnChecked
            End If
            Return strData
        Else
            Return myParameterInfo.GetNoSettingMessage()
        End If
    End Function

    ''' <summary>
    ''' Booleans become "True" or "False" when joined. For example, True, True, "abc" gives
    ''' "True,True,abc". True, False gives "True,False" without the password. False gives "False"
    ''' alone, dropping both other values.
    ''' </summary>
    Public Function CreateValueList(ByVal _ValueSetting As Boolean, ByVal _EnablePassword As Boolean, ByVal _ValuePassword As String) As String
        If _ValueSetting Then
            If _EnablePassword Then
                Return _ValueSetting & "," & _EnablePassword & "," & _ValuePassword
            Else
                Return _ValueSetting & "," & _EnablePassword
            End If
        End If
        Return _ValueSetting
    End Function

    ''' <summary>
    ''' Unlike GetText, this ignores myDispSpread.
    ''' </summary>
    Public Function GetValue() As String
        If Me.Enabled Then
            Return CreateValueList(chkSetting_Acs.Checked, chkEnable_Acs.Checked, txtPassword.Text)
        End If
        Return CreateValueList(myInitValSetting, myInitEnablePass, myInitValPass)
    End Function

    ''' <summary>
    ''' Like GetValue: the controls while the panel is enabled, otherwise the values from SetData.
    ''' </summary>
    Public Sub GetData(ByRef _ValueSetting As Boolean, ByRef _EnablePassword As Boolean, ByRef _ValuePassword As String)
        If Me.Enabled Then
            _ValueSetting = chkSetting_Acs.Checked
            _EnablePassword = chkEnable_Acs.Checked
            _ValuePassword = txtPassword.Text
        Else
            _ValueSetting = myInitValSetting
            _EnablePassword = myInitEnablePass
            _ValuePassword = myInitValPass
        End If
    End Sub


#End Region

    ''' <summary>
    ''' Affects only the password label and box. Callers decide whether the setting and the password
    ''' switch allow it.
    ''' </summary>
    Private Sub SetControlEnabled(ByVal blnEnabled As Boolean)
        Me.lblPassword_Acs.Enabled = blnEnabled
        Me.txtPassword.Enabled = blnEnabled
    End Sub

    ''' <summary>
    ''' The password switch is usable only while the setting is on, and the password box only
    ''' while both are on.
    ''' </summary>
    Private Sub SetSettingControlEnabled(ByVal blnEnabled As Boolean)
        Me.chkEnable_Acs.Enabled = blnEnabled
        SetControlEnabled(blnEnabled And Me.chkEnable_Acs.Checked)
    End Sub


    Private Sub txtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

    ''' <summary>
    ''' Uses the password switch alone. This holds during normal use because the switch is disabled
    ''' whenever the setting is off, so it cannot be clicked then.
    ''' </summary>
    Private Sub chkEnable_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnable_Acs.CheckedChanged
        SetControlEnabled(Me.chkEnable_Acs.Checked)

        RaiseEvent DataChanged(Me, e)
    End Sub

    ''' <summary>
    ''' Re-evaluates the password switch and password box whenever the setting switch changes.
    ''' </summary>
    Private Sub chkSetting_Acs_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSetting_Acs.CheckStateChanged
        SetSettingControlEnabled(Me.chkSetting_Acs.Checked)
        RaiseEvent DataChanged(Me, e)
    End Sub


#Region "初期化"


    ''' <summary>
    ''' Must run before SetData and GetText, which depend on the stored texts and parameter info.
    ''' objDefinePassword configures the password box together with its label.
    ''' </summary>
    Public Sub InitControl(ByVal objDefinePassword As CDefineItem, ByRef objToolTip As System.Windows.Forms.ToolTip, _
                           ByVal objParameterInfo As CParameterInfo, ByVal strChecked As String, ByVal strUnChecked As String, _
                           Optional ByVal blnDispSpread As Boolean = True)

        myChecked = strChecked

        myUnChecked = strUnChecked

        myParameterInfo = objParameterInfo

        myDispSpread = blnDispSpread

        '----------------------------------------------------------------------------------------------
        ' チェックボックスの初期化
        '----------------------------------------------------------------------------------------------

        CCheckBox.InitControl(Me.chkSetting_Acs, objToolTip)
        CCheckBox.InitControl(Me.chkEnable_Acs, objToolTip)

        '----------------------------------------------------------------------------------------------
        ' テキストボックスの初期化
        '----------------------------------------------------------------------------------------------
        Me.txtPassword.InitControl(objDefinePassword, UserComponent.PsaInputText.ControlType.AdminOverTimeEnablePassword, Me.lblPassword_Acs, Nothing, objToolTip)

    End Sub


#End Region

End Class
End Namespace
