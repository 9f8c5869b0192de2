' Lets the user switch page-divided copy output on or off and choose a right or left bind. It
' moves these settings between the form and the screen. SetData pushes the form's checked flag,
' type and bind onto one checkbox and two radio buttons. GetData, GetText and GetValue read them
' back as ref values, summary text or a comma-joined value list. The private Bind property turns
' the radio pair into "RightBind" or "LeftBind", and falls back to the bind last passed to
' SetData. Each checkbox or radio change re-applies the radio enabled state and raises
' DataChanged.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent

Namespace GUI.Setting.Address.UserControl
Public Class UCtlDetailPageCopy
    Inherits System.Windows.Forms.UserControl

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

#End Region

    Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    '説明文の画面上の表示文字を取得・設定するProperty
    Public Property HelpText() As String
        Set(ByVal Str As String)
            lblDetail.Text = Str
        End Set
        Get
            Return lblDetail.Text
        End Get
    End Property

    'CheckBoxの画面上の表示文字を取得・設定するProperty
    Public Property CheckBoxText() As String
        Set(ByVal Str As String)
            chkEnabled_Acs.Text = Str
        End Set
        Get
            Return chkEnabled_Acs.Text
        End Get
    End Property

    'Formで保持するデータをコントロール上に設定する
    Private myOriginalType As String
    ''' <summary>
    ''' Kept from the last SetData call so that Bind can return it when neither radio is checked; an
    ''' unrecognised bind therefore reads back unchanged.
    ''' </summary>
    Private myOriginalBind As String

    Public Sub SetData(ByVal _Checked As Boolean, _
                       ByVal _Type As String, _
                       ByVal _Bind As String)

        myOriginalType = _Type
        myOriginalBind = _Bind
        ' The fallback is stored before this assignment, because checking a radio here raises
        ' DataChanged and a listener may already read Bind.
        Bind = _Bind

        ' The box is ticked only when the flag is True and the type is "Divide_Page"; e.g. (True,
        ' "Other", "LeftBind") leaves it unticked, yet the left radio is still selected and then
        ' disabled.
        If (_Checked = True) And (_Type.Equals("Divide_Page")) Then
            chkEnabled_Acs.Checked = True
        Else
            chkEnabled_Acs.Checked = False
        End If

        '設定したデータの表示先も有効・無効にする
        SetControlEnabled(chkEnabled_Acs.Checked)

    End Sub

    'コントロール上のデータをForm上の変数に設定する
    Public Sub GetData(ByRef _Checked As Boolean, _
                       ByRef _Type As String, _
                       ByRef _Bind As String)

        '有効にチェックが有る場合
        If (chkEnabled_Acs.Checked = True) Then
            _Checked = True
            '有効にチェックが無い場合且つ、変更前データが出力パターン分割の場合
        ElseIf (chkEnabled_Acs.Checked = False) And (_Type.Equals("Divide_Page")) Then
            ' If the box is unticked and the incoming type is not "Divide_Page", _Checked keeps
            ' the caller's value; if the type is "Divide_Page", _Checked becomes False while _Type
            ' is left as it was.
            _Checked = False
        End If

        '有効チェックがある場合、選択された項目が設定されているオプションにする
        If chkEnabled_Acs.Checked Then
            ' Type and bind are overwritten only when the box is ticked; the bind comes from the
            ' radio pair or the SetData fallback.
            _Type = "Divide_Page"
            _Bind = Bind
        End If

    End Sub

    Private myParameterInfo As CParameterInfo
    'サマリー画面・確認画面でのテキストデータを取得する処理
    Public Function GetText(ByVal _UnCheckedValue As String) As String
        If Not chkEnabled_Acs.Checked Then
            Return (_UnCheckedValue)
        End If
        ' The bind name comes from the parameter info stored by InitControl, so InitControl must
        ' run before this is called with the box ticked.
        Return myParameterInfo.GetBookCopyBindName(Bind)
    End Function

    'valueListを作成する処理
    Public Function CreateValueList(ByVal _UnCheckedValue As Boolean, _
                                    ByVal _Type As String, _
                                    ByVal _Bind As String) As String

        Dim strValueList As String = ""

        '有効にチェックが有る場合
        If (_UnCheckedValue = True) And (_Type = "Divide_Page") Then
            ' Concatenating the Boolean gives its text, e.g. (True, "Divide_Page", "RightBind")
            ' yields "True,Divide_Page,RightBind"; any other flag or type gives "False" and drops
            ' the bind.
            strValueList = _UnCheckedValue & "," & _Type & "," & _Bind
            '有効にチェックが無い場合
        Else
            strValueList = "False"
        End If

        Return strValueList

    End Function

    Public Function GetValue() As String
        ' As in GetData, a ticked checkbox means the "Divide_Page" type; unticked gives "False".
        Return CreateValueList(chkEnabled_Acs.Checked, _
                               "Divide_Page", _
                               Bind)
    End Function

    Private Sub SetControlEnabled(ByVal blnEnabled As Boolean)
        ' The radios are disabled but keep their checked state, so ticking the box again restores
        ' the earlier bind.
        rdoRight_Acs.Enabled = blnEnabled
        rdoLeft_Acs.Enabled = blnEnabled
    End Sub

    Public Sub InitControl(ByRef objToolTip As ToolTip, _
                           ByVal objParameterInfo As CParameterInfo)

        myParameterInfo = objParameterInfo

        CCheckBox.InitControl(chkEnabled_Acs, objToolTip)

    End Sub

    Private Property Bind() As String
        Get
            If rdoRight_Acs.Checked Then
                Return "RightBind"
            ElseIf rdoLeft_Acs.Checked Then
                Return "LeftBind"
            End If

            'デフォルト値
            Return myOriginalBind

        End Get
        Set(ByVal Value As String)
            ' An unknown value clears both radios, after which the getter returns myOriginalBind;
            ' e.g. SetData with bind "" leaves nothing selected and Bind reads back "".
            Select Case Value
                Case "RightBind"
                    rdoRight_Acs.Checked = True
                Case "LeftBind"
                    rdoLeft_Acs.Checked = True
                Case Else
                    rdoRight_Acs.Checked = False
                    rdoLeft_Acs.Checked = False
            End Select
        End Set
    End Property

    Private Sub chkEnabled_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnabled_Acs.CheckedChanged
        '設定したデータの表示先も有効・無効にする
        SetControlEnabled(chkEnabled_Acs.Checked)
        'データ変更イベントを発生させる
        RaiseEvent DataChanged(Me, e)
    End Sub
    ''' <summary>
    ''' A radio CheckedChanged can fire for the button losing the check as well as the one gaining
    ''' it, so one switch can raise DataChanged twice.
    ''' </summary>
    Private Sub rdoLeft_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoLeft_Acs.CheckedChanged
        '設定したデータの表示先も有効・無効にする
        SetControlEnabled(chkEnabled_Acs.Checked)
        'データ変更イベントを発生させる
        RaiseEvent DataChanged(Me, e)
    End Sub

    Private Sub rdoRight_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoRight_Acs.CheckedChanged
        '設定したデータの表示先も有効・無効にする
        SetControlEnabled(chkEnabled_Acs.Checked)
        'データ変更イベントを発生させる
        RaiseEvent DataChanged(Me, e)
    End Sub

    Public Function isEnable() As Boolean
        ' Reports only the checkbox, not whether the type given to SetData was "Divide_Page".
        Return chkEnabled_Acs.Checked
    End Function
End Class
End Namespace
