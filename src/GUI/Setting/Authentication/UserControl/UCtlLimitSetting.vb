' Edits one print limit: a "set" checkbox that enables a limit value box, plus labels for the
' default limit, the allowed range and the current counter. SetData fills the row from a CLimitBox
' and plain values, and GetData reads it back. Checking the box by hand fills in a usable limit
' and raises CheckedChanged to the host. DoSetting detaches that handler, so loading data neither
' rewrites the value nor raises the event. InitControl builds the range label and the tooltip from
' the item definition and the title text.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.CTitle

Namespace GUI.Setting.Authentication.UserControl
''' <summary>
''' 認証設定 - 印刷制限項目
''' </summary>
Public Class UCtlLimitSetting

#Region "イベント定義 + イベントハンドラ"

    ''' <summary>
    ''' （設定する）チェック更新イベント
    ''' </summary>
    Public Event CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

#End Region

#Region "プロパティ定義"

    ''' <summary>
    ''' タイトル
    ''' </summary>
    Public Overloads Property TitleLabel() As String
        Get
            Return Me.lblName.Text
        End Get
        Set(ByVal Value As String)
            Me.lblName.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' 設定するラベル
    ''' </summary>
    Public Property SettingLabel() As String
        Get
            Return Me.chkSetting_Acs.Text
        End Get
        Set(ByVal Value As String)
            Me.chkSetting_Acs.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' 最大数ラベル
    ''' </summary>
    Public Property MaxLabel() As String
        Get
            Return Me.lblMaxValue.Text
        End Get
        Set(ByVal Value As String)
            Me.lblMaxValue.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' 上限設定（チェック）
    ''' </summary>
    Public Property DoSetting() As Boolean
        Get
            Return Me.chkSetting_Acs.Checked
        End Get
        Set(ByVal Value As Boolean)
            ' Detaching the handler keeps this assignment from replacing the limit value with "1"
            ' or raising CheckedChanged, so the enabled state is set directly instead.
            RemoveHandler Me.chkSetting_Acs.CheckedChanged, AddressOf Me.chkSetting_Acs_CheckedChanged
            Me.chkSetting_Acs.Checked = Value
            Me.txtSettingLimitValue.Enabled = Value
            AddHandler Me.chkSetting_Acs.CheckedChanged, AddressOf Me.chkSetting_Acs_CheckedChanged
        End Set
    End Property

    ''' <summary>
    ''' 上限設定既定値
    ''' </summary>
    Public Property LimitDefaultValue() As String
        Get
            Return Me.lblLimitValue.Text
        End Get
        Set(ByVal Value As String)
            Me.lblLimitValue.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' 上限設定（設定値）
    ''' </summary>
    Public Property LimitSettingValue() As String
        Get
            Return Me.txtSettingLimitValue.Text
        End Get
        Set(ByVal Value As String)
            Me.txtSettingLimitValue.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' カウンタ値（現状値）
    ''' </summary>
    Public Property CounterValue() As String
        Get
            Return Me.lblCounterValue.Text
        End Get
        Set(ByVal Value As String)
            Me.lblCounterValue.Text = Value
        End Set
    End Property

#End Region

#Region "コントロール定義"

    ''' <summary>
    ''' フォーカスセット（上限設定）
    ''' </summary>
    Public Sub SetFocusDoSetting()

        Me.chkSetting_Acs.Focus()

    End Sub

    ''' <summary>
    ''' フォーカスセット（上限設定値）
    ''' </summary>
    Public Sub SetFocusLimitValue()

        Me.txtSettingLimitValue.Focus()

    End Sub

    ''' <summary>
    ''' チェック値更新処理
    ''' </summary>
    Private Sub chkSetting_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.txtSettingLimitValue.Enabled = Me.chkSetting_Acs.Checked

        If Me.chkSetting_Acs.Checked Then
            ' チェックONの時に上限設定値欄に数字が入っていなければ「1」を設定
            If Not IsNumeric(Me.LimitSettingValue) Then
                Me.LimitSettingValue = "1"
            End If
            ' IsNumeric accepts fractions, which are compared after rounding, so "0.4" becomes 0 and is
            ' replaced by 1. Text beyond the Integer range is compared as a Double.
            If Math.Round(CType(Me.LimitSettingValue, Double)) = 0 Then
                ' Math.Round rounds halves to even, so "0.5" also rounds to 0 and becomes "1",
                ' while "1.5" rounds to 2 and is kept as typed.
                Me.LimitSettingValue = "1"
            End If
        End If

        ' This is not raised when DoSetting changes the checkbox, because DoSetting detaches this
        ' handler first.
        RaiseEvent CheckedChanged(sender, e)

    End Sub

#End Region

