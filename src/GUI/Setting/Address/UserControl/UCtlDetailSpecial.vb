' Edits one address setting whose value is either the literal "None" or an item picked from a
' combo box. A check box stands for "None", and the combo is disabled while it is checked.
' SetData, GetData and GetValue all go through the private SpacialOrigin property, so the check
' state and the combo selection together hold the value. The host learns of edits through
' DataChanged, which is raised when the check box toggles or when the user commits a combo choice.
Namespace GUI.Setting.Address.UserControl
Public Class UCtlDetailSpecial

    Public Event DataChanged(ByVal sender As Object, ByVal e As EventArgs)

    ' コントロールに表示するテキストを制御するプロパティーを定義します。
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

    Public Sub SetData(ByVal _Value As String)
        SpacialOrigin = _Value
        ' Setting Checked to the value it already has fires no CheckedChanged, so the combo's
        ' enabled state is synced here explicitly.
        SetControlEnabled(chkData_Acs.Checked, Nothing)
    End Sub

    Public Sub GetData(ByRef _Value As String)
        _Value = SpacialOrigin
    End Sub
    Private Property SpacialOrigin() As String
        Get
            ' While the box is checked, the combo's selection is ignored and "None" is returned;
            ' otherwise SelectedValue is returned as a string.
            If chkData_Acs.Checked Then
                Return "None"
            End If
            Return cmbData.SelectedValue
        End Get
        Set(ByVal value As String)
            Select Case value
                Case "None"
                    ' The combo's selection is left untouched, so unchecking the box later shows
                    ' the earlier choice again.
                    chkData_Acs.Checked = True
                Case Else
                    chkData_Acs.Checked = False
                    cmbData.SelectedValue = value
            End Select
        End Set
    End Property

    Public Sub InitCombo(ByVal _DataList As ArrayList)

        Library.CFormUtility.SetComboBoxItem(cmbData, _DataList)

    End Sub

    ''' <summary>
    ''' When checked, this returns the caller's text for the "None" state; for example, GetText("-")
    ''' gives "-". Otherwise it returns the combo's displayed text, not its value.
    ''' </summary>
    Public Function GetText(ByVal _CheckedValue As String) As String
        If chkData_Acs.Checked Then
            Return _CheckedValue
        End If
        Return cmbData.Text
    End Function

    Public Function GetValue() As String
        Return SpacialOrigin
    End Function

    Private Sub chkData_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkData_Acs.CheckedChanged
        SetControlEnabled(chkData_Acs.Checked, Nothing)

        RaiseEvent DataChanged(Me, e)
    End Sub


    Private Sub cmbData_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbData.SelectionChangeCommitted
        ' SelectionChangeCommitted fires only on a user choice, so the selection made in SetData
        ' raises no DataChanged here.
        RaiseEvent DataChanged(Me, e)
    End Sub

    Private Sub SetControlEnabled(ByVal blnEnabled As Boolean, Optional ByVal objSetFocusControl As ComboBox = Nothing)

        '入力コントロールを制御する
        cmbData.Enabled = Not (blnEnabled)

        'コンポーネントを制御するフォーカスが所有である場合、設定したコントロールにフォーカスを設定する
        If objSetFocusControl IsNot Nothing Then
            If objSetFocusControl.Enabled Then
                objSetFocusControl.Focus()
            End If
        End If
    End Sub

    Public Sub InitControl(ByRef objToolTip As System.Windows.Forms.ToolTip)
        GUI.UserComponent.CCheckBox.InitControl(chkData_Acs, objToolTip)
        GUI.UserComponent.CComboBox.InitControl(Nothing, cmbData, lblTitleName_Acs, objToolTip)
    End Sub
End Class
End Namespace
