' Wraps a combo box with a title label and a help label as one admin setting row. InitControl must
' run first: it stores the parameter info and the print-list flag, fills the combo, applies the
' display setup and hooks selection changes so they surface as DataChanged. SetData then records
' the starting value, and GetData and GetValue fall back to that stored value when the combo gives
' none or the control is disabled. GetText supplies the printable text for the screen print.
Imports System.Windows.Forms

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace GUI.MdiChild.AdminSetting.UserControl
''' <summary>
''' 【アドミン設定】共通［コンボ］ユーザコントロールクラス
''' </summary>
''' <remarks></remarks>
Partial Public Class UCtlAdminCombo


#Region "☆イベント関連"

    ' 値変更 代理人
    Public Delegate Sub DataChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    ' 値変更 イベント
    Public Event DataChanged As DataChangedEventHandler

#End Region

#Region "☆フィールド"

    ''' <summary>パラメータ情報</summary>
    Private myParameterInfo As CParameterInfo

    ''' <summary>初期時の選択値</summary>
    Private myOriginalSelectedValue As String

    ''' <summary>初期時に一覧内容を表示したかどうか</summary>
    Private myDispSpread As Boolean

#End Region

#Region "☆プロパティ"

    ''' <summary>
    ''' タイトルテキスト
    ''' </summary>
    Public Property TitleText() As String
        Get
            ' The title label's text doubles as this property's storage, so the label and the
            ' property stay in step.
            Return lblTitle_Acs.Text
        End Get
        Set(ByVal Value As String)
            lblTitle_Acs.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' 説明テキスト
    ''' </summary>
    Public Property HelpText() As String
        Get
            ' Reads straight from the help label, so no separate field is kept.
            Return lblDetail.Text
        End Get
        Set(ByVal Value As String)
            lblDetail.Text = Value
        End Set
    End Property

#End Region

#Region "☆メソッド"

    ''' <summary>
    ''' 【アドミン設定】共通［コンボ］個別パラメータデータのセット
    ''' </summary>
    ''' <param name="_SelectedValue">選択値</param>
    ''' <remarks></remarks>
    Public Sub SetData(ByVal _SelectedValue As String)

        ' If InitControl has already attached the handler, a selection change made here can also
        ' raise DataChanged.
        Me.cmbData.SelectedValue = _SelectedValue
        ' Kept as the fallback that GetData and GetValue return when the combo cannot supply a
        ' value.
        Me.myOriginalSelectedValue = _SelectedValue

    End Sub

    ''' <summary>
    ''' 【アドミン設定】共通［コンボ］個別パラメータデータの取得
    ''' </summary>
    ''' <param name="_SelectedValue">選択値</param>
    ''' <remarks></remarks>
    Public Sub GetData(ByRef _SelectedValue As String)

        ' A null SelectedValue, for example when nothing is selected, leaves the caller with the
        ' starting value instead of an empty one.
        If Not Me.cmbData.SelectedValue Is Nothing Then
            _SelectedValue = CStr(Me.cmbData.SelectedValue)
        Else
            _SelectedValue = Me.myOriginalSelectedValue
        End If

    End Sub

    ''' <summary>
    ''' テキスト取得(画面印刷用)
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetText() As String

        ' The print text comes from the combo when it is enabled or when the print-list flag is
        ' set. With the default flag of True, even a disabled control prints its text. Only a
        ' disabled control whose flag is False prints the no-setting message.
        If ((Me.Enabled = True) Or (Me.myDispSpread = True)) Then
            Return Me.cmbData.Text
        Else
            ' Depends on InitControl having stored the parameter info.
            Return Me.myParameterInfo.GetNoSettingMessage()
        End If

    End Function

    ''' <summary>
    ''' 値取得(制御用)
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetValue() As String

        ' Unlike GetText, the print-list flag has no effect here: a disabled control always yields
        ' the starting value from SetData.
        If (Me.Enabled = True) Then
            Return CStr(Me.cmbData.SelectedValue)
        Else
            Return Me.myOriginalSelectedValue
        End If

    End Function

    ''' <summary>
    ''' 値変更イベント発生
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub cmbData_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Passes this user control as the sender rather than the inner combo, so listeners see the
        ' whole row.
        RaiseEvent DataChanged(Me, e)
    End Sub

    ''' <summary>
    ''' コントロール初期表示設定処理
    ''' </summary>
    ''' <param name="objDefineItem">定義情報</param>
    ''' <param name="aryComboList">セットするコンボリスト</param>
    ''' <param name="objToolTip">ツールチップ</param>
    ''' <param name="objParameterInfo">パラメータ情報</param>
    ''' <param name="blnDispSpread">画面印刷一覧表示フラグ(省略時はTrueをセット)</param>
    ''' <remarks></remarks>
    Public Sub InitControl(ByVal objDefineItem As CDefineItem, _
                           ByVal aryComboList As System.Collections.ArrayList, _
                           ByRef objToolTip As System.Windows.Forms.ToolTip, _
                           ByVal objParameterInfo As CParameterInfo, _
                            Optional ByVal blnDispSpread As Boolean = True)

        ' パラメータ情報
        Me.myParameterInfo = objParameterInfo

        ' 画面印刷一覧表示フラグ
        Me.myDispSpread = blnDispSpread

        '-------------------------------------------------------------------------
        ' コンボボックス設定
        '-------------------------------------------------------------------------
        Library.CFormUtility.SetComboBoxItem(Me.cmbData, aryComboList)

        '-------------------------------------------------------------------------
        ' 初期表示設定
        '-------------------------------------------------------------------------
        GUI.UserComponent.CComboBox.InitControl(objDefineItem, Me.cmbData, Me.lblTitle_Acs, objToolTip)

        '-------------------------------------------------------------------------
        ' イベントハンドラセット
        '-------------------------------------------------------------------------
        AddHandler Me.cmbData.SelectedValueChanged, AddressOf Me.cmbData_SelectedValueChanged

    End Sub

#End Region

End Class
End Namespace
