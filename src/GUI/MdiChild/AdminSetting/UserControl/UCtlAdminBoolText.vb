' Shows a boolean parameter as one of two fixed texts in a read-only text box. SetData picks the
' on or off text and remembers the value. GetData reads the value back from the shown text while
' the control is enabled, and returns the remembered value when it is not. GetText gives the text
' for the confirmation display, and GetValue gives the setting-file string. SetData relies on the
' messages that InitControl stores, so InitControl should be called first.
Namespace GUI.MdiChild.AdminSetting.UserControl
Public Class UCtlAdminBoolText

#Region "メンバー"

    Private myParameterInfo As CParameterInfo
    Private myOriginalValue As Boolean
    Private myDispSpread As Boolean
    Private myOnMessage As String
    Private myOffMessage As String

#End Region

#Region "プロパティ"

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

#End Region

    Public Sub SetData(ByVal _Value As Boolean)
        If _Value Then
            Me.txtData.Text = Me.myOnMessage
        Else
            Me.txtData.Text = Me.myOffMessage
        End If
        Me.myOriginalValue = _Value
    End Sub

    Public Sub GetData(ByRef _Value As Boolean)
        If Me.Enabled Then
            ' Only an exact match with the on text gives True, and any other text, including the
            ' off text, gives False.
            If Me.txtData.Text = Me.myOnMessage Then
                _Value = True
            Else
                _Value = False
            End If
        Else
            ' A disabled control ignores its text and reports the value from the last SetData.
            _Value = Me.myOriginalValue
        End If
    End Sub

#Region "画面表示用確定出力を取得"

    Public Function GetText() As String
        Dim ret As String = ""

        ' The shown text is used when the control is enabled or when display spreading was
        ' requested in InitControl, and otherwise the parameter's no-setting message is used.
        If Me.Enabled Or Me.myDispSpread Then
            ret = Me.txtData.Text
        Else
            ret = Me.myParameterInfo.GetNoSettingMessage
        End If

        Return ret

    End Function

#End Region

#Region "設定ファイル用設定値出力を取得"

    Public Function GetValue() As String
        ' Always reports the last SetData value as "True" or "False", whatever the text box holds.
        Return Me.myOriginalValue.ToString()
    End Function

#End Region

#Region "表示用リソース一覧からメッセージを取得(簡易コントロール設定)"

    Public Sub InitControl(ByVal objDefineItem As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem, ByVal strOnMessage As String, ByVal strOffMessage As String, ByVal objParameterInfo As CParameterInfo, ByVal blnReadOnly As Boolean, ByVal blnDispSpread As Boolean)

        Me.myParameterInfo = objParameterInfo
        Me.myDispSpread = blnDispSpread
        Me.myOnMessage = strOnMessage
        Me.myOffMessage = strOffMessage

        '@@@20100521 メモ帳化
        Me.txtData.txtData.ReadOnly = True

        ' The inner text box has just been made read-only, so its text changes only through
        ' SetData.
        Me.txtData.InitControl(objDefineItem, DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText.ControlType.All, Me.lblTitle_Acs, Nothing, Nothing)

    End Sub

#End Region

End Class
End Namespace
