' Provides a labelled text field for one setting that remembers the value it was loaded with.
' SetData fills the box and stores that value. GetData and GetValue return the typed text while
' the control is enabled and the stored value otherwise. GetText formats a name=value line or the
' no-setting message. InitControl must run after the title label is set and before GetText, since
' it captures the title name and the parameter info that GetText uses.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent

Namespace GUI.MdiChild.AuthSetting.UserControl
Public Class UCtlText

    ''' <summary>Delegate for data changed event.</summary>
    Public Delegate Sub DataChangedEventHandler(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>Occures when the user has modified a property. </summary>
    Public Event DataChanged As DataChangedEventHandler

    ''' <summary>
    ''' Gets or sets the Title-text.
    ''' </summary>
    Public Property TitleText() As String
        Get
            Return Me.lblTitle.Text
        End Get
        Set(ByVal value As String)
            Me.lblTitle.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Help-text.
    ''' </summary>
    Public Property HelpText() As String
        Get
            Return Me.lblDetail.Text
        End Get
        Set(ByVal value As String)
            Me.lblDetail.Text = value
        End Set
    End Property
    ''' <summary>パラメータ情報</summary>
    Private myParameterInfo As CParameterInfo

    ''' <summary>覚えている元の設定</summary>
    Private myOriginalValue As String
    ''' <summary>オリジナルのタイトル名</summary>
    Private myTitleText As String
    ''' <summary>
    ''' データを設定します。
    ''' </summary>
    ''' <param name="_Value">設定する値</param>
    ''' <param name="_Enabled">設定を変更できるかどうか</param>
    Public Sub SetData(ByVal _Value As String, ByVal _Enabled As Boolean)
        Me.Enabled = _Enabled
        ' Assigning the text can run txtData_TextChanged, so listeners may see DataChanged while
        ' data is being loaded.
        Me.txtData.Text = _Value

        '有効無効に関係なく設定値を記憶
        Me.myOriginalValue = _Value

    End Sub

    ''' <summary>
    ''' データを取得します。
    ''' </summary>
    ''' <param name="_Value">取得した値</param>
    Public Sub GetData(ByRef _Value As String)

        ' A disabled control never exposes user edits; it returns the value from the last SetData
        ' instead.
        If Me.Enabled Then
            _Value = Me.txtData.Text
        Else
            _Value = Me.myOriginalValue
        End If

    End Sub

    ''' <summary>
    ''' 設定項目の情報を文字列で取得します.
    ''' </summary>
    ''' <returns>設定項目の情報を文字列</returns>
    Public Function GetText() As String

        Dim strResult As String = ""

        'enabled確認
        If Me.Enabled Then


            ' myTitleText is captured in InitControl, so a TitleText set afterwards does not
            ' change this prefix; an item name of Port with text 80 gives "Port=80".
            strResult = Me.myTitleText & "=" & Me.txtData.Text


        Else
            strResult = Me.myParameterInfo.GetNoSettingMessage
        End If

        Return strResult

    End Function

    ''' <summary>
    ''' 設定されている値を返します。
    ''' </summary>
    ''' <returns>設定されている値</returns>
    Public Function GetValue() As String
        'enabled確認
        If Me.Enabled Then
            ' Unlike GetText, this returns the bare value without a title, and it falls back to
            ' the loaded value when disabled.
            Return Me.txtData.Text
        Else
            Return Me.myOriginalValue
        End If

    End Function

    ''' <summary>
    ''' データ変更時に通知を行います。
    ''' </summary>
    Private Sub txtData_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtData.TextChanged

        RaiseEvent DataChanged(Me, e)

    End Sub

    ''' <summary>
    ''' 操作を初期化します。
    ''' </summary>
    Public Sub InitControl(ByVal objDefineItem As Parameter.CDefineItem, _
                     ByVal objTextBoxType As PsaInputText.ControlType, _
                     ByRef objLabelNecessary As Label, _
                     ByRef objToolTip As System.Windows.Forms.ToolTip, _
                     ByVal objParameterInfo As CParameterInfo)

        Me.myParameterInfo = objParameterInfo

        ' Derived from the label's text at this moment, so TitleText must be assigned before
        ' InitControl for GetText to use it.
        Me.myTitleText = UserComponent.CTitle.GetItemName(Me.lblTitle.Text)

        ' The text box receives the title label and the required-field label along with the item
        ' definition and input type.
        Me.txtData.InitControl(objDefineItem, _
                          objTextBoxType, _
                          Me.lblTitle, _
                          objLabelNecessary, _
                          objToolTip)

    End Sub

End Class

End Namespace
