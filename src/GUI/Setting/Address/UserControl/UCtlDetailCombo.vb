' Wraps a titled combo box and a help label so that a settings screen can read and write one
' selected value as a string and be told when it changes. The caller fills the list through
' InitCombo, which also starts forwarding the combo's SelectedValueChanged as this control's
' DataChanged, so no change made before that call is reported. Values go in and out through
' SelectedValue, while GetText returns the shown text. InitControl hands the combo, the title
' label and the tooltip to shared setup code.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library.CFormUtility

Namespace GUI.Setting.Address.UserControl
Public Class UCtlDetailCombo

#Region "メンバー定義"

#End Region 'メンバー定義

#Region "プロパティ定義"

    '-------------------------------------------------------------------------------
    '　機能：タイトルテキストを取得または設定します。
    '-------------------------------------------------------------------------------
    Public Property TitleText() As String
        Get
            Return lblTitle_Acs.Text
        End Get
        Set(ByVal Value As String)
            lblTitle_Acs.Text = Value
        End Set
    End Property
    '-------------------------------------------------------------------------------
    '　機能：ヘルプテキストを取得または設定します。
    '-------------------------------------------------------------------------------
    Public Property HelpText() As String
        Get
            Return lblDetail.Text
        End Get
        Set(ByVal Value As String)
            lblDetail.Text = Value
        End Set
    End Property

#End Region 'プロパティ定義

#Region "public メソッド定義"
    '-------------------------------------------------------------------------------
    '　機能：コンボボックスのデータを設定します。
    '　引数：[IN]_SelectedValue　設定するデータ。
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public Sub SetData(ByVal _SelectedValue As String)
        ' Assigning SelectedValue selects an item by its value rather than by its shown text; once
        ' InitCombo has run, a change made here also raises DataChanged, so callers loading saved
        ' settings will see the event.
        cmbData.SelectedValue = _SelectedValue
    End Sub
    '-------------------------------------------------------------------------------
    '　機能：コンボボックスのデータを取得します。
    '　引数：[OUT]_SelectedValue　取得するデータ。
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public Sub GetData(ByRef _SelectedValue As String)
        ' SelectedValue is an Object that is converted to String here; with no item selected it is
        ' Nothing, so the caller receives Nothing rather than an empty string.
        _SelectedValue = cmbData.SelectedValue
    End Sub
    '-------------------------------------------------------------------------------
    '　機能：各Itemを初期化する。
    '　引数：[IN]_DataList　初期化用データリスト
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public Sub InitCombo(ByVal _DataList As ArrayList)
        SetComboBoxItem(cmbData, _DataList)
        ' The handler is attached only after the items are filled, so loading the list raises no
        ' DataChanged; each call adds one more subscription, and DataChanged is raised once for
        ' each subscription.
        AddHandler cmbData.SelectedValueChanged, AddressOf cmbData_SelectedValueChanged
    End Sub
    '-------------------------------------------------------------------------------
    '　機能：コンボボックスの表示値を取得します。（書式設定施す前）
    '　引数：なし
    '　戻値：表示値
    '-------------------------------------------------------------------------------
    Public Function GetText() As String
        ' Returns what the box shows, which can differ from GetValue whenever the display and
        ' value members differ.
        GetText = cmbData.Text
    End Function
    '-------------------------------------------------------------------------------
    '　機能：コンボボックスの値を取得します。
    '　引数：なし
    '　戻値：値
    '-------------------------------------------------------------------------------
    Public Function GetValue() As String
        ' Same value and conversion as GetData, but returned directly instead of through a ByRef
        ' argument.
        GetValue = cmbData.SelectedValue
    End Function
#End Region 'public メソッド定義

#Region "private メソッド定義"
    '-------------------------------------------------------------------------------
    '　機能：コントロールの初期化を行います
    '　引数：ToolTipオブジェクト
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public Sub InitControl(ByRef objToolTip As ToolTip)

        '共通処理
        CComboBox.InitControl(Nothing, cmbData, lblTitle_Acs, objToolTip)
    End Sub

#End Region 'private メソッド定義

#Region "イベント定義"
    '-------------------------------------------------------------------------------
    '　機能：データ変更イベント
    '-------------------------------------------------------------------------------
    Public Event DataChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

#End Region 'イベント定義

#Region "イベントハンドラー定義"
    '-------------------------------------------------------------------------------
    '　機能：値の変更時の処理
    '　引数：[IN]sender　:イベント発生オブジェクト
    '　　　：[IN]e　     :イベント情報
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub cmbData_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Re-raises with this control as sender, so listeners see the composite control rather
        ' than the inner combo box.
        RaiseEvent DataChanged(Me, e)
    End Sub

#End Region 'イベントハンドラー定義

End Class
End Namespace
