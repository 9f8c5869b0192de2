' Shows one admin setting as a check box paired with a free text entry, and carries the pair in
' and out of the settings screen. InitControl must run first: it stores the messages, unit name
' and flags that SetData, GetText, CreateValueList and SetControlEnabled read, and it configures
' the entry with the definition item's Max and Min divided by 100. SetData loads a checked state
' and a value and remembers them. GetData and GetValue return the live values while the control is
' enabled and the remembered ones while it is disabled. Under myDoEnableControl, checking or
' unchecking the box greys the title label and entry in or out, and both box and text changes are
' passed on through DataChanged.
Namespace GUI.MdiChild.AdminSetting.UserControl
''' <summary>
''' ユーザコントロール(Admin 2値項目：入力あり)
''' </summary>
Public Class UCtlAdminBinaryDivision

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Raised with this control as sender when the box's checked state or the entry's text changes,
    ''' so a SetData call that changes the checked state also raises it.
    ''' </summary>
    Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)


    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' チェックテキストプロパティ（取得/設定）
    ''' 説明：チェックテキストの取得/設定を行います
    ''' </summary>
    ''' <returns></returns>	
    '''-----------------------------------------------------------------------------
    Public Property CheckText() As String
        Get
            Return Me.chkData_Acs.Text
        End Get
        Set(ByVal Value As String)
            Me.chkData_Acs.Text = Value
        End Set
    End Property

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' ラベルテキストプロパティ（取得/設定）
    ''' 説明：ラベルテキストの取得/設定を行います
    ''' </summary>
    '''-----------------------------------------------------------------------------
    Public Property LabelText() As String
        Get
            Return Me.lblTitleName_Acs.Text
        End Get
        Set(ByVal Value As String)
            Me.lblTitleName_Acs.Text = Value
        End Set
    End Property

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' ヘルプテキストプロパティ（取得/設定）
    ''' 説明：ヘルプテキストの取得/設定を行います
    ''' </summary>
    '''-----------------------------------------------------------------------------
    Public Property HelpText() As String
        Get
            Return Me.lblDetail.Text
        End Get
        Set(ByVal Value As String)
            Me.lblDetail.Text = Value
        End Set
    End Property

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' パスワード文字プロパティ（取得/設定）
    ''' 説明：パスワード文字の取得/設定を行います
    ''' </summary>
    ''' <remarks>UserComponent.PsaInputTextにてラップしています</remarks>
    '''-----------------------------------------------------------------------------
    Public Property PasswordChar() As Char
        Get
            ' GetText hides the entry text only when this is '*'; any other mask character still
            ' lets the text appear in the summary.
            Return txtItem.PasswordChar
        End Get
        Set(ByVal Value As Char)
            txtItem.PasswordChar = Value
        End Set
    End Property

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' コントロールへのデータの設定
    ''' 説明：コントロールにデータの設定を行います。
    ''' </summary>
    ''' <param name="_Checked">チェック</param>
    ''' <param name="_Value">値</param>
    '''-----------------------------------------------------------------------------
    Public Sub SetData(ByVal _Checked As Boolean, ByVal _Value As String)
        ' Changing Checked here raises CheckedChanged, which runs SetControlEnabled and raises
        ' DataChanged before the initial values below are recorded. The explicit SetControlEnabled
        ' call at the end also covers the case where the state did not change and no event fired.
        Me.chkData_Acs.Checked = _Checked
        Me.txtItem.Text = _Value

        'チェック状態の初期値を保持
        Me.myInitCheck = _Checked

        '値の初期値を保持
        Me.myInitValue = _Value

        ' コントロール初期化
        SetControlEnabled(_Checked)
    End Sub

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' コントロールよりのデータの取得
    ''' 説明：コントロールよりのデータ取得
    ''' </summary>
    ''' <param name="_Checked">チェック</param>
    ''' <param name="_Value">値</param>
    '''-----------------------------------------------------------------------------
    Public Sub GetData(ByRef _Checked As Boolean, ByRef _Value As String)
        ' Me.Enabled is this whole control's state as set by its parent, not the entry state
        ' chosen by SetControlEnabled, so an unchecked box with a greyed entry still reports the
        ' live text. Before any SetData call the disabled branch yields False and Nothing.
        If Me.Enabled Then
            _Checked = chkData_Acs.Checked
            _Value = txtItem.Text
        Else
            ' DisableとEnableの切り替えでデータを保持しない処理を実装する
            _Checked = Me.myInitCheck       ' Enable自身の非活性で、元の状態を返す
            _Value = Me.myInitValue         ' Enable自身の非活性で、元の状態を返す
        End If
    End Sub

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' データ取得テキスト情報
    ''' 説明：データ取得テキスト情報
    ''' </summary>
    '''-----------------------------------------------------------------------------
    Public Function GetText() As String
        Dim strText As String
        ' When the whole control is disabled and InitControl was given blnDispSpread False, the
        ' summary is only the parameter info's no-setting message. With the default True, a
        ' disabled control still summarises its live box and text.
        If Me.Enabled Or myDispSpread Then
            ' The entry is switched off for an unchecked box only under myDoEnableControl, and
            ' only then is the unchecked message returned alone.
            If chkData_Acs.Checked OrElse Not myDoEnableControl Then
                ' A masked entry never shows its text in the summary. The On resource string is
                ' returned when checked, else the unchecked message, and only the '*' mask is caught.
                If txtItem.PasswordChar = "*"c Then
                    If chkData_Acs.Checked Then
                        Return Library.CResource.GetResource("Function_On", "", "")
                    End If
                    Return myUnCheckedMessage
                End If
                If chkData_Acs.Checked Then
                    strText = myCheckedMessage
                Else
                    strText = myUnCheckedMessage
                End If
                ' The value part is added only for non-empty text. With checked message "On", item
                ' name "Level", text "3" and unit text u, the result is "On, Level=3u"; with empty
                ' text it is just "On", and an empty item name drops the "Level=" part.
                If txtItem.Text <> "" Then
                    strText = strText & ", "
                    If myItemName <> "" Then
                        strText = strText & myItemName & "="
                    End If
                    strText = strText & txtItem.Text & myUnitName
                End If
                Return strText
            Else
                ' An unchecked box under myDoEnableControl reports the unchecked message alone.
                Return myUnCheckedMessage
            End If
        Else
            Return myParameterInfo.GetNoSettingMessage()
        End If
    End Function

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' 内部データ生成
    ''' 説明：内部データ生成
    ''' </summary>
    ''' <param name="_Checked">チェック</param>
    ''' <param name="_Value">値</param>
    ''' <returns></returns>
    '''-----------------------------------------------------------------------------
    Public Function CreateValueList(ByVal _Checked As Boolean, ByVal _Value As String) As String
        ' Serialises as the Boolean's text, then the value. Checked with "12" gives "True,12".
        ' Under myDoEnableControl an unchecked box drops the value and gives just "False"; without
        ' it, the result is "False,12". VB's string conversion turns the Boolean into "True" or
        ' "False".
        If myDoEnableControl Then
            If _Checked Then
                Return _Checked & "," & _Value
            Else
                Return _Checked
            End If
        Else
            Return _Checked & "," & _Value
        End If
    End Function

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' 内部データ取得
    ''' 説明：内部データ取得
    ''' </summary>
    ''' <returns></returns>
    '''-----------------------------------------------------------------------------
    Public Function GetValue() As String
        ' Uses the same Me.Enabled test as GetData, so both report the same pair of values for the
        ' same state.
        If Me.Enabled Then
            Return CreateValueList(chkData_Acs.Checked, txtItem.Text)
        Else
            ' DisableとEnableの切り替えでデータを保持しない処理を実装する
            '　Enable自身の非活性で、元の状態を返す
            Return CreateValueList(myInitCheck, myInitValue)
        End If

    End Function

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' コントロール有効/無効設定（専用）
    ''' 説明：コントロール有効/無効設定を行います
    ''' </summary>
    ''' <param name="blnEnabled">有効/無効フラグ</param>
    '''-----------------------------------------------------------------------------
    Private Sub SetControlEnabled(ByVal blnEnabled As Boolean)
        ' When InitControl was given blnDoEnableControl False, or before InitControl has set the
        ' flag, this leaves the label and entry as they are whatever the box state. Only the inner
        ' TextControl of txtItem is disabled, not txtItem itself.
        If myDoEnableControl Then
            Me.lblTitleName_Acs.Enabled = blnEnabled
            Me.txtItem.TextControl.Enabled = blnEnabled
        End If

    End Sub

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' データ変更 - チェックボックス
    ''' 説明：データが変更された際に、親FORMに通知 - チェックボックス
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">System.EventArgs</param>
    '''-----------------------------------------------------------------------------
    Private Sub chkData_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkData_Acs.CheckedChanged
        'コントロール状態の設定
        SetControlEnabled(chkData_Acs.Checked)

        'データの変更を通知
        RaiseEvent DataChanged(Me, e)
    End Sub

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' データ変更 - テキストボックス
    ''' 説明：データが変更された際に、親FORMに通知 - テキストボックス
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">System.EventArgs</param>
    '''-----------------------------------------------------------------------------
    Private Sub txtData_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtItem.TextChanged
        'データの変更を通知
        RaiseEvent DataChanged(Me, e)
    End Sub

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' 初期化
    ''' 説明：コントロールの初期化を行います
    ''' </summary>
    ''' <param name="objDefineItem">定義体</param>
    ''' <param name="objToolTip">ツールチップ</param>
    '''-----------------------------------------------------------------------------
    Public Sub InitControl( _
            ByVal objDefineItem As Define.Objects.Defines.Parameter.CDefineItem, _
            ByRef objToolTip As ToolTip, _
            ByVal objParameterInfo As CParameterInfo, _
            ByVal strChecked As String, _
            ByVal strUnChecked As String, _
            ByVal strItemName As String, _
            ByVal blnDoEnableControl As Boolean, _
            Optional ByVal blnDispSpread As Boolean = True _
    )
        Dim objDefineItemCopy As Define.Objects.Defines.Parameter.CDefineItem

        ' ディープコピー
        objDefineItemCopy = objDefineItem.Copy

        ' Max and Min are divided by 100 on the copy before it configures the entry: Max "250"
        ' becomes "2.5" and Min "0" stays "0". CInt throws on non-numeric text and rounds a
        ' fractional value before the division.
        With objDefineItemCopy
            .Max = CStr(CInt(.Max) / 100)
            .Min = CStr(CInt(.Min) / 100)
        End With

        ' These fields feed GetText, CreateValueList and SetControlEnabled, so SetData and those
        ' methods should only be called after this.
        myParameterInfo = objParameterInfo
        myCheckedMessage = strChecked
        myUnCheckedMessage = strUnChecked
        myItemName = strItemName
        ' The unit text is read from the resource "BinaryDivision_Unit" and appended right after
        ' the value in GetText, with no separator.
        myUnitName = Library.CResource.GetResource("BinaryDivision_Unit", "", "")
        myDoEnableControl = blnDoEnableControl
        myDispSpread = blnDispSpread

        'ラベル名設定:(右詰･複数行対応) 
        '必要なら後でをアフターチェックを行う
        UserComponent.CCheckBox.InitControl(Me.chkData_Acs, objToolTip)
        ' The entry receives the scaled copy, not objDefineItem, together with the title label and
        ' tooltip.
        txtItem.InitControl(objDefineItemCopy, UserComponent.PsaInputText.ControlType.AdminBinaryDivision, Me.lblTitleName_Acs, Nothing, objToolTip)

    End Sub

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' 内部データ保持（チェック）
    ''' 説明：内部データ保持（チェック）
    ''' </summary>
    ''' <remarks></remarks>
    '''-----------------------------------------------------------------------------
    Private myInitCheck As Boolean

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' 内部データ保持（値）
    ''' 説明：内部データ保持（値）
    ''' </summary>
    ''' <remarks></remarks>
    '''-----------------------------------------------------------------------------
    Private myInitValue As String

    ''' <summary>パラメータ情報</summary>
    Private myParameterInfo As CParameterInfo
    ''' <summary>チェック時のメッセージ</summary>
    Private myCheckedMessage As String
    ''' <summary>アンチェック時のメッセージ</summary>
    Private myUnCheckedMessage As String
    ''' <summary>付加情報名称</summary>
    Private myItemName As String
    ''' <summary>単位名称</summary>
    Private myUnitName As String
    ''' <summary>コントロール有効/無効を行うフラグ</summary>
    Private myDoEnableControl As Boolean
    ''' <summary>非表示項目を表示するフラグ</summary>
    Private myDispSpread As Boolean

End Class
End Namespace
