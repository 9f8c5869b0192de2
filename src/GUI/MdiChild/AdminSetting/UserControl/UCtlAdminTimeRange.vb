' Presents one weekday's on/off time range as a labelled row. It wraps an inner range control,
' ctlTimeRange, with a weekday caption and a help text. Loading, reading, text and value
' formatting and initialisation are all passed through to ctlTimeRange, and its DataChanged event
' is raised again with this row as sender. InitControl must run before use: it stores the
' parameter info and display flag that GetText needs when the row is disabled, and it initialises
' the inner control. CreateValueList builds the same comma-separated value string straight from a
' CWeeklyTimerSetting, without reading any control.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.Library.Combo
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.MdiChild.AdminSetting.UserControl
Public Class UCtlAdminTimeRange

#Region "定数宣言"
#End Region

#Region "列挙型一覧"

#End Region

#Region "クラス内変数"
    '''-------------------------------------------------------------------------------
    ''' <summary>
    ''' パラメーター情報を保持します。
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
#End Region

#Region "クラス内定数/変数/列挙定数(Enum)"


#End Region

#Region "イベント定義"
    ''' <summary>
    ''' Raised whenever the inner range control reports a change to either time, with this row as
    ''' sender rather than the inner control, so listeners can tell which weekday row changed.
    ''' </summary>
    Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' InitializeComponent creates lblWeekDay, lblDetail and ctlTimeRange, so every property and
    ''' method of this row depends on it having run first.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        myInit()
    End Sub


#End Region

#Region "デストラクタ"

#End Region

#Region "プロパティ"

    ''' <summary>
    ''' InitControl appends a colon to whatever this caption holds at that moment, so set it before
    ''' InitControl or the colon is lost.
    ''' </summary>
    Public Property TitleWeekDay() As String
        Get
            Return lblWeekDay.Text
        End Get
        Set(ByVal value As String)
            lblWeekDay.Text = value
        End Set
    End Property


    '''-------------------------------------------------------------------------------
    ''' <summary>
    ''' オン時間表示
    ''' </summary>
    ''' <value>オン時間</value>
    ''' <remarks></remarks>
    '''-------------------------------------------------------------------------------
    Public Property TitleOnTime() As String
        Get
            ' Reads and writes the inner control's own caption label, so this is the same text as
            ' ctlTimeRange.TitleOnTime.
            Return ctlTimeRange.lblOnTime_Acs.Text
        End Get
        Set(ByVal value As String)
            ctlTimeRange.lblOnTime_Acs.Text = value
        End Set
    End Property

    '''-------------------------------------------------------------------------------
    ''' <summary>
    ''' オフ時間表示
    ''' </summary>
    ''' <value>オフ時間</value>
    ''' <remarks></remarks>
    '''-------------------------------------------------------------------------------
    Public Property TitleOffTime() As String
        Get
            ' Shares the inner control's off-time caption label in the same way as TitleOnTime.
            Return ctlTimeRange.lblOffTime_Acs.Text
        End Get
        Set(ByVal value As String)
            ctlTimeRange.lblOffTime_Acs.Text = value
        End Set
    End Property


    '''-------------------------------------------------------------------------------
    ''' <summary>
    ''' テキスト
    ''' </summary>
    ''' <value>テキスト</value>
    ''' <remarks></remarks>
    '''-------------------------------------------------------------------------------
    Public Property HelpText() As String
        Get
            Return lblDetail.Text
        End Get
        Set(ByVal value As String)
            lblDetail.Text = value
        End Set
    End Property


    
#End Region

#Region "WeeklyTimerSetting"

#Region "System.Void SetData(CWeeklyTimerSetting)"
    '''-------------------------------------------------------------------------------
    ''' <summary>
    '''   時間設定データを表示します。
    ''' </summary>
    ''' <param name="_WeeklyTimerSetting">設定項目</param>
    ''' <remarks>
    '''   時間設定データをコントロールに表示します。
    ''' </remarks>
    '''-------------------------------------------------------------------------------
    Public Sub SetData(ByVal _WeeklyTimerSetting As CWeeklyTimerSetting)
        ' The inner control puts OnTime into its first picker and OffTime into its second.
        ctlTimeRange.SetData(_WeeklyTimerSetting)
    End Sub
#End Region

