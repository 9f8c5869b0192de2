' A user control for entering an IP address range as two text boxes, "from" and "till", each with
' its own title label. A host calls InitControl first to store the parameter info and display flag
' and to set up each box. It then moves values in and out with SetData and GetData. GetText builds
' the display string and GetValue builds the comma-joined API string, while every text edit is
' passed on as one DataChanged event raised by this control.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent

Namespace GUI.MdiChild.AdminSetting.UserControl
Public Class UCtlAdminIpRangeSetting

    '-------------------------------------------------------------------------------
    'イベントのレイズ
    '-------------------------------------------------------------------------------
    Public Event DataChanged(ByVal sender As Object, ByVal e As EventArgs)

    Private myParameterInfo As CParameterInfo
    ''' <summary>
    ''' When True, GetText shows the range even while the control is disabled. InitControl sets it
    ''' and defaults it to True.
    ''' </summary>
    Private myDispSpread As Boolean

    ''' <summary>
    ''' Initialize
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' 2011.03.01  created
    ''' </history>
    Private Sub myInit()

    End Sub

#Region "プロパティ"

    Public Property TitleFrom() As String
        Get
            Return lblTitleFrom_Acs.Text
        End Get
        Set(ByVal Value As String)
            lblTitleFrom_Acs.Text = Value
        End Set
    End Property

    Public Property TitleTill() As String
        Get
            Return lblTitleTill_Acs.Text
        End Get
        Set(ByVal Value As String)
            lblTitleTill_Acs.Text = Value
        End Set
    End Property

    Public Property HelpText() As String
        Get
            Return lblDetail.Text
        End Get
        Set(ByVal value As String)
            lblDetail.Text = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' データの設定
    ''' </summary>
    ''' <param name="_From">設定値</param>
    ''' <param name="_Till">設定値</param>
    ''' <remarks></remarks>
    Public Sub SetData(ByVal _From As String, ByVal _Till As String)
        txtDataFrom.Text = _From
        txtDataTill.Text = _Till
    End Sub

    ''' <summary>
    ''' データの取得
    ''' </summary>
    ''' <param name="_From">取得データ</param>
    ''' <param name="_Till">取得データ</param>
    ''' <remarks></remarks>
    Public Sub GetData(ByRef _From As String, ByRef _Till As String)
        _From = txtDataFrom.Text
        _Till = txtDataTill.Text
    End Sub

    ''' <summary>
    ''' ＧＵＩに設定された値を取得する（表示用）
    ''' </summary>
    ''' <returns>string</returns>
    ''' <remarks></remarks>
    Public Function GetText() As String

        ' 有効な場合
        If Me.Enabled Or myDispSpread Then
            Return txtDataFrom.Text & " - " & txtDataTill.Text
        Else
            ' Reached only when the control is disabled and InitControl was given False for the
            ' display flag, so the parameter info set there supplies the text.
            Return myParameterInfo.GetNoSettingMessage()
        End If

    End Function

    ''' <summary>
    ''' ＧＵＩに設定された値を取得する（API用）
    ''' </summary>
    ''' <returns>string</returns>
    ''' <remarks></remarks>
    Public Function GetValue() As String
        Return CreateValueList(txtDataFrom.Text, txtDataTill.Text)
    End Function

    ''' <summary>
    ''' 引数から設定値(Ex:1234...)を再作成する
    ''' </summary>
    ''' <param name="_From">設定値</param>
    ''' <param name="_Till">設定値</param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function CreateValueList(ByVal _From As String, ByVal _Till As String) As String
        ' Joins the two values with a comma and no trimming, so two empty inputs give ",".
        return _From & "," & _Till
    End Function

    ''' <summary>
    ''' コントロールの初期化
    ''' </summary>
    ''' <param name="objFromDefineItem">定義情報</param>
    ''' <param name="objTillDefineItem">定義情報</param>
    ''' <param name="objTextBoxType">入力できる文字種別</param>
    ''' <param name="objToolTip">tooltip</param>
    ''' <remarks></remarks>
    Public Sub InitControl(ByVal objFromDefineItem As Defines.Parameter.CDefineItem, ByVal objTillDefineItem As Defines.Parameter.CDefineItem, _
                           ByVal objTextBoxType As PsaInputText.ControlType, ByRef objToolTip As ToolTip, ByVal objParameterInfo As CParameterInfo, Optional ByVal blnDispSpread As Boolean = True)

        ' Keep this call ahead of any GetText call, because the disabled, no-display branch there
        ' reads this field.
        myParameterInfo = objParameterInfo
        myDispSpread = blnDispSpread

        ' A Nothing definition skips setting up that box only, and the "till" box is still set up
        ' independently.
        If Not objFromDefineItem Is Nothing Then
            ' Passes the matching title label and the shared tooltip, so the box is tied to its
            ' own caption.
            txtDataFrom.InitControl(objFromDefineItem, objTextBoxType, lblTitleFrom_Acs, Nothing, objToolTip)
        End If

        If Not objTillDefineItem Is Nothing Then
            txtDataTill.InitControl(objTillDefineItem, objTextBoxType, lblTitleTill_Acs, Nothing, objToolTip)
        End If

    End Sub

    Private Sub txtDataFrom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDataFrom.TextChanged
        ' Both boxes raise the same event with this control as sender, so listeners cannot tell
        ' which end changed.
        RaiseEvent DataChanged(Me, e)
    End Sub

    Private Sub txtDataTill_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDataTill.TextChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

    Private Sub btnClearSetting_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearSetting_Acs.Click
        'IP範囲 from
        txtDataFrom.Text = "0.0.0.0"
        'IP範囲 till
        txtDataTill.Text = "0.0.0.0"
    End Sub

End Class
End Namespace
