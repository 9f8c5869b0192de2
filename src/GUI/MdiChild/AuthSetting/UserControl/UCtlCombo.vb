' Wraps one combo box with a title and help label for a single authentication setting, and keeps
' the value loaded by SetData so that a disabled or empty selection can still report it.
' InitControl must run first: it stores the parameter info that GetText needs when the control is
' disabled, and it attaches the handler that turns SelectedValueChanged into DataChanged.
' InitCombo fills the list and SetData loads a value. GetData, GetValue or GetText then read the
' value back.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.MdiChild.AuthSetting.UserControl
Public Class UCtlCombo
    Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Property TitleText() As String
        Get
            Return Me.lblTitle_Acs.Text
        End Get
        Set(ByVal value As String)
            Me.lblTitle_Acs.Text = value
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

#Region " プライベートメンバ "
    Private myParameterInfo As CParameterInfo
    Private myOriginalSelectedValue As String   '選択値
#End Region

#Region " SetData "
    ''' <summary>
    ''' Enabled is set before the value, and the value is kept as the fallback for GetData. Once
    ''' InitControl has run, assigning SelectedValue here can raise DataChanged.
    ''' </summary>
    Public Sub SetData(ByVal _SelectedValue As String, ByVal _Enabled As Boolean)
        Me.Enabled = _Enabled
        Me.cmbData.SelectedValue = _SelectedValue
        Me.myOriginalSelectedValue = _SelectedValue
    End Sub
#End Region

#Region " GetData "
    ''' <summary>
    ''' Returns the saved value when the control is disabled or nothing is selected, so a disabled
    ''' or empty combo still hands back what SetData loaded.
    ''' </summary>
    Public Sub GetData(ByRef _SelectedValue As String)
        If Me.Enabled Then
            If Me.cmbData.SelectedValue IsNot Nothing Then
                _SelectedValue = CStr(Me.cmbData.SelectedValue)
            Else
                _SelectedValue = Me.myOriginalSelectedValue
            End If
        Else
            _SelectedValue = Me.myOriginalSelectedValue
        End If
    End Sub
#End Region

#Region " InitCombo "
    Public Sub InitCombo(ByVal _DataList As ArrayList)
        CFormUtility.SetComboBoxItem(Me.cmbData, _DataList)
    End Sub
#End Region

#Region " GetText "
    ''' <summary>
    ''' テキスト取得
    ''' </summary>
    Public Function GetText() As String
        If Me.Enabled Then
            Return Me.cmbData.Text
        End If

        ' myParameterInfo is only assigned in InitControl, so a disabled control needs InitControl
        ' to have run before this call.
        Return Me.myParameterInfo.GetNoSettingMessage()
    End Function
#End Region

#Region " GetValue "
    ''' <summary>
    ''' Unlike GetData, this ignores Enabled and has no fallback, so with no selection CStr gives
    ''' Nothing.
    ''' </summary>
    Public Function GetValue() As String
        Return CStr(Me.cmbData.SelectedValue)
    End Function
#End Region

#Region " Events "
    Private Sub cmbData_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent DataChanged(Me, e)
    End Sub
#End Region

#Region " InitControl "
    Public Sub InitControl(ByVal objDefineItem As CDefineItem, ByRef objToolTip As System.Windows.Forms.ToolTip, ByVal objParameterInfo As CParameterInfo)
        Me.myParameterInfo = objParameterInfo

        ' コントロールの初期化
        CComboBox.InitControl(objDefineItem, Me.cmbData, Me.lblTitle_Acs, objToolTip)

        ' 初期化に必要な処理
        AddHandler Me.cmbData.SelectedValueChanged, AddressOf Me.cmbData_SelectedValueChanged ' 選択値変化
    End Sub
#End Region
End Class
End Namespace
