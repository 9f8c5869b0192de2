' Pairs a check box with a text field for one admin setting, and produces its edited values, a
' stored value string and a summary line for the spread. InitControl stores the display messages,
' whether the check box gates the text field, the read-only state and the spread flag. SetData
' then loads a value and records it as the initial one. GetData and GetValue return the edited
' values, or the recorded ones while the control is disabled. Check and text edits both surface as
' DataChanged, and InitControl must run before SetData and GetText because they read what it
' stores.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent

Namespace GUI.MdiChild.AdminSetting.UserControl
Public Class UCtlAdminCheckText
    Inherits System.Windows.Forms.UserControl


#Region "Constuctor/Destructor"

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	' ---------------------------------------------------------------
	' -- プロパティ                                               --
	' ---------------------------------------------------------------

	Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

	Public Property CheckText() As String
		Get
			Return chkData_Acs.Text
		End Get
		Set(ByVal Value As String)
			chkData_Acs.Text = Value
		End Set
	End Property

	Public Property LabelText() As String
		Get
			Return lblTitleName_Acs.Text
		End Get
		Set(ByVal Value As String)
			lblTitleName_Acs.Text = Value
		End Set
	End Property

	Public Property HelpText() As String
		Get
			Return lblDetail.Text
		End Get
		Set(ByVal Value As String)
			lblDetail.Text = Value
		End Set
	End Property

	''' <summary>
	''' A PasswordChar of '*' also makes GetText show the Function_On resource instead of the typed
	''' text.
	''' </summary>
	Public Property PasswordChar() As Char
		Get
			Return txtItem.PasswordChar
		End Get
		Set(ByVal Value As Char)
			txtItem.PasswordChar = Value
		End Set
	End Property

	' ---------------------------------------------------------------
	' -- データ取得・設定                                         --
	' ---------------------------------------------------------------

    Public Sub SetData(ByVal _Checked As Boolean, ByVal _Value As String)
        ' Setting Checked and Text fires the change handlers when the values differ, so
        ' DataChanged can be raised during loading, before the initial values below are stored.
        chkData_Acs.Checked = _Checked
        txtItem.Text = _Value
        ' Kept so GetData and GetValue can hand back what was loaded while the control or its text
        ' box is disabled.
        Me.myInitCheck = _Checked
        Me.myInitValue = _Value
        SetControlEnabled(_Checked)
    End Sub

    Public Sub GetData(ByRef _Checked As Boolean, ByRef _Value As String)
        ' Read-only mode from InitControl clears Enabled, and a disabled control reports the
        ' loaded values instead of the widgets' state.
        If Me.Enabled Then
            _Checked = chkData_Acs.Checked
            ' With gating on and the box unchecked the text box is disabled, so the loaded value
            ' is returned rather than whatever text it shows.
            If txtItem.Enabled Then
                _Value = txtItem.Text
            Else
                _Value = myInitValue
            End If
        Else
            _Checked = myInitCheck
            _Value = myInitValue
        End If
    End Sub

    Public Function GetText() As String

        ' Read-only controls still get a real summary when spread display is on; otherwise the
        ' parameter's no-setting message is returned.
        If Me.Enabled Or myDispSpread Then
            'パス

            If chkData_Acs.Checked OrElse Not myDoEnableControl Then
                If txtItem.PasswordChar = "*"c Then
                    Return DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library.CResource.GetResource("Function_On", "", "")
                End If

                Dim strTempBuff As String
                If chkData_Acs.Checked Then
                    strTempBuff = Me.myCheckedMessage
                Else
                    strTempBuff = Me.myUnCheckedMessage
                End If
                strTempBuff += ", "
                If myItemName <> "" Then                                                    'スプレッドに項目名が必要な場合
                    strTempBuff += myItemName + "="
                End If
                Return strTempBuff + txtItem.Text
            Else
                ' Gated and unchecked shows only the unchecked message, and the text is dropped.
                Return Me.myUnCheckedMessage
            End If

        End If

		'設定しない
		Return myParameterInfo.GetNoSettingMessage()

	End Function

    ''' <summary>
    ''' Boolean concatenation gives "True" or "False": (True, "abc") gives "True,abc". Gated and
    ''' unchecked gives just "False", while without gating (False, "abc") gives "False,abc".
    ''' </summary>
    Public Function CreateValueList(ByVal _Checked As Boolean, ByVal _Value As String) As String
        If Me.myDoEnableControl Then
            If _Checked Then
                Return _Checked & "," & _Value
            Else
                Return _Checked
            End If
        Else
            Return _Checked & "," & _Value
        End If
    End Function

    Public Function GetValue() As String
        If Me.Enabled Then
            Return CreateValueList(chkData_Acs.Checked, Me.txtItem.Text)
        Else
            Return CreateValueList(Me.myInitCheck, Me.myInitValue)
        End If
	End Function

	' ---------------------------------------------------------------
	' -- メンバー変数                                             --
	' ---------------------------------------------------------------
	Private myParameterInfo As CParameterInfo
    Private myCheckedMessage As String
    Private myUnCheckedMessage As String
    Private myItemName As String                                                        'スプレッドに表示する項目名
    ''' <summary>
    ''' When true, the check box enables or disables the title label and text box; when false this
    ''' control never disables them.
    ''' </summary>
    Private myDoEnableControl As Boolean
    Private myDispSpread As Boolean
    Private myInitCheck As Boolean
    Private myInitValue As String

#End Region

	' ---------------------------------------------------------------
	' -- メソッド                                                --
	' ---------------------------------------------------------------

	Private Sub SetControlEnabled(ByVal blnEnabled As Boolean)

        ' Without gating this does nothing, so the text box stays as it is.
        If Me.myDoEnableControl Then
		lblTitleName_Acs.Enabled = blnEnabled
		txtItem.Enabled = blnEnabled
	End If

	End Sub

	' ---------------------------------------------------------------
	' -- イベント                                                --
	' ---------------------------------------------------------------
	Private Sub chkData_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkData_Acs.CheckedChanged
		' Gating is applied before DataChanged, so listeners see a text box state that matches the
		' check box.
		SetControlEnabled(chkData_Acs.Checked)
		RaiseEvent DataChanged(Me, e)
	End Sub

	Private Sub txtItem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtItem.TextChanged
		RaiseEvent DataChanged(Me, e)
	End Sub

    ''' <summary>
    ''' The title label is handed to the text box's own InitControl along with the item definition
    ''' and input type.
    ''' </summary>
    Public Sub InitControl(ByVal objDefineItem As CDefineItem, ByVal objTextBoxType As PsaInputText.ControlType, ByRef objToolTip As System.Windows.Forms.ToolTip _
                            , ByVal objParameterInfo As CParameterInfo _
                            , ByVal strChecked As String, ByVal strUnChecked As String _
                            , ByVal strItemName As String _
                            , ByVal blnDoEnableControl As Boolean _
                            , ByVal blnReadOnly As Boolean _
                            , ByVal blnDispSpread As Boolean _
                            )

        myParameterInfo = objParameterInfo
        Me.myCheckedMessage = strChecked
        myUnCheckedMessage = strUnChecked
        myItemName = strItemName
        myDoEnableControl = blnDoEnableControl
        Me.Enabled = Not blnReadOnly
        myDispSpread = blnDispSpread

        CCheckBox.InitControl(Me.chkData_Acs, objToolTip)
        Me.txtItem.InitControl(objDefineItem, objTextBoxType, Me.lblTitleName_Acs, Nothing, objToolTip)

    End Sub

End Class
End Namespace
