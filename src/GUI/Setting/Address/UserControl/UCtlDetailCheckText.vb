' Pairs a check box with a text input for a setting that is either off (unchecked) or on with a
' typed value (checked). The input and its title label are enabled only while the box is checked.
' SetData and the check handler keep this in step through SetControlEnabled. InitControl must run
' first, because it records the input type that decides whether GetText masks a password and
' whether the input shows asterisks. Changes to the check box or the text are passed on to the
' host as DataChanged.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.Setting.Address.UserControl
Public Class UCtlDetailCheckText
    ''' <summary>
    ''' チェックボックスに表示する内容
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CheckText() As String
        Get
            Return Me.chkData_Acs.Text
        End Get
        Set(ByVal Value As String)
            Me.chkData_Acs.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' 表示項目内容
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property LabelText() As String
        Get
            Return Me.lblTitleName_Acs.Text
        End Get
        Set(ByVal Value As String)
            Me.lblTitleName_Acs.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' ヘルプメッセージ内容
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property HelpText() As String
        Get
            Return Me.lblDetail.Text
        End Get
        Set(ByVal Value As String)
            Me.lblDetail.Text = Value
        End Set
    End Property

    Public Sub SetData(ByVal _Checked As Boolean, ByVal _Value As String)
        Me.chkData_Acs.Checked = _Checked
        Me.txtItem.Text = _Value
        ' Called directly because assigning Checked fires CheckedChanged only when the state
        ' actually changes.
        Me.SetControlEnabled(_Checked)
    End Sub

    ''' <summary>
    ''' Unlike the combo variant, the unchecked case always overwrites _Value, here with an empty
    ''' string.
    ''' </summary>
    Public Sub GetData(ByRef _Checked As Boolean, ByRef _Value As String)
        _Checked = Me.chkData_Acs.Checked
        If Me.chkData_Acs.Checked = True Then
            _Value = Me.txtItem.Text
        Else
            _Value = ""
        End If
    End Sub

    Public Function GetText(ByVal _UnCheckedValue As String) As String
        If Me.chkData_Acs.Checked = True Then
            ' For password inputs the typed text is never returned; a resource string is returned
            ' in its place.
            If myTextBoxType = UserComponent.PsaInputText.ControlType.Password Then
                Return CResource.GetResource("Function_On", "", "")
            Else
                Return Me.txtItem.Text
            End If
        End If

        Return _UnCheckedValue
    End Function

    ''' <summary>
    ''' The layout is the reverse of the combo variant: checked gives "True," plus the value, for
    ''' example "True,abc", and unchecked gives just "False".
    ''' </summary>
    Public Function CreateValueList(ByVal _Checked As Boolean, ByVal _Value As String) As String
        If _Checked = True Then
            Return _Checked & "," & _Value
        End If

        Return _Checked
    End Function

    Public Function GetValue() As String
        Return CreateValueList(Me.chkData_Acs.Checked, Me.txtItem.Text)
    End Function

    ''' <summary>
    ''' コントロールの操作可否を更新する
    ''' </summary>
    ''' <param name="blnEnabled">操作可否（False：不可）</param>
    ''' <remarks></remarks>
    Private Sub SetControlEnabled(ByVal blnEnabled As Boolean, Optional ByVal objSetFocusControl As TextBox = Nothing)
        ' Not inverted: the inner text control is enabled exactly when the box is checked.
        Me.txtItem.TextControl.Enabled = blnEnabled
        Me.lblTitleName_Acs.Enabled = blnEnabled
        If objSetFocusControl IsNot Nothing AndAlso objSetFocusControl.Enabled = True Then
            objSetFocusControl.Focus()
        End If
    End Sub

    ''' <summary>
    ''' チェックボックス変更イベント
    ''' </summary>
    ''' <remarks></remarks>
    Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Private Sub chkData_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkData_Acs.CheckedChanged
        Dim checked As Boolean = Me.chkData_Acs.Checked
        ' Passing the text control moves focus into it when checking enables it; when unchecking
        ' disables it, the focus call is skipped.
        SetControlEnabled(checked, Me.txtItem.TextControl)
        RaiseEvent DataChanged(Me, e)
    End Sub

    ''' <summary>
    ''' テキストボックス変更イベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub txtData_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtItem.TextChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

    ''' <summary>
    ''' Set only by InitControl; GetText relies on it to decide whether to hide the typed text.
    ''' </summary>
    Private myTextBoxType As UserComponent.PsaInputText.ControlType

    Public Sub InitControl(ByVal objDefineItem As CDefineItem, ByVal objTextBoxType As UserComponent.PsaInputText.ControlType, _
                           ByRef objLabelNecessary As Label, ByRef objToolTip As ToolTip)
        myTextBoxType = objTextBoxType
        CCheckBox.InitControl(Me.chkData_Acs, objToolTip)
        Me.txtItem.InitControl(objDefineItem, objTextBoxType, Me.lblTitleName_Acs, objLabelNecessary, objToolTip)
        If myTextBoxType = UserComponent.PsaInputText.ControlType.Password Then
            Me.txtItem.PasswordChar = "*"c
        End If
    End Sub
End Class
End Namespace
