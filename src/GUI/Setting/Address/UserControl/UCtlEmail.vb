' Shows and edits the destination address of an e-mail entry through a single text box.
' ObjectToGUI copies the object's ToInfo into the box, GUIToObject writes the box text back into
' ToInfo, and InitControl binds the box to its definition, its label, the caller's required-field
' label and the tooltip. No state is kept in the control itself, so between the two transfer calls
' the box text is the only copy of the address.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Address.Parameter

Namespace GUI.Setting.Address.UserControl
Public Class UCtlEmail

    '----------------------------------------------------------------------------------------------
    '宣言（クラスフィールド）エリア
    '----------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------
    '(1)イベント
    '------------------------------------------------------------------------------------


    '------------------------------------------------------------------------------------
    '(2)定数／列挙
    '------------------------------------------------------------------------------------


    '------------------------------------------------------------------------------------
    '(3)クラス変数
    '------------------------------------------------------------------------------------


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

        ' myInit has no body, so construction only builds the designer controls.
        myInit()

    End Sub

    '*********************************************************************************
    '機能：初期化処理
    '引数：なし
    '戻値：なし
    '備考：
    '*********************************************************************************
    Private Sub myInit()


    End Sub

    '*********************************************************************************
    '機能：データの設定
    '引数：[I/ ]   objEmailMode    Emailオブジェクト
    '戻値：なし
    '備考：
    '*********************************************************************************
    Public Sub ObjectToGUI(ByVal objEmailMode As CEmailMode)

        ' Only ToInfo is shown here; no other member of the passed object is read.
        With objEmailMode

            Me.txtAddress.Text = .ToInfo

        End With

    End Sub

    '*********************************************************************************
    '機能：データの取得
    '引数：[I/ ]   objEmailMode    Emailオブジェクト
    '戻値：なし
    '備考：
    '*********************************************************************************
    Public Sub GUIToObject(ByRef objEmailMode As CEmailMode)

        With objEmailMode

            ' Because the parameter is ByRef, the change reaches the caller even if CEmailMode is
            ' a value type. The text is stored exactly as typed, with no trimming or checks.
            .ToInfo = Me.txtAddress.Text

        End With
    End Sub

    '*********************************************************************************
    '機能：コントロールの設定
    '引数：[I/ ]   objDefine           定義オブジェクト
    '      [I/O]   objLabelNecessary   必須ラベル
    '      [I/O]   objToolTip          項目チップ  
    '戻値：なし
    '備考：
    '*********************************************************************************
    Public Sub InitControl(ByVal objDefine As Define.Objects.Address.Parameter.Abbr.CEmailMode, _
                           ByRef objLabelNecessary As System.Windows.Forms.Label, _
                           ByRef objToolTip As System.Windows.Forms.ToolTip)

        ' This box is bound with ControlType.All, unlike the zoom inputs, and unlike them it
        ' receives the caller's required-field label.
        Me.txtAddress.InitControl(objDefine.ToInfo, GUI.UserComponent.PsaInputText.ControlType.All, Me.lblAddress_Acs, objLabelNecessary, objToolTip)

    End Sub

End Class
End Namespace
