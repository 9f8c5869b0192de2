' Edits a time range with two hour-and-minute pickers, numOnTime and numOffTime, and moves the
' range between the pickers and either a CWeeklyTimerSetting or a CLunchTime. Weekly settings map
' on to on and off to off. Lunch times are swapped in both SetData and GetData, so the on-time
' picker holds the lunch OffTime. GetText and GetValue combine the two pickers' own results, and a
' change in either picker is raised again as this control's DataChanged. InitControl must run
' first, because it stores the parameter info used for the no-setting message and initialises both
' pickers.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.MdiChild.AdminSetting.UserControl
Public Class UCtlAdminTimeRangeSetting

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
    ''' Raised when either picker changes, with this control as sender.
    ''' </summary>
    Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' Creates the two pickers and the caption labels that every other member of this control uses.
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

    '''-------------------------------------------------------------------------------
    ''' <summary>
    ''' オン時間表示
    ''' </summary>
    ''' <value>オン時間</value>
    ''' <remarks></remarks>
    '''-------------------------------------------------------------------------------
    Public Property TitleOnTime() As String
        Get
            Return lblOnTime_Acs.Text
        End Get
        Set(ByVal value As String)
            lblOnTime_Acs.Text = value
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
            Return lblOffTime_Acs.Text
        End Get
        Set(ByVal value As String)
            lblOffTime_Acs.Text = value
        End Set
    End Property


#End Region

#Region "イベントプロシージャ"


    ''' <summary>
    ''' Both picker events lead into one DataChanged, so a listener cannot tell from the sender
    ''' which of the two times changed.
    ''' </summary>
    Private Sub numOffTime_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numOffTime.DataChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

    Private Sub numOnTime_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numOnTime.DataChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

#End Region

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
        ' Each picker also keeps the loaded value as its fallback for when it is disabled.
        With _WeeklyTimerSetting
            numOnTime.SetData(.OnTime)
            numOffTime.SetData(.OffTime)
        End With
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
        With _LunchTime
            ' Swapped relative to the weekly overload: the first picker shows OffTime and the
            ' second shows OnTime.
            numOnTime.SetData(.OffTime)
            numOffTime.SetData(.OnTime)
        End With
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
    Public Sub GetData(ByVal _WeeklyTimerSetting As CWeeklyTimerSetting)
        ' Each picker writes its hour and minute into the passed object, or its last loaded values
        ' if it is disabled.
        With _WeeklyTimerSetting
            numOnTime.GetData(.OnTime)
            numOffTime.GetData(.OffTime)
        End With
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
    Public Sub GetData(ByVal _LunchTime As CLunchTime)
        With _LunchTime
            ' Must stay the mirror of SetData(CLunchTime): if only one of the two were changed, a
            ' lunch time read back would have its OnTime and OffTime exchanged.
            numOnTime.GetData(.OffTime)
            numOffTime.GetData(.OnTime)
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

        ' Joins the pickers' padded texts, e.g. 08:30 - 17:00. Each picker applies its own enabled
        ' check, so an enabled range with one picker disabled can show that picker's no-setting
        ' message in place of its time.
        If Me.Enabled Or myDispSpread Then
            Return numOnTime.GetText() & " - " & numOffTime.GetText()
        End If

        ' Reached only when this control is disabled and the flag is cleared, and myParameterInfo
        ' must already have been set by InitControl.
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
        ' Each picker returns "hour,minute", so the result has four fields, e.g. 8,30,17,0. For a
        ' lunch time the first pair is the lunch OffTime because of the swapped mapping.
        Return CreateValueList(numOnTime.GetValue(), numOffTime.GetValue())
    End Function
#End Region


#Region "System.String CreateValueList(String,String)"
    '''-------------------------------------------------------------------------------
    ''' <summary>
    ''' 時間設定データを作成します。
    ''' </summary>
    ''' <param name="_OnTime">オン時間</param>
    ''' <param name="_OffTime">オフ時間</param>
    ''' <returns>時間設定データ</returns>
    ''' <remarks>
    '''   時間設定データを作成します。
    ''' </remarks>
    '''-------------------------------------------------------------------------------
    Public Shared Function CreateValueList(ByVal _OnTime As String, ByVal _OffTime As String) As String
        ' A plain comma join with no escaping or padding. UCtlAdminTimeRange.CreateValueList also
        ' relies on this format, so any change here changes both value strings.
        Return _OnTime & "," & _OffTime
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
        ' 変数にセット
        myParameterInfo = objParameterInfo
        myDispSpread = blnDispSpread

        ' Both pickers share one tooltip, the same parameter info and the same flag.
        Me.numOnTime.InitControl(objToolTip, myParameterInfo, myDispSpread)
        Me.numOffTime.InitControl(objToolTip, myParameterInfo, myDispSpread)

        ' Each call appends another colon to both captions, so set the titles before this method
        ' and call it only once.
        Me.lblOnTime_Acs.Text = Me.lblOnTime_Acs.Text & ":"
        Me.lblOffTime_Acs.Text = Me.lblOffTime_Acs.Text & ":"

    End Sub

#End Region

#Region "内部関数一覧"

#End Region


End Class
End Namespace
