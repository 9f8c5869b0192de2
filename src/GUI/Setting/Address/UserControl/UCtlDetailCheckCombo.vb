' Pairs a check box with a combo box for a setting that is either set automatically (checked) or
' taken from a list (unchecked). The combo and its title label are enabled only while the box is
' unchecked. SetData and the check handler keep this in step through SetControlEnabled. InitCombo
' must fill the list before SetData can select a value. GetData, GetText and GetValue read the
' state back, and changes to either control reach the host through DataChanged.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent

Namespace GUI.Setting.Address.UserControl
Public Class UCtlDetailCheckCombo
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

    ''' <summary>
    ''' Assigning Checked raises CheckedChanged only when the state actually changes, so
    ''' SetControlEnabled is also called here to keep the combo's enabled state right when it does
    ''' not change.
    ''' </summary>
    Public Sub SetData(ByVal _DoAutoSetting As Boolean, ByVal _Value As String)
        Me.chkData_Acs.Checked = _DoAutoSetting
        Me.cmbData.SelectedValue = _Value
        Me.SetControlEnabled(_DoAutoSetting)
    End Sub

    ''' <summary>
    ''' When checked, the combo is not read and _Value keeps whatever the caller passed in.
    ''' </summary>
    Public Sub GetData(ByRef _Checked As Boolean, ByRef _Value As String)
        _Checked = Me.chkData_Acs.Checked
        If Me.chkData_Acs.Checked = False Then
            _Value = Me.cmbData.SelectedValue
        End If
    End Sub

    Public Sub InitCombo(ByVal _DataList As ArrayList)
        CFormUtility.SetComboBoxItem(Me.cmbData, _DataList)
        ' The handler is attached only after the items are loaded, so selection changes made while
        ' the list is filled do not raise DataChanged.
        AddHandler Me.cmbData.SelectedValueChanged, AddressOf cmbData_SelectedValueChanged
    End Sub

    Public Function GetText(ByVal _CheckedValue As String) As String
        If Me.chkData_Acs.Checked = True Then
            Return _CheckedValue
        End If

        Return Me.cmbData.Text
    End Function

    ''' <summary>
    ''' Checked gives just "True"; unchecked gives "False," followed by the value, so False with "2"
    ''' becomes "False,2".
    ''' </summary>
    Public Function CreateValueList(ByVal _Checked As Boolean, ByVal _Value As String) As String
        If _Checked = True Then
            Return _Checked
        End If
        Return _Checked & "," & _Value
    End Function

    Public Function GetValue() As String
        Return CreateValueList(Me.chkData_Acs.Checked, Me.cmbData.SelectedValue)
    End Function

    ''' <summary>
    ''' チェックボックス変更イベント
    ''' </summary>
    ''' <remarks></remarks>
    Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Private Sub chkData_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkData_Acs.CheckedChanged
        Me.SetControlEnabled(Me.chkData_Acs.Checked)
        RaiseEvent DataChanged(Me, e)
    End Sub

    ''' <summary>
    ''' コンボボックス変更イベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cmbData_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RaiseEvent DataChanged(Me, e)
    End Sub

    ''' <summary>
    ''' コントロールの操作可否を更新する
    ''' </summary>
    ''' <param name="blnEnabled">操作可否（False：不可）</param>
    ''' <remarks></remarks>
    Private Sub SetControlEnabled(ByVal blnEnabled As Boolean, Optional ByVal objSetFocusControl As ComboBox = Nothing)
        ' Both settings are inverted: checking the box disables the combo and its label, and
        ' unchecking enables them.
        Me.cmbData.Enabled = (Not blnEnabled)
        Me.lblTitleName_Acs.Enabled = (Not blnEnabled)
        ' SetData and the check handler pass no focus target, so this branch runs only when a
        ' caller supplies one that is currently enabled.
        If objSetFocusControl IsNot Nothing AndAlso objSetFocusControl.Enabled = True Then
            objSetFocusControl.Focus()
        End If

    End Sub

    Public Sub InitControl(ByRef objToolTip As ToolTip)
        CCheckBox.InitControl(Me.chkData_Acs, objToolTip)
        CComboBox.InitControl(Nothing, Me.cmbData, Me.lblTitleName_Acs, objToolTip)
    End Sub
End Class
End Namespace
