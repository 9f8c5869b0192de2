' Presents a sides choice as three radio buttons (single, duplex, and cover plus duplex) and
' converts it to and from two Boolean flags. SetData and GetData map the flags onto the buttons,
' with cover plus duplex taking precedence. GetValue packs the two flags into a comma-separated
' string, and GetText asks the parameter info object given to InitControl for a display name, so
' InitControl must run before GetText. Every CheckedChanged from the three buttons is re-raised as
' DataChanged.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent

Namespace GUI.Setting.Address.UserControl
Public Class UCtlDetailDuplex

#Region "定数定義"
    Private Enum DuplexType
        SingleMode = 0
        DuplexMode = 1
        CoverDuplexMode = 2
    End Enum
#End Region

#Region "メンバー定義"
    ''' <summary>
    ''' Set only by InitControl and Nothing until then, so calling GetText earlier fails with a null
    ''' reference.
    ''' </summary>
    Private myParameterInfo As CParameterInfo
#End Region 'メンバー定義

#Region "public メソッド定義"
    '-------------------------------------------------------------------------------
    '　機能：ラジオボタンの状態を設定する。
    '　引数：[IN]_DuplexMode　片面 = False / 両面 = True。
    '　　　：[IN]_CoverAndDuplex　表紙+両面の場合 = True。
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public Sub SetData(ByVal _DuplexMode As Boolean, ByVal _CoverAndDuplex As Boolean)
        ' Exactly one of the three locals ends up True, so the assignments below leave one button
        ' checked; for example, (True, True) checks only the cover plus duplex button, because the
        ' cover flag is tested first.
        Dim single_value As Boolean = False
        Dim duplex_value As Boolean = False
        Dim coverduplex_value As Boolean = False

        '表紙+両面
        If _CoverAndDuplex Then
            coverduplex_value = True
            '両面のみ
        ElseIf _DuplexMode Then
            duplex_value = True
            '片面
        Else
            single_value = True
        End If
        ' Each Checked value that actually changes raises that button's CheckedChanged and so
        ' DataChanged, which means one call can raise the event more than once.
        rdoSingle_Acs.Checked = single_value
        rdoDuplex_Acs.Checked = duplex_value
        rdoCoverDuplex_Acs.Checked = coverduplex_value
    End Sub
    '-------------------------------------------------------------------------------
    '　機能：ラジオボタンの状態を取得する。
    '　引数：[OUT]_DuplexMode　片面 = False / 両面 = True。
    '　　　：[OUT]_CoverAndDuplex　表紙+両面の場合 = True。
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public Sub GetData(ByRef _DuplexMode As Boolean, ByRef _CoverAndDuplex As Boolean)
        ' Both outputs start False, so single mode (the empty Else) returns (False, False), and
        ' the two are never True together; cover plus duplex yields (False, True).
        _DuplexMode = False
        _CoverAndDuplex = False
        '表紙+両面
        If rdoCoverDuplex_Acs.Checked Then
            _CoverAndDuplex = True
            '両面のみ
        ElseIf rdoDuplex_Acs.Checked Then
            _DuplexMode = True
            '片面
        Else
        End If
    End Sub
    '-------------------------------------------------------------------------------
    '　機能：設定されている名称を取得する。
    '　引数：なし
    '　戻値：名称
    '-------------------------------------------------------------------------------
    Public Function GetText() As String
        ' Passes the raw button states, so the name matches the same flag pair that GetData would
        ' return.
        GetText = myParameterInfo.GetDuplexName(rdoDuplex_Acs.Checked, rdoCoverDuplex_Acs.Checked)
    End Function

    '-------------------------------------------------------------------------------
    '　機能：設定されている名称を取得する。
    '　引数：[IN]_DuplexMode　片面 = False / 両面 = True。
    '　　　：[IN]_CoverAndDuplex　表紙+両面の場合 = True。
    '　戻値：[片面 = False / 両面 = True]," 表紙+両面の場合 = True"
    '-------------------------------------------------------------------------------
    Public Function CreateValueList(ByVal _DuplexMode As Boolean, ByVal _CoverAndDuplex As Boolean) As String

        ' Concatenating a Boolean with a string uses its text, so (False, True) becomes
        ' "False,True".
        Return _DuplexMode & "," & _CoverAndDuplex

    End Function

    '-------------------------------------------------------------------------------
    '　機能：選択されている値を取得する。
    '　引数：なし
    '　戻値：[片面 = False / 両面 = True]," 表紙+両面の場合 = True"
    '-------------------------------------------------------------------------------
    Public Function GetValue() As String
        ' With one button checked, the result is "False,False", "True,False" or "False,True";
        ' after SetData(True, True) it is "False,True".
        Return CreateValueList(rdoDuplex_Acs.Checked, rdoCoverDuplex_Acs.Checked)
    End Function
#End Region 'public メソッド定義

#Region "private メソッド定義"
    '-------------------------------------------------------------------------------
    '　機能：コントロールの初期化を行います
    '　引数：ToolTipオブジェクト
    '　　　：CParameterInfoオブジェクト
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public Sub InitControl(ByVal objToolTip As ToolTip, ByVal objParameterInfo As CParameterInfo)

        myParameterInfo = objParameterInfo

        ' Applies the shared setup with the tooltip to each button; the CheckedChanged handlers
        ' are wired by their Handles clauses, not here.
        CRadioButton.InitControl(rdoSingle_Acs, objToolTip)
        CRadioButton.InitControl(rdoDuplex_Acs, objToolTip)
        CRadioButton.InitControl(rdoCoverDuplex_Acs, objToolTip)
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
    '　機能：ラジオボタンの値の変更時の処理
    '　引数：[IN]sender　:イベント発生オブジェクト
    '　　　：[IN]e　     :イベント情報
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub rdoSingle_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoSingle_Acs.CheckedChanged
        ' When the user moves the selection, both the button losing the check and the one gaining
        ' it raise CheckedChanged, so listeners get DataChanged twice for each switch.
        RaiseEvent DataChanged(Me, e)
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：ラジオボタンの値の変更時の処理
    '　引数：[IN]sender　:イベント発生オブジェクト
    '　　　：[IN]e　     :イベント情報
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub rdoDuplex_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoDuplex_Acs.CheckedChanged
        ' Same forwarding as the single button, with this control as sender.
        RaiseEvent DataChanged(Me, e)
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：ラジオボタンの値の変更時の処理
    '　引数：[IN]sender　:イベント発生オブジェクト
    '　　　：[IN]e　     :イベント情報
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Private Sub rdoCoverDuplex_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoCoverDuplex_Acs.CheckedChanged
        ' Same forwarding for the cover plus duplex button.
        RaiseEvent DataChanged(Me, e)
    End Sub

#End Region 'イベントハンドラー定義

End Class
End Namespace
