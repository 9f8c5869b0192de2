' Wraps a size input in a titled group with an on/off check box, and treats the value "0" as the
' unset state. SetData turns an incoming string into the check box state and the input's content.
' GetData, GetValue and GetText read the value back, giving "0" or a no-setting caption whenever
' the box is unchecked. Changes from either the check box or the size input are passed on as this
' control's own DataChanged event, with the frame as sender. InitControl must run before GetText,
' because it fills in the item name used as the caption prefix.
Namespace GUI.Setting.Address.UserControl
Public Class UCtlSizeSettingFrame

#Region " 独自のコード "
    ' デリゲート
    Public Delegate Sub DataChangedEventHandler(ByVal sender As Object)

    ' イベント
    Public Event DataChanged As DataChangedEventHandler

    ' 項目名
    Private myItemName As String

    ''' <summary>
    ''' ラベルテキスト
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property LabelText() As String
        Get
            Return Me.grpTitle_Acs.Text
        End Get
        Set(ByVal Value As String)
            Me.grpTitle_Acs.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' 単位テキスト
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property UnitText() As String
        Get
            Return Me.ctlSize.UnitText
        End Get
        Set(ByVal Value As String)
            Me.ctlSize.UnitText = Value
        End Set
    End Property

    ''' <summary>
    ''' データを設定する
    ''' </summary>
    ''' <param name="strValue">設定する値</param>
    ''' <remarks></remarks>
    Public Sub SetData(ByVal strValue As String)
        ' Non-numeric input such as "abc" is replaced by "0". This keeps the CDbl below from
        ' failing and loads the setting as off.
        If Not IsNumeric(strValue) Then
            strValue = "0"
        End If
        '画面クリア
        Me.ctlSize.SetData(strValue)
        ' Zero means unset: SetData("0") unchecks the box and SetData("12.5") checks it.
        If CDbl(strValue) = 0 Then
            Me.chkSetting_Acs.Checked = False
        Else
            Me.chkSetting_Acs.Checked = True
        End If
        ' Changing Checked already runs the CheckedChanged handler, which also raises DataChanged.
        ' That handler does not fire when the state stays the same, so the enabled state is synced
        ' here explicitly.
        Me.SetEnabled()
    End Sub

    ''' <summary>
    ''' コントロールのEnabledを切り替える
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetEnabled()
        Me.ctlSize.Enabled = Me.chkSetting_Acs.Checked
    End Sub

    ''' <summary>
    ''' 設定値が返る！！
    ''' </summary>
    ''' <param name="strValue">設定値</param>
    ''' <remarks></remarks>
    Public Sub GetData(ByRef strValue As String)
        ' An unchecked box reports "0", whatever the disabled size input still holds.
        If Me.chkSetting_Acs.Checked = False Then
            strValue = "0"
        Else
            Me.ctlSize.GetData(strValue)
        End If
    End Sub

    ''' <summary>
    ''' 設定値テキストの作成
    ''' </summary>
    ''' <param name="_Setting">設定ON/OFF</param>
    ''' <param name="_Value">値</param>
    ''' <returns>文字列</returns>
    ''' <remarks></remarks>
    Public Function CreateValueList(ByVal _Setting As Boolean, ByVal _Value As String) As String
        If _Setting = False Then
            Return "0"
        End If
        ' Checked but non-numeric text also falls back to "0", so the result is always "0" or
        ' numeric text.
        If IsNumeric(_Value) Then
            Return _Value
        End If
        Return "0"
    End Function

    ''' <summary>
    ''' 設定値テキストを返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetValue() As String
        Return Me.CreateValueList(Me.chkSetting_Acs.Checked, Me.ctlSize.GetValue)
    End Function

    ''' <summary>
    ''' 画面表示テキストを返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetText(ByVal strNoSettingText As String) As String
        ' Returns the item name, a colon and the given no-setting text when the value is zero or
        ' the box is unchecked. Only a checked, non-zero value shows the size input's own text.
        If CDbl(Me.ctlSize.GetValue) = 0 Then
            Return myItemName + ":" + strNoSettingText
        End If
        If Me.chkSetting_Acs.Checked = False Then
            Return myItemName + ":" + strNoSettingText
        End If
        Return Me.ctlSize.GetText()
    End Function

    ''' <summary>
    ''' コントロールの初期化を行う
    ''' </summary>
    ''' <param name="objDefineItem">定義ファイル</param>
    ''' <param name="strResource">タイトル</param>
    ''' <param name="enmUnitType">単位系</param>
    ''' <remarks></remarks>
    Public Sub InitControl(ByVal objDefineItem As Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem, _
                           ByVal strResource As String, _
                           ByVal enmUnitType As DataObject.Device.Common.CEnumDefine.UnitType, _
                           ByVal enmNumericType As DataObject.Device.Common.CEnumDefine.NumericType)
        ' The group box caption is passed to the size input as it stands, so LabelText must be set
        ' before this call for the input to see it. The item name is looked up separately from the
        ' resource key.
        Me.ctlSize.InitControl(objDefineItem, strResource, enmUnitType, Me.grpTitle_Acs.Text, enmNumericType)
        Me.myItemName = Library.CResource.GetResource(strResource, "", "")
    End Sub


#Region " ctlSize "
    ''' <summary>
    ''' データが変更された
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <remarks></remarks>
    Private Sub ctlSize_DataChanged(ByVal sender As System.Object) Handles ctlSize.DataChanged
        ' Re-raised with the frame as sender, so listeners see this control rather than the inner
        ' input.
        RaiseEvent DataChanged(Me)
    End Sub
#End Region

#Region " チェックボックス "
    ''' <summary>
    ''' チェックボックス変更処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkSetting_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSetting_Acs.CheckedChanged
        Me.SetEnabled()
        RaiseEvent DataChanged(Me)
    End Sub
#End Region

#End Region

End Class
End Namespace
