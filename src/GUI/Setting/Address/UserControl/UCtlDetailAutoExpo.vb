' Edits one auto-exposure setting with a check box and two density combo boxes, one for monochrome
' and one for background. InitCombo fills the combos before SetData copies a CImageAdjust into the
' controls, so that SelectedValue can match an item. GetData writes the control state back, and
' GetText and GetValue turn it into strings for display or comparison. The check state decides
' whether the combos are enabled. A check toggle or a committed combo choice raises DataChanged so
' the host can react.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter

Namespace GUI.Setting.Address.UserControl
Partial Public Class UCtlDetailAutoExpo
    Inherits System.Windows.Forms.UserControl

    'Event Check/Uncheckが行われたとき
    Public Event DataChanged(ByVal sender As Object, ByVal e As EventArgs)

#Region "初期処理"

    '----------------------------------------------------------------------------
    '   機能：１．コンストラクタ
    '   引数：なし
    '   戻値：なし
    '   機能：初期表示処理を行う
    '----------------------------------------------------------------------------
    Public Sub New()

        'この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()

        '初期処理
        Call Me.myInit()

    End Sub

    ''' <summary>
    ''' Resource captions cached once by myInit and used only by GetText as the left-hand names in
    ''' its "name=value" pairs.
    ''' </summary>
    Private myMonoLabel As String
    Private myBackLabel As String

    '----------------------------------------------------------------------------
    '   引数：なし
    '   戻値：なし
    '   機能：初期表示処理を行う
    '----------------------------------------------------------------------------
    Private Sub myInit()

        'リソースから文字列取得し設定
        myMonoLabel = GsLpPh20Plugin.Library.CResource.GetResource("DensityMono", "", "")
        myBackLabel = GsLpPh20Plugin.Library.CResource.GetResource("DensityBack", "", "")

    End Sub

#End Region

#Region "プロパティ"

    '----------------------------------------------------------------------------
    '   機能：シートのタイトル設定プロパティ
    '   引数：なし
    '   戻値：なし
    '----------------------------------------------------------------------------
    Public Property TitleText() As String
        Set(ByVal value As String)
            ' The sheet title is the caption of the check box itself, so the title and the toggle
            ' are one control.
            chkData_Acs.Text = value
        End Set
        Get
            Return chkData_Acs.Text
        End Get
    End Property

    '----------------------------------------------------------------------------
    '   機能：シートのタイトル設定プロパティ
    '   引数：なし
    '   戻値：なし
    '----------------------------------------------------------------------------
    Public Property TitleTextMono() As String
        Set(ByVal value As String)
            lblMono_Acs.Text = value
        End Set
        Get
            Return lblMono_Acs.Text
        End Get
    End Property

    '----------------------------------------------------------------------------
    '   機能：シートのタイトル設定プロパティ
    '   引数：なし
    '   戻値：なし
    '----------------------------------------------------------------------------
    Public Property TitleTextBack() As String
        Set(ByVal value As String)
            lblBack_Acs.Text = value
        End Set
        Get
            Return lblBack_Acs.Text
        End Get
    End Property

    '----------------------------------------------------------------------------
    '   機能：ヘルプテキスト設定プロパティ
    '   引数：なし
    '   戻値：なし
    '----------------------------------------------------------------------------
    Public Property HelpText() As String
        Set(ByVal value As String)
            ' The help text goes into lblDetail and is shown without change.
            lblDetail.Text = value
        End Set
        Get
            Return lblDetail.Text
        End Get
    End Property

#End Region

