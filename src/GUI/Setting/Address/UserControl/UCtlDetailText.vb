' Wraps a text box that has a title and a help label, and exposes its text as the setting value.
' SetData, GetData, GetText and GetValue all read or write the same txtData.Text. Every text
' change, including one made by SetData, is reported to the host as DataChanged.
Namespace GUI.Setting.Address.UserControl
Public Class UCtlDetailText

    Public Event DataChanged(ByVal sender As Object, ByVal e As EventArgs)

    ' コントロールに表示するテキストを制御するプロパティーを定義します。
    Public Property TitleText() As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal Value As String)
            lblTitle.Text = Value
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
        txtData.Text = _Value
    End Sub

    Public Sub GetData(ByRef _Value As String)
        _Value = txtData.Text
    End Sub

    Public Function GetText() As String
        Return txtData.Text
    End Function

    Public Function GetValue() As String
        ' Gives the same result as GetText, matching the GetValue method that UCtlDetailSpecial
        ' also offers.
        Return GetText()
    End Function

    Private Sub txtData_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtData.TextChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

    Public Sub InitControl(ByVal objDefineItem As Define.Objects.Defines.Parameter.CDefineItem, ByVal objTextBoxType As GUI.UserComponent.PsaInputText.ControlType, ByRef objLabelNecessary As System.Windows.Forms.Label, ByRef objToolTip As System.Windows.Forms.ToolTip)
        ' Passes the title label, the caller's required-mark label and the tooltip to the text
        ' box's own initialisation.
        txtData.InitControl(objDefineItem, objTextBoxType, lblTitle, objLabelNecessary, objToolTip)
    End Sub
End Class
End Namespace
