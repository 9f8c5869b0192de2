' A user control for editing a binding direction made of one checkbox and three radio buttons
' (Left, Top, Right). While the checkbox is checked, the radios are disabled. InitControl must run
' before SetData, because SetData applies label texts that InitControl loads, and GetText uses the
' parameter info that InitControl stores. GetValue turns the current state into "True" or
' "False,<direction>". Any change to the checkbox or a radio raises DataChanged.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.UserControl.AbstractSetting
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Common

Namespace GUI.Setting.Address.UserControl
Public Class UCtlDetailBindDirection

#Region "定数"
    ''' <summary>
    ''' Only Right has a named constant; Left and Top are written as literals in both the getter and
    ''' the setter.
    ''' </summary>
    Public Const Bind_Right As String = "Right"
#End Region

#Region "イベント"
    'イベント定義
    Public Delegate Sub DataChangedEventHandler(sender As Object, e As EventArgs)
    Public Event DataChanged As DataChangedEventHandler
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' The getter checks Left, then Top, then Right. If none is checked it returns the direction
    ''' last passed to SetData, so an unrecognized value such as "Bottom" comes back unchanged. The
    ''' setter clears all three radios for any unrecognized value.
    ''' </summary>
    Private Property BindDirection() As String
        Get
            If rdoLeft_Acs.Checked Then Return "Left"
            If rdoTop_Acs.Checked Then Return "Top"
            If rdoRight_Acs.Checked Then Return UCtlDetailBindDirection.Bind_Right
            Return myOriginalDirection
        End Get
        Set(value As String)
            Select Case value
                Case "Left" : rdoLeft_Acs.Checked = True
                Case "Top" : rdoTop_Acs.Checked = True
                Case UCtlDetailBindDirection.Bind_Right : rdoRight_Acs.Checked = True
                Case Else
                    rdoLeft_Acs.Checked = False
                    rdoTop_Acs.Checked = False
                    rdoRight_Acs.Checked = False
            End Select
        End Set
    End Property
#End Region

#Region "メンバー"
    Private myOriginalAutoSetting As Boolean
    ''' <summary>
    ''' This is the getter's fallback when no radio is checked.
    ''' </summary>
    Private myOriginalDirection As String
    Private myParameterInfo As CParameterInfo

    Private myTextTop As String
    Private myTextLeft As String
    Private myTextRight As String
    Private myTextTopBottom As String
    Private myTextLeftRight As String

    ''' <summary>
    ''' This selects the label set in SetData and is passed to GetBindDirectionName in GetText.
    ''' </summary>
    Private mySendGroupType As DataObject.Device.Common.CEnumDefine.SendGroupType
#End Region

#Region "コンストラクタ"
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
#End Region

#Region "クラスメソッド（publicメソッド）"
    '（画面）
    Public Sub SetData(ByVal _Checked As Boolean, ByVal _BindDirection As String,
                       ByVal _SendGroupType As DataObject.Device.Common.CEnumDefine.SendGroupType)
        'データを保持
        myOriginalAutoSetting = _Checked
        myOriginalDirection = _BindDirection
        'チェックボックス
        Me.chkEnabled_Acs.Checked = _Checked
        'とじ方向をセット
        Me.BindDirection = _BindDirection
        '表示するテキストを変更
        mySendGroupType = _SendGroupType

        ' Group A uses the three single-direction labels. Group L relabels Top and Left as paired
        ' directions and hides Right. Any other group leaves the labels as they are.
        Select Case mySendGroupType
            Case DataObject.Device.Common.CEnumDefine.SendGroupType.A
                Me.rdoTop_Acs.Text = myTextTop
                Me.rdoLeft_Acs.Text = myTextLeft
                Me.rdoRight_Acs.Text = myTextRight
            Case DataObject.Device.Common.CEnumDefine.SendGroupType.L
                Me.rdoTop_Acs.Text = myTextTopBottom
                Me.rdoLeft_Acs.Text = myTextLeftRight
                Me.rdoRight_Acs.Visible = False
        End Select

        ' Setting the checkbox and radios above already raises their CheckedChanged handlers, so
        ' DataChanged can fire while SetData is running.
        SetControlEnabled(_Checked)
    End Sub
    ''' <summary>
    ''' _BindDirection is written only when the checkbox is unchecked; otherwise the caller's
    ''' variable keeps its earlier value. _Enabled is always the inverse of _Checked.
    ''' </summary>
    Public Sub GetData(ByRef _Checked As Boolean, ByRef _BindDirection As String, ByRef _Enabled As Boolean)
        _Checked = Me.chkEnabled_Acs.Checked
        If Me.chkEnabled_Acs.Checked = False Then
            _BindDirection = Me.BindDirection
        End If
        _Enabled = Not (_Checked)
    End Sub
    ''' <summary>
    ''' When the checkbox is checked, the caller's text is returned as is. Otherwise the direction's
    ''' display name comes from the parameter info set by InitControl.
    ''' </summary>
    Public Function GetText(ByVal _CheckedValue As String) As String
        If chkEnabled_Acs.Checked = True Then
            Return _CheckedValue
        Else
            Return myParameterInfo.GetBindDirectionName(Me.BindDirection, mySendGroupType)
        End If
    End Function
    ''' <summary>
    ''' For example, (True, "Top") gives "True", because the direction is dropped, and (False,
    ''' "Top") gives "False,Top".
    ''' </summary>
    Public Function CreateValueList(ByVal _CheckedValue As Boolean, ByVal _BindDirection As String) As String
        If _CheckedValue Then
            Return CStr(_CheckedValue)
        Else
            Return CStr(_CheckedValue) & "," & _BindDirection
        End If
    End Function
    Public Function GetValue() As String
        Return CreateValueList(chkEnabled_Acs.Checked, Me.BindDirection)
    End Function
    ''' <summary>
    ''' The argument is the checkbox state, so the radios are enabled only when it is False.
    ''' </summary>
    Private Sub SetControlEnabled(ByVal blnEnabled As Boolean)
        Me.rdoTop_Acs.Enabled = Not blnEnabled
        Me.rdoLeft_Acs.Enabled = Not blnEnabled
        Me.rdoRight_Acs.Enabled = Not blnEnabled
    End Sub

    Public Sub InitControl(ByRef objToolTip As System.Windows.Forms.ToolTip, objParameterInfo As CParameterInfo)
        myParameterInfo = objParameterInfo
        'ツールチップ設定
        GUI.UserComponent.CCheckBox.InitControl(chkEnabled_Acs, objToolTip)
        'テキストリソースを取得
        Dim _objectName As String = "GUI.Setting.Address.ProgramKey.Detail.FScanSetting.pnlMain.pnlSetting.ctlBindDirection.pnlSetting."
        myTextTop = CResource.GetResource(_objectName & "rdoTop_Acs", "", "")
        myTextLeft = CResource.GetResource(_objectName & "rdoLeft_Acs", "", "")
        myTextRight = CResource.GetResource(_objectName & "rdoRight_Acs", "", "")
        myTextTopBottom = CResource.GetResource(_objectName & "rdoTopBottom_Acs", "", "")
        myTextLeftRight = CResource.GetResource(_objectName & "rdoLeftRight_Acs", "", "")
    End Sub
#End Region

#Region "イベントメソッド"
    ''' <summary>
    ''' Every handler re-applies the enabled state and then raises DataChanged. Switching radios
    ''' raises CheckedChanged on both the old and the new radio, so DataChanged fires twice for one
    ''' switch.
    ''' </summary>
    Private Sub chkEnabled_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnabled_Acs.CheckedChanged
        SetControlEnabled(chkEnabled_Acs.Checked)
        RaiseEvent DataChanged(Me, e)
    End Sub
    Private Sub rdoRight_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoRight_Acs.CheckedChanged
        SetControlEnabled(chkEnabled_Acs.Checked)
        RaiseEvent DataChanged(Me, e)
    End Sub
    Private Sub rdoLeft_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoLeft_Acs.CheckedChanged
        SetControlEnabled(chkEnabled_Acs.Checked)
        RaiseEvent DataChanged(Me, e)
    End Sub
    Private Sub rdoTop_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoTop_Acs.CheckedChanged
        SetControlEnabled(chkEnabled_Acs.Checked)
        RaiseEvent DataChanged(Me, e)
    End Sub
#End Region

End Class
End Namespace
