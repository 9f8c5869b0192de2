Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.Setting.Address.UserControl
''' <summary>
''' UCtlDetailFCode
''' </summary> 
''' <remarks></remarks>
Public Class UCtlDetailFCode

#Region " 変数定義 "
    '各変数の説明をコメントに記載

    ''' <summary>入力内容の変更通知</summary>
    ''' <remarks></remarks>
    Public Event DataChanged(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>ParamValueSUBの退避</summary>
    ''' <remarks></remarks>
    Private mySUB As String

    ''' <summary>ParamValuePWDの退避</summary>
    ''' <remarks></remarks>
    Private myPWD As String


#End Region


#Region " Public Method "

#Region " Initialize "
    ''' <summary>
    ''' UserControlの初期化処理を行う
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' mySUB must be loaded before GetText is called, because GetText uses it as the prefix of
        ' the display text.
        myInit()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' SUB、PWDの表示名をリソースから取得する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub myInit()
        ' This is the display name that GetText puts before "=", not the user's value.
        mySUB = CResource.GetResource("FCodeSUB", "", "")
        myPWD = CResource.GetResource("FCodePWD", "", "")
    End Sub

#End Region

#Region " Property "
    ''' <summary>
    ''' FCodeタイトル（chkData_Acs）に設定されるテキスト
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Property TitleText() As String
        Get
            Return chkData_Acs.Text
        End Get
        Set(value As String)
            chkData_Acs.Text = value
        End Set
    End Property
    ''' <summary>
    ''' ユーザー名のタイトル（lblSUB_Acs）に設定されるテキスト
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Property TitleTextSUB() As String
        Get
            Return lblSUB_Acs.Text
        End Get
        Set(value As String)
            lblSUB_Acs.Text = value
        End Set
    End Property
    ''' <summary>
    ''' パスワードのタイトル（lblPWD_Acs）に設定されるテキスト
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Property TitleTextPWD() As String
        Get
            Return lblPWD_Acs.Text
        End Get
        Set(value As String)
            lblPWD_Acs.Text = value
        End Set
    End Property

    ''' <summary>
    ''' FCodeの説明文（lblDetail）に設定されるテキスト
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Property HelpText() As String
        Get
            Return lblDetail.Text
        End Get
        Set(value As String)
            lblDetail.Text = value
        End Set
    End Property


#End Region

#Region " SetData，GetData "
    ''' <summary>
    ''' 画面に受け取ったパラメータを反映する
    ''' </summary>
    ''' <param name="_Checked">Form上に設定するチェック状態</param>
    ''' <param name="_ValueSUB">Form上に設定するユーザー名</param>
    ''' <param name="_ValuePWD">Form上に設定するPWD</param>
    ''' <remarks>
    ''' </remarks>
    Public Sub SetData(ByVal _Checked As Boolean, ByVal _ValueSUB As String, ByVal _ValuePWD As String)

        '遠隔アクセスFCode  _Checked
        chkData_Acs.Checked = _Checked

        '遠隔アクセスFCode SUB
        txtSUB.Text = _ValueSUB

        '遠隔アクセスFCode PWD
        txtPWD.Text = _ValuePWD

        'Form上のコントロールのEnabledを設定
        SetControlEnabled(_Checked)
    End Sub

    ''' <summary>
    ''' 画面の設定値をPluginに帰す
    ''' </summary>
    ''' <param name="_Checked"></param>
    ''' <param name="_ValueSUB"></param>
    ''' <param name="_ValuePWD"></param>
    ''' <remarks>
    ''' </remarks>
    Public Sub GetData(ByRef _Checked As Boolean, ByRef _ValueSUB As String, ByRef _ValuePWD As String)

        '遠隔アクセスFCodeのチェック状態
        _Checked = chkData_Acs.Checked

        '遠隔アクセスFCode関連項目　
        If chkData_Acs.Checked = True Then
            'SUB
            _ValueSUB = txtSUB.Text
            'PWD
            _ValuePWD = txtPWD.Text
        Else
            ' When unchecked, empty strings are returned even if the boxes still hold text, so
            ' leftover input is not saved.
            _ValueSUB = ""
            _ValuePWD = ""
        End If

    End Sub

    ''' <summary>
    ''' チェックが付いている場合にSUBの表示文字列を返す
    ''' </summary>
    ''' <param name="_UnCheckedValue">チェックが外された場合に表示する文言</param>
    ''' <returns>チェックが付いている場合はSUBの表示文字列、外れている場合は_UnCheckedValue</returns>
    ''' <remarks></remarks>
    Public Function GetText(ByVal _UnCheckedValue As String) As String

        '遠隔アクセスFCodeチェック
        If chkData_Acs.Checked Then
            ' Example: mySUB "X" and SUB text "123" give "X=123". The password is never part of
            ' this display text.
            Return mySUB & "=" & txtSUB.Text
        Else
            Return _UnCheckedValue
        End If

    End Function

    ''' <summary>
    ''' 遠隔アクセスFCodeのDoubleListボックスに格納する文字列を作成する
    ''' </summary>
    ''' <param name="_Checked"></param>
    ''' <param name="_ValueSUB"></param>
    ''' <param name="_ValuePWD"></param>
    ''' <returns>DoubleListボックスに格納する文字列</returns>
    ''' <remarks></remarks>
    Public Function CreateValueList(ByVal _Checked As Boolean, ByVal _ValueSUB As String, ByVal _ValuePWD As String) As String

        ' Example: True, "12", "ab" gives "True,12,ab". False gives only "False", with SUB and PWD
        ' left out, so an unchecked entry is a single field.
        If _Checked = True Then
            '編集フォームから

            Return CStr(_Checked) & "," & _
                      _ValueSUB & "," & _
                      _ValuePWD
        Else
            '初期表示

            Return CStr(_Checked)
        End If

    End Function

    ''' <summary>
    ''' Doulbe Listの表示設定用
    ''' </summary>
    ''' <returns>Doulbe List表示文字列</returns>
    ''' <remarks></remarks>
    Public Function GetValue() As String
        ' Takes the boxes as they are, without the clearing done by GetData. An unchecked state
        ' still yields only "False", because CreateValueList drops both values.
        Return CreateValueList(chkData_Acs.Checked, txtSUB.Text, txtPWD.Text)
    End Function

#End Region
#End Region
#Region " Private Method "
#Region " Event "
    ''' <summary>
    ''' 遠隔アクセス(宛先FCODE)にチェックを付けた時+初期表示の時にチェックの値　により、SUB、PASを使用可にする
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkData_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkData_Acs.CheckedChanged

        ' Focus moves to the SUB box only when the box ends up enabled, so ticking focuses it and
        ' unticking leaves focus where it is. SetData also lands here when it changes the tick, so
        ' DataChanged fires for loaded values as well as user edits.
        SetControlEnabled(chkData_Acs.Checked, txtSUB.TextControl)

        'Form状態
        RaiseEvent DataChanged(Me, e)
    End Sub

    ''' <summary>
    ''' 遠隔アクセスPWDの値を変更した時にFormの状態をチェックする
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtPWD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPWD.TextChanged

        'Form状態
        RaiseEvent DataChanged(Me, e)

    End Sub

    ''' <summary>
    ''' 遠隔アクセスSUBの値を変更した時にFormの状態をチェックする
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtSUB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSUB.TextChanged

        'Form状態
        RaiseEvent DataChanged(Me, e)

    End Sub
#End Region

#Region " SetControlEnabled "
    ''' <summary>
    ''' 遠隔アクセスのチェックボックスの値に合わせてFormのEnabledプロパティを変更する
    ''' </summary>
    ''' <param name="blnEnabled">画面の状態（チェックボックスの値）</param>
    ''' <remarks></remarks>
    Private Sub SetControlEnabled(ByVal blnEnabled As Boolean, Optional ByVal objSetFocusControl As System.Windows.Forms.TextBox = Nothing)
        '遠隔アクセスSUB
        txtSUB.TextControl.Enabled = blnEnabled
        '遠隔アクセスPWD 
        txtPWD.TextControl.Enabled = blnEnabled

        'チェック後フォーカス設定
        If (Not objSetFocusControl Is Nothing) AndAlso (objSetFocusControl.Enabled) Then
            ' Checked first because a disabled box cannot take focus. SetData passes no control,
            ' so its own call never moves focus.
            objSetFocusControl.Focus()
        End If

    End Sub
#End Region

#Region " InitControl "

    ''' <summary>
    ''' アカウント情報用コントロールの初期化処理。
    ''' 各コントロールの初期化処理を呼び出す。
    ''' </summary>
    ''' <param name="objDefineItem"></param>
    ''' <param name="objLabelNecessary"></param>
    ''' <param name="objToolTip"></param>
    ''' <remarks></remarks>
    Public Sub InitControl(ByVal objDefineItem As Define.Objects.Address.Parameter.ProgramKey.CFaxSendMode, ByRef objLabelNecessary As System.Windows.Forms.Label, ByRef objToolTip As System.Windows.Forms.ToolTip)
        ' Both boxes share the same required-field label and tooltip passed in by the caller.
        UserComponent.CCheckBox.InitControl(chkData_Acs, objToolTip)

        '遠隔アクセスSUB
        txtSUB.InitControl(objDefineItem.TxSUB, UserComponent.PsaInputText.ControlType.All, lblSUB_Acs, objLabelNecessary, objToolTip)
        '遠隔アクセスPWD
        txtPWD.InitControl(objDefineItem.TxPWD, UserComponent.PsaInputText.ControlType.All, lblPWD_Acs, objLabelNecessary, objToolTip)
    End Sub

#End Region


#End Region

End Class
End Namespace
