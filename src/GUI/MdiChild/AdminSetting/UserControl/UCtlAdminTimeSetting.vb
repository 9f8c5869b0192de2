' Lets the user pick a time of day from an hour list (0 to 23) and a minute list (0 to 59), and
' converts it to and from a CCommonTimeAccessValue. SetData selects the matching items and also
' remembers the loaded hour and minute. Whenever the control is disabled, GetData and GetValue
' report those remembered values instead of the combo selections. InitControl fills both lists and
' only then attaches the change handlers, so it must run before SetData for a selection to find
' its item. GetText gives a zero-padded display form, while GetValue and CreateValueList give an
' unpadded hour,minute pair.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.Library.Combo
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.MdiChild.AdminSetting.UserControl
Public Class UCtlAdminTimeSetting



#Region "定数宣言"
#End Region

#Region "列挙型一覧"

#End Region

#Region "クラス内変数"
    '''-------------------------------------------------------------------------------
    ''' <summary>
    ''' パラメータ情報を設定します。
    ''' </summary>
    ''' <remarks></remarks>
    '''-------------------------------------------------------------------------------
    Private myParameterInfo As CParameterInfo

    '''-------------------------------------------------------------------------------
    ''' <summary>
    ''' 未設定項目をSpreadに表示するフラグを保持します。
    ''' </summary>
    ''' <remarks></remarks>
    '''-------------------------------------------------------------------------------
    Private myDispSpread As Boolean

    '''-------------------------------------------------------------------------------
    ''' <summary>
    ''' 時の初期値を設定します。
    ''' </summary>
    ''' <remarks></remarks>
    '''-------------------------------------------------------------------------------
    Private myInitHour As Integer

    '''-------------------------------------------------------------------------------
    ''' <summary>
    ''' 分の初期値を設定します。
    ''' </summary>
    ''' <remarks></remarks>
    '''-------------------------------------------------------------------------------
    Private myInitMinutes As Integer
#End Region

#Region "クラス内定数/変数/列挙定数(Enum)"


#End Region

#Region "イベント定義"
    ''' <summary>
    ''' Raised on a change to either combo once InitControl has attached the handlers, with this
    ''' control as sender.
    ''' </summary>
    Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' Creates cmbHour and cmbMunites empty, and their items are added only by InitControl.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub


#End Region

#Region "デストラクタ"

#End Region

#Region "プロパティ"

#End Region

#Region "System.Void SetData(CCommonTimeAccessValue)"
    '''-------------------------------------------------------------------------------
    ''' <summary>
    '''   時間設定データを表示します。
    ''' </summary>
    ''' <param name="_CommonTimeAccessValue">時間設定データ</param>
    ''' <remarks>
    '''   時間設定データをコントロールに表示します。
    ''' </remarks>
    '''-------------------------------------------------------------------------------
    Public Sub SetData(ByVal _CommonTimeAccessValue As CCommonTimeAccessValue)
        ' SelectedValue is set as a string because each list item's value is the number's plain
        ' text, e.g. hour 7 selects the item "7".
        With _CommonTimeAccessValue
            cmbHour.SelectedValue = CStr(.HourValue)
            cmbMunites.SelectedValue = CStr(.MinuteValue)

            ' Remembered as the fallback that GetData and GetValue return while the control is
            ' disabled, so a disabled picker reports what was loaded rather than its combo
            ' selection.
            myInitHour = .HourValue
            myInitMinutes = .MinuteValue
        End With
    End Sub
#End Region

#Region "System.Void GetData(CCommonTimeAccessValue)"
    '''-------------------------------------------------------------------------------
    ''' <summary>
    '''   時間設定データを取得します。
    ''' </summary>
    ''' <param name="_CommonTimeAccessValue">時間設定データ</param>
    ''' <remarks>
    '''   時間設定データを取得します。
    ''' </remarks>
    '''-------------------------------------------------------------------------------
    Public Sub GetData(ByVal _CommonTimeAccessValue As CCommonTimeAccessValue)
        With _CommonTimeAccessValue
            ' MyBase.Enabled is also false when a parent container is disabled, so a picker inside
            ' a disabled row writes back exactly what SetData loaded.
            If MyBase.Enabled Then
                .HourValue = CInt(cmbHour.SelectedValue)
                .MinuteValue = CInt(cmbMunites.SelectedValue)
            Else
                .HourValue = myInitHour
                .MinuteValue = myInitMinutes
            End If
        End With
    End Sub

#End Region

