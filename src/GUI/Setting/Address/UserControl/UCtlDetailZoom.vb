' Edits a zoom setting as either an automatic flag or a pair of X and Y values typed into two
' input boxes. A caller loads values with SetData, reads them back with GetData, GetValue or
' GetText, and binds the inputs through InitControl. Any edit to the check box or to either box
' re-runs SetEnabled, which greys out the X/Y inputs and their labels while the check box is
' ticked, and then raises DataChanged. The axis names used by GetText are read from resources
' once, during construction.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace GUI.Setting.Address.UserControl
Public Class UCtlDetailZoom

    '----------------------------------------------------------------------------------------------
    '宣言（クラスフィールド）エリア
    '----------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------
    '(1)イベント
    '------------------------------------------------------------------------------------

    'データ変更通知
    Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    '------------------------------------------------------------------------------------
    '(2)定数／列挙
    '------------------------------------------------------------------------------------


    '------------------------------------------------------------------------------------
    '(3)クラス変数
    '------------------------------------------------------------------------------------
    Private myDimX As String
    ''' <summary>
    ''' myDimX and myDimY hold the resource texts for the two axis names; myInit fills them and only
    ''' GetText reads them.
    ''' </summary>
    Private myDimY As String

    '----------------------------------------------------------------------------------------------
    '(4)メソッド
    '----------------------------------------------------------------------------------------------

    '*********************************************************************************
    '機能：コンストラクタ
    '引数：なし
    '戻値：なし
    '備考：
    '*********************************************************************************
    Public Sub New()

        MyBase.New()

        InitializeComponent()

        ' myInit runs after InitializeComponent, so the axis names are loaded before any caller
        ' can reach GetText.
        myInit()

    End Sub

    '*********************************************************************************
    '機能：初期化処理
    '引数：なし
    '戻値：なし
    '備考：
    '*********************************************************************************
    Private Sub myInit()
        'リソースより取得
        myDimX = Library.CResource.GetResource("ZoomX", "", "")
        myDimY = Library.CResource.GetResource("ZoomY", "", "")
    End Sub

    '*********************************************************************************
    '機能：パラメータの設定
    '引数：[I/ ]_Checked     オートチェック
    '    ：[I/ ]_ValueX    X軸
    '        ：[I/ ]_ValueY    Y軸
    '戻値：なし
    '備考：
    '*********************************************************************************
    Public Sub SetData(ByVal _Checked As Boolean, ByVal _ValueX As String, ByVal _ValueY As String)

        ' Assigning a value that differs from the current one fires that control's change handler,
        ' so each of these three lines can already run SetEnabled and raise DataChanged before the
        ' explicit SetEnabled call below.
        Me.chkData_Acs.Checked = _Checked
        Me.txtX.Text = _ValueX
        Me.txtY.Text = _ValueY


        'Enable制御
        SetEnabled()

    End Sub

    '*********************************************************************************
    '機能：パラメータの取得
    '引数：[I/O] _Checked    オートチェック
    '        ：[I/O] ValueX     X軸
    '        ：[I/O] ValueY    Y軸
    '戻値：なし
    '備考：
    '*********************************************************************************
    Public Sub GetData(ByRef _Checked As Boolean, ByRef _ValueX As String, ByRef _ValueY As String)

        ' When the box is ticked only _Checked is written, and the ByRef X and Y arguments keep
        ' whatever the caller passed in.
        _Checked = Me.chkData_Acs.Checked

        If Not Me.chkData_Acs.Checked Then
            _ValueX = Me.txtX.Text
            _ValueY = Me.txtY.Text
        End If
    End Sub

    '*********************************************************************************
    '機能：パラメータの取得
    '引数：なし
    '戻値：値の文字列
    '備考：
    '*********************************************************************************
    Public Function GetValue() As String
        ' Reads the live control state, so with the box unticked, X of 1.5 and Y of 2 the result
        ' is "1.5,2".
        Return CreateValueList(Me.chkData_Acs.Checked, Me.txtX.Text, Me.txtY.Text)
    End Function

    '*********************************************************************************
    '機能：使用可／不可の設定
    '引数：なし
    '戻値：なし
    '備考：
    '*********************************************************************************
    Private Sub SetEnabled()

        ' enabled is the inverse of the check box, so ticking it disables both labels and both
        ' inputs, and unticking enables all four again.
        Dim enabled As Boolean = Nothing
        If Me.chkData_Acs.Checked Then
            enabled = False
        Else
            enabled = True
        End If

        'label
        Me.lblXFloat_Acs.Enabled = enabled
        Me.lblYFloat_Acs.Enabled = enabled
        Me.txtX.Enabled = enabled
        Me.txtY.Enabled = enabled
    End Sub

    '*********************************************************************************
    '機能：文字列の作成
    '引数：
    '   [I/ ]    _Checked     オートチェック
    '   [I/ ]    _ValueX    X軸
    '   [I/ ]    _ValueY    Y軸
    '戻値：作成した文字列
    '備考：
    '*********************************************************************************
    Public Function CreateValueList(ByVal _Checked As Boolean, ByVal _ValueX As String, ByVal _ValueY As String) As String

        Dim str As String = Nothing

        ' When ticked, the result is CStr(True), the text "True", and both values are dropped.
        ' Otherwise the two values are joined by a single comma with no spaces, and empty boxes
        ' give just ",".
        If _Checked Then
            str = CStr(_Checked)
        Else
            str = _ValueX & "," & _ValueY
        End If

        Return str

    End Function

    '*********************************************************************************
    '機能：文字列の取得
    '引数：[I/ ]    _CheckedValue    オートチェック時の文字列
    '戻値：表示文字列
    '備考：
    '*********************************************************************************
    Public Function GetText(ByVal _CheckedValue As String) As String
        Dim str As String = Nothing

        ' When unticked, the result pairs each resource axis name with its value. With names A and
        ' B and values 10 and 20 this gives "A=10, B=20". When ticked, the caller's text is
        ' returned unchanged.
        If Not Me.chkData_Acs.Checked Then
            str = myDimX & "=" & Me.txtX.Text & ", " & myDimY & "=" & Me.txtY.Text

        Else
            str = _CheckedValue
        End If

        Return str
    End Function

