' Pairs a check box with a combo box for a parameter that is a flag plus a chosen value. When
' linking is on, the combo and its label are enabled only while the box is checked. SetData
' applies this link at once, and the CheckedChanged handler keeps it as the user toggles the box.
' While the control is enabled, GetData and GetValue read the controls, and otherwise they return
' the values saved by SetData. GetText builds the display string and CreateValueList builds the
' setting string. InitControl loads the combo list, so it should run before SetData can select a
' value.
Namespace GUI.MdiChild.AdminSetting.UserControl
Public Class UCtlAdminCheckCombo

#Region "メンバー"

    Private myParameterInfo As CParameterInfo
    Private myCheckedMessage As String
    Private myUnCheckedMessage As String
    Private myItemName As String
    Private myDoEnableControl As Boolean
    Private myDispSpread As Boolean

    ''' <summary>
    ''' These two fields hold the pair saved by SetData, which is reported while the control is
    ''' disabled.
    ''' </summary>
    Private myInitCheck As Boolean 'データセット時のチェック状態
    Private myInitValue As String 'データセット時の値

#End Region

#Region "プロパティ"

    Public Property CheckText() As String
        Get
            Return Me.chkData_Acs.Text
        End Get
        Set(ByVal value As String)
            Me.chkData_Acs.Text = value
        End Set
    End Property

    Public Property LabelText() As String
        Get
            Return Me.lblTitleName_Acs.Text
        End Get
        Set(ByVal value As String)
            Me.lblTitleName_Acs.Text = value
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

#Region "データセット"

    Public Sub SetData(ByVal _Checked As Boolean, ByVal _Value As String)
        Me.chkData_Acs.Checked = _Checked
        ' SelectedValue is matched against the items that InitControl loaded into the combo.
        Me.cmbData.SelectedValue = _Value

        'データセット時の値を退避
        Me.myInitCheck = _Checked
        Me.myInitValue = _Value
        Me.SetControlEnabled(_Checked)
    End Sub

#End Region

#Region "データ取得"

    Public Sub GetData(ByRef _Checked As Boolean, ByRef _Value As String)
        If Me.Enabled Then
            _Checked = Me.chkData_Acs.Checked
            ' A combo disabled by linking (box unchecked) makes GetData return the saved value,
            ' not the combo's current selection.
            If Me.cmbData.Enabled Then
                _Value = CType(Me.cmbData.SelectedValue, String)
            Else
                _Value = Me.myInitValue
            End If
        Else
            _Checked = Me.myInitCheck
            _Value = Me.myInitValue
        End If
    End Sub

#End Region

#Region "画面表示用確定出力を取得"

    Public Function GetText() As String
        If Me.Enabled Or Me.myDispSpread Then
            ' With linking on and the box unchecked, only the unchecked message is shown.
            ' Otherwise the message, item name and combo text are joined: with "ON", "Port" and
            ' "2" the result is "ON, Port=2", and with an empty item name it is "ON, 2".
            If Not Me.myDoEnableControl OrElse Me.chkData_Acs.Checked Then
                Dim ret As String
                If Me.chkData_Acs.Checked Then
                    ret = Me.myCheckedMessage
                Else
                    ret = Me.myUnCheckedMessage
                End If

                ret &= ", "

                If Me.myItemName <> "" Then
                    ret &= Me.myItemName & "="
                End If
                Return ret & Me.cmbData.Text
            Else
                Return Me.myUnCheckedMessage
            End If
        Else
            Return Me.myParameterInfo.GetNoSettingMessage
        End If
    End Function

#End Region

#Region "設定ファイル用設定値出力を取得"

    Public Function CreateValueList(ByVal _Checked As Boolean, ByVal _Value As String) As String
        ' Boolean and String concatenation gives, for example, "True,2". With linking on and the
        ' flag False, only "False" is written and the value is dropped.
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

    ''' <summary>
    ''' Unlike GetData, this reads the combo's SelectedValue even when the combo is disabled. With
    ''' linking on, that case is unchecked, so CreateValueList drops the value anyway.
    ''' </summary>
    Public Function GetValue() As String
        If Me.Enabled Then
            'データが確定された場合の出力値
            Return CreateValueList(Me.chkData_Acs.Checked, CType(Me.cmbData.SelectedValue, String))
        Else
            'データ確定がされなかった場合の出力値
            Return CreateValueList(Me.myInitCheck, Me.myInitValue)
        End If
    End Function

#End Region

#Region "値変更イベント"

    Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Private Sub chkData_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkData_Acs.CheckedChanged
        Call Me.SetControlEnabled(Me.chkData_Acs.Checked)

        RaiseEvent DataChanged(Me, e)
    End Sub

    ''' <summary>
    ''' This handler is attached with AddHandler at the end of InitControl, not by Handles.
    ''' </summary>
    Private Sub cmbData_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent DataChanged(Me, e)
    End Sub

    ''' <summary>
    ''' Without linking, the label and combo stay as they are whatever the check state.
    ''' </summary>
    Private Sub SetControlEnabled(ByVal blnEnabled As Boolean)
        If Me.myDoEnableControl Then
            Me.lblTitleName_Acs.Enabled = blnEnabled
            Me.cmbData.Enabled = blnEnabled
        End If
    End Sub

#End Region

#Region "表示用リソース一覧からメッセージを取得(簡易コントロール設定)"

    Public Sub InitControl(ByVal objDefineItem As Define.Objects.Defines.Parameter.CDefineItem, ByVal aryComboList As ArrayList, ByRef objToolTip As System.Windows.Forms.ToolTip, ByVal objParameterInfo As CParameterInfo, ByVal strChecked As String, ByVal strUnChecked As String, ByVal strItemName As String, ByVal blnDoEnableControl As Boolean, Optional ByVal blnDispSpread As Boolean = True)
        Call Library.CFormUtility.SetComboBoxItem(Me.cmbData, aryComboList)

        Me.myParameterInfo = objParameterInfo
        Me.myCheckedMessage = strChecked
        Me.myUnCheckedMessage = strUnChecked
        Me.myItemName = strItemName
        Me.myDoEnableControl = blnDoEnableControl
        Me.myDispSpread = blnDispSpread

        Call UserComponent.CCheckBox.InitControl(Me.chkData_Acs, objToolTip)
        Call UserComponent.CComboBox.InitControl(objDefineItem, Me.cmbData, Me.lblTitleName_Acs, objToolTip)
        ' The handler is attached only after the combo list is loaded, so changes made while
        ' loading are not passed on as DataChanged.
        AddHandler Me.cmbData.SelectedValueChanged, AddressOf Me.cmbData_SelectedValueChanged

    End Sub

#End Region

End Class
End Namespace