#Region "System.String GetText()"
    '''-------------------------------------------------------------------------------
    ''' <summary>
    '''   入力されている値を表示用に取得します。
    ''' </summary>
    ''' <returns>テキスト化した設定値</returns>
    ''' <remarks>
    '''   入力されている値を表示用に取得します。
    ''' </remarks>
    '''-------------------------------------------------------------------------------
    Public Function GetText() As String

        ' Pads the displayed item texts, so hour 8 and minute 5 show as 08:05. The text is shown
        ' even while disabled if the display flag from InitControl is set.
        If MyBase.Enabled Or myDispSpread Then
            Return cmbHour.Text.PadLeft(2, "0"c) & ":" & cmbMunites.Text.PadLeft(2, "0"c)
        End If

        ' Only a disabled control with the flag cleared reaches here, and it needs myParameterInfo
        ' from InitControl.
        Return myParameterInfo.GetNoSettingMessage()

    End Function
#End Region

#Region "System.String GetValue()"
    '''-------------------------------------------------------------------------------
    ''' <summary>
    '''   入力されている値を取得します。
    ''' </summary>
    ''' <returns>データ値</returns>
    ''' <remarks>
    '''   入力されている値を取得します。
    ''' </remarks>
    '''-------------------------------------------------------------------------------
    Public Function GetValue() As String

        ' Same enabled rule as GetData: the combo selection when enabled, otherwise the values
        ' from the last SetData, which are 0 and 0 if SetData never ran.
        If MyBase.Enabled Then
            Return CreateValueList(CInt(cmbHour.SelectedValue), CInt(cmbMunites.SelectedValue))
        End If

        Return CreateValueList(myInitHour, myInitMinutes)

    End Function
#End Region


#Region "System.String CreateValueList(Int32,Int32)"
    '''-------------------------------------------------------------------------------
    ''' <summary>
    ''' 時間設定データを作成します。
    ''' </summary>
    ''' <param name="_Hour">時間</param>
    ''' <param name="_Munites">分</param>
    ''' <returns>時間設定データ</returns>
    ''' <remarks>
    '''   時間設定データを作成します。
    ''' </remarks>
    '''-------------------------------------------------------------------------------
    Public Shared Function CreateValueList(ByVal _Hour As Integer, ByVal _Munites As Integer) As String
        ' No padding: hour 8 and minute 5 give "8,5", unlike the 08:05 from GetText.
        Return CStr(_Hour) & "," & CStr(_Munites)
    End Function
#End Region

#Region "System.Void InitControl(ref System.Windows.Forms.ToolTip, CParameterInfo, Boolean)"
    '''-------------------------------------------------------------------------------
    ''' <summary>
    ''' コントロールの初期化をするメソッド
    ''' </summary>
    ''' <param name="objToolTip">ツールチップコントロール(情報表示用)</param>
    ''' <param name="objParameterInfo">パラメータ情報</param>
    ''' <param name="blnDispSpread">未設定時スプレッド表示フラグ</param>
    ''' <remarks>コントロールの初期化をするメソッド</remarks>
    '''-------------------------------------------------------------------------------
    Public Sub InitControl(ByRef objToolTip As System.Windows.Forms.ToolTip, _
                           ByVal objParameterInfo As CParameterInfo, _
                           Optional ByVal blnDispSpread As Boolean = True)
        ' コントロール初期化
        CFormUtility.SetComboBoxItem(cmbHour, GetSettingHourList())
        ' Hours run from 0 to 23 and minutes from 0 to 59, and each item holds the number as both
        ' its text and its value.
        CFormUtility.SetComboBoxItem(cmbMunites, GetSettingMunitesList())

        ' 変数にセット
        myParameterInfo = objParameterInfo
        myDispSpread = blnDispSpread

        ' Attached only after the lists are filled, so populating them raises no DataChanged. Each
        ' further call to InitControl adds another handler, and one change would then raise
        ' DataChanged once per call.
        AddHandler cmbHour.SelectedValueChanged, AddressOf cmbHour_SelectedValueChanged
        AddHandler cmbMunites.SelectedValueChanged, AddressOf cmbMunites_SelectedValueChanged
    End Sub
#End Region

#Region "時のコンポーネントリスト表示処理なClassを返す"
    Private Function GetSettingHourList() As ArrayList
        Dim array As New ArrayList
        ' 24 unpadded entries: the item for nine reads "9", which GetText pads for display.
        For i As Integer = 0 To 23
            array.Add(New CComboBoxListItem(i.ToString, i.ToString))
        Next

        Return array
    End Function
#End Region

#Region "分のコンポーネントリストを取得する"
    Private Function GetSettingMunitesList() As ArrayList
        Dim array As New ArrayList

        ' 60 entries, 0 to 59, in the same unpadded form.
        For i As Integer = 0 To 59
            array.Add(New CComboBoxListItem(i.ToString, i.ToString))
        Next

        Return array
    End Function
#End Region


#Region "コントロールのイベントプロシージャ"
    '''-----------------------------------------------------------------------------------
    ''' <summary>
    '''   設定項目の値が変更された際のイベントプロシージャ
    ''' </summary>
    ''' <param name="sender">イベントの発生元の参照を取得できます。</param>
    ''' <param name="e">イベントのハンドラに渡すイベント引数</param>
    ''' <remarks></remarks>
    '''-----------------------------------------------------------------------------------
    Private Sub cmbHour_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Raised with this control as sender. A SetData call after InitControl also raises it when
        ' the selection actually changes.
        RaiseEvent DataChanged(Me, e)

    End Sub

    Private Sub cmbMunites_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The minute combo follows the same rule as the hour combo, so a change to either one is
        ' reported the same way.
        RaiseEvent DataChanged(Me, e)
    End Sub

#End Region


End Class
End Namespace
