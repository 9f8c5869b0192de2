' Edits a boolean parameter with a check box and keeps the value from the last SetData. A disabled
' control reports that saved value instead of the box state, in both GetData and GetValue. GetText
' turns the box state into the enable or disable message given to InitControl. When the control is
' disabled and display spreading is off, GetText uses the parameter's no-setting message instead.
' Every change of the check state is passed on as DataChanged, with this control as the sender.
Namespace GUI.MdiChild.AdminSetting.UserControl
Public Class UCtlAdminCheck

#Region "メンバー"

    Private myParameterInfo As CParameterInfo
    Private myEnableMessage As String
    Private myDisableMessage As String
    Private myDispSpread As Boolean
    ''' <summary>
    ''' Saved by SetData and returned by GetData and GetValue while the control is disabled.
    ''' </summary>
    Private myInitValue As Boolean 'データセット時の値

#End Region

#Region "プロパティ"

    Public Property TitleText() As String
        Get
            Return Me.chkData_Acs.Text
        End Get
        Set(ByVal value As String)
            Me.chkData_Acs.Text = value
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

    Public Sub SetData(ByVal _Value As Boolean)
        ' Setting Checked to a different state raises CheckedChanged, so SetData can also raise
        ' DataChanged.
        Me.chkData_Acs.Checked = _Value

        'データセット時の値を退避
        Me.myInitValue = _Value

    End Sub

#End Region

#Region "データ取得"

    Public Sub GetData(ByRef _Value As Boolean)
        If Me.Enabled Then
            _Value = Me.chkData_Acs.Checked
        Else
            'データセット時の値
            _Value = Me.myInitValue
        End If

    End Sub

#End Region

#Region "画面表示用確定出力を取得"

    Public Function GetText() As String
        If Me.Enabled Or Me.myDispSpread Then
            ' When the control is disabled but spreading is on, this shows the box's current
            ' state, not the saved value.
            Return Me.GetDispMessage(Me.chkData_Acs.Checked)
        Else
            Return Me.myParameterInfo.GetNoSettingMessage
        End If
    End Function

    Private Function GetDispMessage(ByVal blnEnable As Boolean) As String
        If blnEnable Then
            Return Me.myEnableMessage
        Else
            Return Me.myDisableMessage
        End If
    End Function

#End Region

#Region "設定ファイル用設定値出力を取得"

    ''' <summary>
    ''' The Boolean result is turned into the string "True" or "False" on return.
    ''' </summary>
    Public Function GetValue() As String
        If Me.Enabled Then
            'データが確定された場合の出力値
            Return Me.chkData_Acs.Checked
        Else
            'データ確定がされなかった場合の出力値
            Return Me.myInitValue
        End If
    End Function

#End Region

#Region "値変更イベント"

    Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Private Sub chkData_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkData_Acs.CheckedChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

#End Region

#Region "表示用リソース一覧からメッセージを取得(簡易コントロール設定)"

    ''' <summary>
    ''' blnDispSpread defaults to True, so a disabled control still shows its message unless the
    ''' caller turns this off.
    ''' </summary>
    Public Sub InitControl(ByVal strEnableMessage As String, _
    ByVal strDesableMessage As String, _
    ByRef objToolTip As System.Windows.Forms.ToolTip, _
    ByVal objParameterInfo As CParameterInfo, _
    Optional ByVal blnDispSpread As Boolean = True)
        Me.myEnableMessage = strEnableMessage
        Me.myDisableMessage = strDesableMessage
        Me.myParameterInfo = objParameterInfo
        Me.myDispSpread = blnDispSpread

        Call UserComponent.CCheckBox.InitControl(Me.chkData_Acs, objToolTip)

    End Sub

#End Region

End Class
End Namespace
