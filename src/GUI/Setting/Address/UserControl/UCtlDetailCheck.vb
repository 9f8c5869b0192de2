' Wraps a single check box with a caption and a help label so a settings screen can load, read and
' show one on/off value. SetData and GetData move the Boolean in and out, and GetText and GetValue
' turn it into text. Any change of the check state, including one made by SetData, is passed on to
' the host as DataChanged.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent

Namespace GUI.Setting.Address.UserControl
Public Class UCtlDetailCheck
    ''' <summary>
    ''' 表示項目内容
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TitleText() As String
        Get
            Return Me.chkData_Acs.Text
        End Get
        Set(ByVal Value As String)
            Me.chkData_Acs.Text = Value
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

    Public Sub SetData(ByVal _Checked As Boolean)
        Me.chkData_Acs.Checked = _Checked
    End Sub

    Public Sub GetData(ByRef _Checked As Boolean)
        _Checked = Me.chkData_Acs.Checked
    End Sub

    ''' <summary>
    ''' Returns whichever caller-supplied string matches the check state; for example, GetText("On",
    ''' "Off") gives "Off" when unchecked.
    ''' </summary>
    Public Function GetText(ByVal _CheckedValue As String, ByVal _UnCheckedValue As String) As String
        If Me.chkData_Acs.Checked = True Then
            Return _CheckedValue
        End If

        Return _UnCheckedValue
    End Function

    ''' <summary>
    ''' The Boolean is converted to String implicitly, so the result is "True" or "False".
    ''' </summary>
    Public Function GetValue() As String
        Return Me.chkData_Acs.Checked
    End Function

    ''' <summary>
    ''' チェックボックス変更イベント
    ''' </summary>
    ''' <remarks></remarks>
    Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Private Sub chkData_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkData_Acs.CheckedChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

    Public Sub InitControl(ByRef objToolTip As ToolTip)
        CCheckBox.InitControl(Me.chkData_Acs, objToolTip)
    End Sub
End Class
End Namespace
