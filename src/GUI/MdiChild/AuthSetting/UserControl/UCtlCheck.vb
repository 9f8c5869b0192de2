' Wraps one check box whose state feeds the settings screen. SetData loads the value and remembers
' it. While the control is disabled, GetData and GetValue return that remembered value instead of
' the box's state, and GetText returns the no-setting message. InitControl must run before GetText
' is called on a disabled control, because that path reads myParameterInfo.
Imports System.Windows.Forms
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.CCheckBox
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent

Namespace GUI.MdiChild.AuthSetting.UserControl
''' <summary>
''' WidnowsAuth BASIC認証 認証ミックス チェックボックスUserControl
''' </summary>
''' <remarks></remarks>
Public Class UCtlCheck

#Region " Propaty "

    Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Property TitleText() As String
        Get
            Return chkData_Acs.Text
        End Get
        Set(ByVal Value As String)
            chkData_Acs.Text = Value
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

#End Region

#Region " Member Field "

    Private myParameterInfo As CParameterInfo
    Private myOriginalCheck As Boolean

#End Region

#Region " Public Method "

    Public Sub SetData( _
        ByVal _Checked As Boolean, _
        ByVal _Enabled As Boolean)

        Enabled = _Enabled
        ' Setting Checked raises CheckedChanged when the value differs from the current state, so
        ' DataChanged can fire during loading.
        chkData_Acs.Checked = _Checked

        '元のデータを覚えておく
        myOriginalCheck = _Checked

    End Sub


    Public Sub GetData(ByRef _Checked As Boolean)

        'コントロールがOFFの場合
        If (Enabled) Then
            _Checked = chkData_Acs.Checked
        Else
            ' A disabled box reports the value from the last SetData call, even if Checked changed
            ' since.
            _Checked = myOriginalCheck
        End If

    End Sub


    Public Function GetText( _
        ByVal _CheckedValue As String, _
        ByVal _UnCheckedValue As String) As String

        Dim text As String = ""
        If (Me.Enabled) Then
            If (chkData_Acs.Checked = True) Then
                text = _CheckedValue
            Else
                text = _UnCheckedValue
            End If
        Else
            text = myParameterInfo.GetNoSettingMessage
        End If
        Return text

    End Function


    ''' <summary>
    ''' CStr on a Boolean gives "True" or "False".
    ''' </summary>
    Public Function GetValue() As String
        If (Me.Enabled) Then
            Return CStr(chkData_Acs.Checked)
        Else
            Return CStr(myOriginalCheck)
        End If
    End Function

    ''' <summary>
    ''' コントロールの初期化
    ''' </summary>
    ''' <param name="objToolTip"></param>
    ''' <remarks></remarks>
    Public Sub InitControl(ByRef objToolTip As ToolTip, ByVal objParameterInfo As CParameterInfo)
        myParameterInfo = objParameterInfo
        CCheckBox.InitControl(chkData_Acs, objToolTip)
    End Sub

#End Region

#Region " Private Method "

    ''' <summary>
    ''' Fires on every change of Checked, including the change made by SetData.
    ''' </summary>
    Private Sub chkData_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkData_Acs.CheckedChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

#End Region

End Class
End Namespace