#Region "獲得処理"

    ''' <summary>
    ''' 獲得処理(画面 -> 共通)
    ''' </summary>
    Public Sub GetData(ByRef blnLimitOn As Boolean, ByRef strLimitSettingValue As String, _
                       ByRef objLimitBox As Setting.Authentication.Parameter.CLimitBox)

        ' CheckBox.Checked is True for Indeterminate as well as Checked. An indeterminate row
        ' therefore reports the limit as on with whatever text the box holds, while CheckState
        ' keeps the three-way value for the caller.
        objLimitBox.CheckState = Me.chkSetting_Acs.CheckState

        blnLimitOn = Me.DoSetting

        If blnLimitOn Then
            strLimitSettingValue = Me.LimitSettingValue
        Else
            ' When the limit is off, "0" is returned in place of the box's text.
            strLimitSettingValue = "0"
        End If

    End Sub

#End Region

#Region "設定処理"

    ''' <summary>
    ''' 設定処理(共通 -> 画面）
    ''' </summary>
    Public Sub SetData(ByVal blnLimitOn As Boolean, ByVal strLimitSettingValue As String, _
                       ByVal strCounterValue As String, _
                       ByVal objLimitBox As Setting.Authentication.Parameter.CLimitBox, _
                       ByVal blnLimitDefaultOn As Boolean, ByVal strLimitDefaultValue As String)

        ' Indeterminate blanks every value and disables the box; blnLimitOn and the passed strings
        ' are ignored in this state.
        If objLimitBox.CheckState = CheckState.Indeterminate Then
            ' 不定状態
            Me.chkSetting_Acs.CheckState = CheckState.Indeterminate
            Me.LimitDefaultValue = ""
            Me.lblLimitValue.TextAlign = ContentAlignment.MiddleRight
            Me.LimitSettingValue = ""
            Me.CounterValue = ""
            ' The box is disabled after the check state is set, so it stays disabled even if the
            ' handler ran and enabled it.
            Me.txtSettingLimitValue.Enabled = False
            RemoveHandler Me.chkSetting_Acs.CheckedChanged, AddressOf Me.chkSetting_Acs_CheckedChanged
            AddHandler Me.chkSetting_Acs.CheckedChanged, AddressOf Me.chkSetting_Acs_CheckedChanged
        Else
            ' DoSetting sets the checkbox and enabled state without running the handler, so
            ' strLimitSettingValue is shown exactly as passed, even when it is empty or "0".
            Me.DoSetting = blnLimitOn

            If blnLimitDefaultOn Then
                Me.LimitDefaultValue = strLimitDefaultValue
                Me.lblLimitValue.TextAlign = ContentAlignment.MiddleRight
            Else
                ' Without a default limit, a centered "-" is shown in place of a number.
                Me.LimitDefaultValue = "-"
                Me.lblLimitValue.TextAlign = ContentAlignment.MiddleCenter
            End If

            Me.LimitSettingValue = strLimitSettingValue
            Me.CounterValue = strCounterValue
        End If

    End Sub

#End Region

#Region "初期化処理"

    ''' <summary>
    ''' 項目初期化処理用
    ''' </summary>
    Private Function GetOnlyNumericResource(ByVal objDefineItem As Defines.Parameter.CDefineItem) As String
        ' MaxLength is converted to a whole number and formatted into the Useful_OnlyNumeric
        ' resource string; a non-numeric MaxLength gives "".
        If IsNumeric(objDefineItem.MaxLength) Then
            Return String.Format(Library.CResource.GetResource("Useful_OnlyNumeric", "", ""), CType(objDefineItem.MaxLength, Integer).ToString)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' 項目初期化処理
    ''' </summary>
    Public Sub InitControl(ByVal objDefineItem As Defines.Parameter.CDefineItem, ByRef objToolTip As ToolTip)

        Dim intMaxLength As Integer

        '最大文字数の設定
        If IsNumeric(objDefineItem.MaxLength) Then
            ' A numeric MaxLength wins. Otherwise the character count of Max is used, e.g. Max
            ' "9999" allows 4 characters. With neither, the limit is 65535.
            intMaxLength = CType(objDefineItem.MaxLength, Integer)
            txtSettingLimitValue.MaxLength = intMaxLength
        ElseIf IsNumeric(objDefineItem.Max) Then
            intMaxLength = Len(objDefineItem.Max)
            txtSettingLimitValue.MaxLength = intMaxLength
        Else
            intMaxLength = 0
            txtSettingLimitValue.MaxLength = 65535
        End If

        '最大数の設定
        lblMaxValue.Text = String.Format(lblMaxValue.Text, objDefineItem.Min, objDefineItem.Max)

        '項目名取得(ToolTip用)
        Dim stritemname As String = UserComponent.CTitle.GetItemName(Me.lblName.Text)

        'ToolTip設定
        UserComponent.CTitle.DispToolTip(Me.txtSettingLimitValue, objToolTip, stritemname, Library.CResource.GetResource("ToolTipDefault_TextBox", "", ""))

        '必須項目チェック
        UserComponent.CTitle.DispNecessary(objDefineItem, Me.lblName)

    End Sub

#End Region

End Class
End Namespace