#Region "イベント管理(テキスト) "

    '*********************************************************************************
    '*********************************************************************************
    Private Sub txtXFloat_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtX.TextChanged


        SetEnabled()

        ' DataChanged passes this control as sender and forwards the original event args, so
        ' listeners get one notification for each change to any of the three inputs.
        RaiseEvent DataChanged(Me, e)

    End Sub

    '*********************************************************************************
    '*********************************************************************************
    Private Sub txtYFloat_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtY.TextChanged


        SetEnabled()

        RaiseEvent DataChanged(Me, e)

    End Sub

    ''' <summary>
    ''' This is the only handler whose input actually alters the result of SetEnabled; the text
    ''' handlers call it just to keep all three paths the same.
    ''' </summary>
    Private Sub chkData_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkData_Acs.CheckedChanged

        SetEnabled()

        RaiseEvent DataChanged(Me, e)

    End Sub
    ''' <summary>
    ''' Both inputs are bound as ZoomSetting fields with their axis labels. No required-field label
    ''' is passed for either.
    ''' </summary>
    Public Sub InitControl(ByVal objDefineItem As Define.Objects.Address.Parameter.ProgramKey.CZoom, ByRef objToolTip As System.Windows.Forms.ToolTip)
        ' Each box is tied to its own label, and SetEnabled disables that label together with its
        ' box.
        Me.txtX.InitControl(objDefineItem.XYZoom.X, GUI.UserComponent.PsaInputText.ControlType.ZoomSetting, Me.lblXFloat_Acs, Nothing, objToolTip)
        Me.txtY.InitControl(objDefineItem.XYZoom.Y, GUI.UserComponent.PsaInputText.ControlType.ZoomSetting, Me.lblYFloat_Acs, Nothing, objToolTip)
    End Sub
#End Region


End Class
End Namespace
