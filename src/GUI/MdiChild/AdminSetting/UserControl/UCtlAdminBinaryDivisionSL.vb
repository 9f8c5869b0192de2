' Shows one admin setting as a check box paired with a track bar, using the same data flow as the
' text-entry control. InitControl stores the messages and flags and sets the bar's range. SetData
' loads a state and a value and remembers them, and GetData, GetValue and GetText read them back.
' The definition item's Max and Min are divided by 100, rounded inward to the bar's integer range,
' and shown unrounded in the end labels. While the control is disabled, the values remembered by
' SetData are returned instead of the live ones. Box and bar changes both raise DataChanged, and
' under myDoEnableControl the box greys the bar and its labels in or out.
Namespace GUI.MdiChild.AdminSetting.UserControl
''' <summary>
''' ユーザコントロール(Admin 2値項目：トラックバー)
''' </summary>
''' <remarks></remarks>
Public Class UCtlAdminBinaryDivisionSL

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Raised with this control as sender when the box's checked state or the bar's value changes,
    ''' including changes made by SetData.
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
    ''' コントロールへのデータの設定
    ''' 説明：コントロールにデータの設定を行います。
    ''' </summary>
    ''' <param name="_Checked">チェック</param>
    ''' <param name="_Value">値</param>
    '''-----------------------------------------------------------------------------
    Public Sub SetData(ByVal _Checked As Boolean, ByVal _Value As String)
        ' Changing Checked here raises CheckedChanged, which runs SetControlEnabled and raises
        ' DataChanged before the values below are recorded.
        Me.chkData_Acs.Checked = _Checked
        ' CInt throws on non-numeric text and rounds a fraction ("2.5" gives 2, "3.5" gives 4).
        ' TrackBar throws ArgumentOutOfRangeException for a value outside Minimum..Maximum, so
        ' InitControl must set the range first and _Value must lie inside it.
        Me.trbValue.Value = CInt(_Value)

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
    ''' 説明：コントロールよりのデータ取得を行います
    ''' </summary>
    ''' <param name="_Checked">チェック</param>
    ''' <param name="_Value">値</param>
    '''-----------------------------------------------------------------------------
    Public Sub GetData(ByRef _Checked As Boolean, ByRef _Value As String)
        ' The enabled branch returns the bar's value as an integer string, while the disabled
        ' branch returns the text given to SetData unchanged: after SetData with "05", this
        ' reports "5" when enabled and "05" when disabled. Me.Enabled is this control's own state,
        ' not the bar's.
        If Me.Enabled Then
            _Checked = chkData_Acs.Checked
            _Value = trbValue.Value.ToString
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
        ' Unlike the text entry, the bar always has a value, so the ", value" part is always
        ' appended: checked message "On", item name "Level" and value 3 give "On, Level=3"
        ' followed by the unit. A disabled control given blnDispSpread False reports the
        ' no-setting message instead.
        If Me.Enabled Or myDispSpread Then
            ' The slider is switched off for an unchecked box only under myDoEnableControl, and
            ' only then is the unchecked message returned alone.
            If chkData_Acs.Checked OrElse Not myDoEnableControl Then
                If chkData_Acs.Checked Then
                    strText = myCheckedMessage
                Else
                    strText = myUnCheckedMessage
                End If
                strText = strText & ", "
                If myItemName <> "" Then
                    strText = strText & myItemName & "="
                End If
                ' The bar's Value is an integer inside the rounded range, so the summary can read
                ' 2 even when the max label shows 2.5.
                strText = strText & trbValue.Value.ToString & myUnitName
                Return strText
            Else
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
        ' Same format as the text-entry control: checked with value 3 gives "True,3", and
        ' unchecked gives "False" under myDoEnableControl and "False,3" otherwise.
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
        If Me.Enabled Then
            ' The bar value goes in as an integer string, while the disabled branch passes the
            ' SetData text as it was given.
            Return CreateValueList(chkData_Acs.Checked, trbValue.Value.ToString)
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
        ' Under myDoEnableControl, the title, the bar and both range labels grey out when the box
        ' is unchecked. Otherwise, and before InitControl sets the flag, this leaves them
        ' unchanged.
        If myDoEnableControl Then
            Me.lblTitleName_Acs.Enabled = blnEnabled
            Me.trbValue.Enabled = blnEnabled
            Me.lblMinValue.Enabled = blnEnabled
            Me.lblMaxValue.Enabled = blnEnabled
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
    ''' データ変更 - トラックバー
    ''' 説明：データが変更された際に、親FORMに通知 - トラックバー
    ''' </summary>
    ''' <param name="sender">object</param>
    ''' <param name="e">System.EventArgs</param>
    '''-----------------------------------------------------------------------------
    Private Sub trbValue_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbValue.ValueChanged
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

        ' Max and Min are divided by 100 on the copy: Max "1000" becomes "10" and Min "50" becomes
        ' "0.5". CInt throws on non-numeric text.
        With objDefineItemCopy
            .Max = CStr(CInt(.Max) / 100)
            .Min = CStr(CInt(.Min) / 100)
        End With

        ' These fields feed GetText, CreateValueList and SetControlEnabled, so those methods and
        ' SetData should only run after this.
        myParameterInfo = objParameterInfo
        myCheckedMessage = strChecked
        myUnCheckedMessage = strUnChecked
        myItemName = strItemName
        myUnitName = Library.CResource.GetResource("BinaryDivision_Unit", "", "")
        myDoEnableControl = blnDoEnableControl
        myDispSpread = blnDispSpread

        'ラベル名設定:(右詰･複数行対応) 
        '必要なら後でをアフターチェックを行う
        UserComponent.CCheckBox.InitControl(Me.chkData_Acs, objToolTip)

        'トラックバー
        With Me.trbValue
            ' Maximum is rounded down and Minimum up, so a scaled "2.5" sets Maximum to 2 while the
            ' label shows "2.5". If the new Maximum is below the current Minimum, TrackBar lowers Minimum to
            ' match, so neither assignment throws. A current Value outside the new range is pulled
            ' inside it.
            .Maximum = CInt(Math.Floor(CDbl(objDefineItemCopy.Max)))
            ' Ceiling turns a scaled Min of "0.5" into Minimum 1, so the min label can show a
            ' value the bar cannot reach.
            .Minimum = CInt(Math.Ceiling(CDbl(objDefineItemCopy.Min)))

            '数値ラベル設定--
            Me.lblMaxValue.Text = objDefineItemCopy.Max
            ' The labels are set only here, from the scaled strings, and nothing in this control
            ' updates them later.
            Me.lblMinValue.Text = objDefineItemCopy.Min

        End With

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