#Region "表示、取得処理"

    '----------------------------------------------------------------------------
    '   機能: 値をコントロールに設定する
    '   引数: DataObject.Address.Parameter.CImageAdjust
    '   戻値: なし
    '----------------------------------------------------------------------------
    Public Sub SetData(ByVal _ImageAdjust As CImageAdjust)

        ' Setting Checked here raises CheckedChanged when the value differs, so loading data can
        ' also fire DataChanged through chkData_Acs_CheckedChanged.
        Me.chkData_Acs.Checked = _ImageAdjust.IsAutoExpo

        ' These assignments match items by value rather than by display text. They do not raise
        ' SelectionChangeCommitted, because that event fires only for user choices.
        Me.cmbMono.SelectedValue = _ImageAdjust.MonochromeDensity
        Me.cmbBack.SelectedValue = _ImageAdjust.BackGroundDensity

        ' Called without a focus control so that loading data enables or disables the combos
        ' without taking focus.
        Call SetControlEnabled(Me.chkData_Acs.Checked)

    End Sub

    '----------------------------------------------------------------------------
    '   機能: 値をコントロールから取得する
    '   引数: DataObject.Address.Parameter.CImageAdjust
    '   戻値: なし
    '----------------------------------------------------------------------------
    Public Sub GetData(ByRef _ImageAdjust As CImageAdjust)

        ' The check flag is always written back. The two densities are written only inside the
        ' following branch.
        _ImageAdjust.IsAutoExpo = Me.chkData_Acs.Checked
        If (Not Me.chkData_Acs.Checked) Then
            _ImageAdjust.MonochromeDensity = Me.cmbMono.SelectedValue
            _ImageAdjust.BackGroundDensity = Me.cmbBack.SelectedValue
        End If

    End Sub

#End Region

#Region "コンボ初期化処理"

    '----------------------------------------------------------------------------
    '   機能: コンボ項目の設定をする
    '   引数: コンボボックスのデータソース
    '   戻値: なし
    '----------------------------------------------------------------------------
    Public Sub InitCombo _
        ( _
            ByVal _MonoDataList As ArrayList, _
            ByVal _BackDataList As ArrayList _
        )

        'コンボボックスリスト設定処理呼び出し
        Call GsLpPh20Plugin.Library.CFormUtility.SetComboBoxItem(Me.cmbMono, _MonoDataList)
        ' Each list becomes the item source of one combo. Call this before SetData, or the
        ' SelectedValue assignments have no items to match.
        Call GsLpPh20Plugin.Library.CFormUtility.SetComboBoxItem(Me.cmbBack, _BackDataList)

    End Sub

#End Region

#Region "データを文字列で返す処理"

    '----------------------------------------------------------------------------
    '   機能: データを文字列で返す処理
    '   引数: String (Uncheck時の値)
    '   戻値: String
    '----------------------------------------------------------------------------
    Public Function GetText(ByVal _UnCheckedValue As String) As String

        ' The checked branch reads cmbMono.Text and cmbBack.Text, the displayed text, while
        ' GetValue reads the underlying values. The two strings can therefore differ for the same
        ' state.
        If Me.chkData_Acs.Checked Then
            '「Monochrome=3, Background=2」

            Return _
                    Me.myMonoLabel _
                    & "=" _
                    & Me.cmbMono.Text _
                    & ", " _
                    & Me.myBackLabel _
                    & "=" _
                    & Me.cmbBack.Text
        Else
            ' When unchecked, the caller's text is returned as is, so the caller decides what an
            ' unchecked setting looks like.
            Return _UnCheckedValue
        End If

    End Function

#End Region

#Region "CheckBoxのチェック状態による値編集処理"

    '----------------------------------------------------------------------------
    '   機能: 2つのValueを組み合わせる
    '   引数:   チェック状態)
    '           Mono Value
    '           Back Value
    '   戻値: String
    '----------------------------------------------------------------------------
    Public Function CreateValueList( _
            ByVal _Checked As Boolean, _
            ByVal _ValueMono As String, _
            ByVal _ValueBack As String _
        ) As String

        ' Concatenating the Boolean gives "True" or "False". For example, True, "3", "2" gives
        ' "True,3,2". Empty mono and back values give "False,," with the commas kept, so the field
        ' count stays at three.
        Return _
            _Checked _
            & "," _
            & _ValueMono _
            & "," _
            & _ValueBack

    End Function

    '----------------------------------------------------------------------------
    '   機能: User control に設定されている値を取得する
    '   引数: なし
    '   戻値: String
    '----------------------------------------------------------------------------
    Public Function GetValue() As String


        ' SelectedValue is an Object and is turned into a String for the call. With no selection
        ' it is Nothing, which & joins as an empty string.
        Return CreateValueList( _
                    Me.chkData_Acs.Checked, _
                    Me.cmbMono.SelectedValue, _
                    Me.cmbBack.SelectedValue _
                )

    End Function