#Region "System.Void SetData(CLunchTime)"
    '''-------------------------------------------------------------------------------
    ''' <summary>
    '''   時間設定データを表示します。
    ''' </summary>
    ''' <param name="_LunchTime">時間設定</param>
    ''' <remarks>
    '''   時間設定データを表示します。
    ''' </remarks>
    '''-------------------------------------------------------------------------------
    Public Sub SetData(ByVal _LunchTime As CLunchTime)
        ' For a lunch time the inner control swaps the fields: its on-time picker shows OffTime
        ' and its off-time picker shows OnTime.
        ctlTimeRange.SetData(_LunchTime)
    End Sub
#End Region


#Region "System.Void GetData(CWeeklyTimerSetting)"
    '''-------------------------------------------------------------------------------
    ''' <summary>
    '''   時間設定データを取得します。
    ''' </summary>
    ''' <param name="_WeeklyTimerSetting">設定項目</param>
    ''' <remarks>
    '''   時間設定データを取得します。
    ''' </remarks>
    '''-------------------------------------------------------------------------------
    Public Sub GetData(ByRef _WeeklyTimerSetting As CWeeklyTimerSetting)
        ' The picked times are written back into the fields of the object passed in. A disabled
        ' picker writes back the values last loaded by SetData instead of its combo selection.
        ctlTimeRange.GetData(_WeeklyTimerSetting)
    End Sub
#End Region

#Region "System.Void GetData(CLunchTime)"
    '''-------------------------------------------------------------------------------
    ''' <summary>
    '''   時間設定データを取得します。
    ''' </summary>
    ''' <param name="_LunchTime">時間設定</param>
    ''' <remarks>
    '''   時間設定データを取得します。
    ''' </remarks>
    '''-------------------------------------------------------------------------------
    Public Sub GetData(ByRef _LunchTime As CLunchTime)
        ' Uses the same swapped mapping as SetData(CLunchTime), so a lunch time that is loaded and
        ' then read back keeps its OnTime and OffTime in place.
        ctlTimeRange.GetData(_LunchTime)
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

        ' When the row is enabled, or the display flag from InitControl is set, the real range
        ' text is shown, e.g. 08:30 - 17:00. Only a disabled row with the flag cleared falls back
        ' to the no-setting message, which needs myParameterInfo from InitControl.
        If Me.Enabled Or myDispSpread Then
            Return ctlTimeRange.GetText()
        End If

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
        ' Yields four comma-separated numbers in picker order, e.g. 8,30,17,0 for 8:30 to 17:00.
        Return ctlTimeRange.GetValue()
    End Function
#End Region


#Region "System.String CreateValueList(CWeeklyTimerSetting)"

    ''' <summary>
    ''' Builds the GetValue format straight from the data object, always on time first: OnTime 8:30
    ''' and OffTime 17:00 give "8,30" and "17,0", which are joined into "8,30,17,0", without zero
    ''' padding.
    ''' </summary>
    Public Function CreateValueList(ByVal _WeeklyTimerSetting As CWeeklyTimerSetting) As String
        Dim OnTime As String = ""
        Dim OffTime As String = ""

        With _WeeklyTimerSetting
            OnTime = UCtlAdminTimeSetting.CreateValueList(.OnTime.HourValue, .OnTime.MinuteValue)
            OffTime = UCtlAdminTimeSetting.CreateValueList(.OffTime.HourValue, .OffTime.MinuteValue)
        End With

        Return UCtlAdminTimeRangeSetting.CreateValueList(OnTime, OffTime)

    End Function
#End Region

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
        ' 変数にセット
        myParameterInfo = objParameterInfo
        myDispSpread = blnDispSpread

        ' The same tooltip, parameter info and flag are handed down, so the inner pickers follow
        ' the same disabled-display rule as this row.
        Me.ctlTimeRange.InitControl(objToolTip, myParameterInfo, myDispSpread)

        ' Each call adds one more colon to the caption, so InitControl is meant to run once per
        ' row.
        Me.lblWeekDay.Text = Me.lblWeekDay.Text & ":"

    End Sub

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
    Private Sub ctlTimeRange_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlTimeRange.DataChanged
        ' Raising the event again with Me as sender hides the inner control from listeners of this
        ' row.
        RaiseEvent DataChanged(Me, e)
    End Sub


#End Region

#Region "内部関数一覧"

    '''-------------------------------------------------------------------------------
    ''' <summary>
    ''' 初期化処理
    ''' </summary>
    ''' <remarks></remarks>
    '''-------------------------------------------------------------------------------
    Private Sub myInit()
    End Sub

#End Region

End Class
End Namespace