#End Region

#Region "コンボボックス選択イベント"

    '----------------------------------------------------------------------------
    '   引数: Objectオブジェクト
    '        :EventArgsオブジェクト
    '----------------------------------------------------------------------------
    Private Sub cmbMono_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMono.SelectionChangeCommitted
        ' Only a user's committed choice reaches here, so programmatic changes in SetData raise
        ' DataChanged only through the check box.
        RaiseEvent DataChanged(Me, e)
    End Sub

    '----------------------------------------------------------------------------
    '   引数: Objectオブジェクト
    '        :EventArgsオブジェクト
    '----------------------------------------------------------------------------
    Private Sub cmbBack_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBack.SelectionChangeCommitted

        ' Same notification as for cmbMono. The host cannot tell the two combos apart, because
        ' sender is the whole control.
        RaiseEvent DataChanged(Me, e)

    End Sub

#End Region

#Region "チェックボックスチェックイベント"

    '----------------------------------------------------------------------------
    '   引数: Objectオブジェクト
    '        :EventArgsオブジェクト
    '----------------------------------------------------------------------------
    Private Sub chkData_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkData_Acs.CheckedChanged
        ' Passing cmbMono moves focus to it only when the box has just been checked. When
        ' unchecked, cmbMono is disabled and the focus test in SetControlEnabled skips it.
        Call Me.SetControlEnabled(Me.chkData_Acs.Checked, Me.cmbMono)
        ' Raised on every check change, including one caused by SetData, after the enabled state
        ' is already updated.
        RaiseEvent DataChanged(Me, e)

    End Sub

    '----------------------------------------------------------------------------
    '   機能: 各コントロール活性、非活性設定初期処理
    '   引数: Boolean 有効な場合 true/無効な場合 false（省略可）
    '        : フォーカスを設定するコントロール（省略可）
    '   戻値: なし
    '----------------------------------------------------------------------------
    Private Sub SetControlEnabled(ByVal blnEnabled As Boolean, Optional ByVal objSetFocusControl As ComboBox = Nothing)

        ' Both combos always share one enabled state, tied to the check box.
        Me.cmbMono.Enabled = blnEnabled
        Me.cmbBack.Enabled = blnEnabled

        ' Focus is requested only when a control was given and is enabled. Focusing a disabled
        ' combo would not succeed.
        If (Not objSetFocusControl Is Nothing) AndAlso _
           (objSetFocusControl.Enabled) Then

            objSetFocusControl.Focus()

        End If

    End Sub


#End Region

#Region "コントロール初期化"

    ''' -----------------------------------------------------------------------
    ''' <summary>
    '''     コントロール初期化処理
    ''' </summary>
    ''' <param name="objToolTip">Tooltipオブジェクト</param>
    ''' -----------------------------------------------------------------------
    Public Sub InitControl(ByRef objToolTip As ToolTip)

        ' The same ToolTip is handed to every control. Each combo is passed with its caption
        ' label, and the first argument is Nothing for both combos.
        Call GsLpPh20Plugin.GUI.UserComponent.CCheckBox.InitControl(Me.chkData_Acs, objToolTip)
        Call GsLpPh20Plugin.GUI.UserComponent.CComboBox.InitControl(Nothing, Me.cmbMono, Me.lblMono_Acs, objToolTip)
        Call GsLpPh20Plugin.GUI.UserComponent.CComboBox.InitControl(Nothing, Me.cmbBack, Me.lblBack_Acs, objToolTip)

    End Sub

#End Region

End Class
End Namespace
