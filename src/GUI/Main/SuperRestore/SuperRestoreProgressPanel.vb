' Runs the super restore communication sequence on a background thread while thread timers move a
' progress bar on the panel. Load builds the sequence from the shared setting object, using the
' log and data paths, the first device and the management info. A one-shot start timer then
' subscribes to the sequence's progress, pause and end events and starts the thread. A repeating
' progress timer moves the bar toward the percentage the sequence last reported. Once TaskEnd has
' written the result into the setting and set the end flag, the timer fills the bar and raises
' OnNextEvent on the UI thread.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.SdkLib.ComSequence
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.Backup

Namespace GUI.Main.SuperRestore
''' <summary> 処理中パネル </summary>
Public Class SuperRestoreProgressPanel
    Inherits UserControl
    Implements IWizardPanel

    ''' <summary> 通信シーケンス </summary>
    Public ComExecutable As IComExecutable

    ''' <summary> 次パネルへの切り替えを通知するデリゲート </summary>
    Private Delegate Sub OnNextEventDelegate()
    ''' <summary> 呼び出しデリゲート </summary>
    Private Delegate Sub CallDelegate()

    ''' <summary> バックグラウンドで通信を行うスレッド </summary>
    Private myThread As Threading.Thread
    ''' <summary> プログレスバーアニメーション用タイマーのインターバル(msec) </summary>
    Private Const TIMER_INTERVAL As Integer = 100
    ''' <summary> 処理が完了した時点で一気に進捗バーが伸びるのを避けるため,あらかじめメモリを分割しておく </summary>
    Private Const PROGRESS_VALUE As Integer = 10
    ''' <summary> タスク完了フラグ </summary>
    Private myTaskEnd As Boolean = False
    ''' <summary>スレッドタイマー.</summary>
    Private m_ProgressTimer As Threading.Timer
    ''' <summary>スレッドタイマー.</summary>
    Private m_StartTimer As Threading.Timer
    ''' <summary>
    ''' Scales the bar's range: 30 × PROGRESS_VALUE × PROGRESS_VALUE gives a maximum of 3000, so one
    ''' normal tick of 10 units moves the bar 1/300 of the way.
    ''' </summary>
    Private m_ProcessingTime As Integer = 30
    ''' <summary>次パネルへの切り替えを通知するイベント</summary>
    Public Event OnNextEvent As IWizardPanel.OnNextEventEventHandler Implements IWizardPanel.OnNextEvent

    Private m_Started As Boolean = False

    ''' <summary>カルチャ情報.</summary>
    Private culture As System.Globalization.CultureInfo
    ''' <summary>次の目標値</summary>
    Private m_NextProgressValue As Integer
    ''' <summary>スーパーリセット設定情報</summary>
    Private m_SuperRestoreSetting As CSuperRestoreSetting

    ''' <summary>ステップ毎の進捗率</summary>
    Private m_StepValue As Integer = 0

    ''' <summary>初期表示処理を行うコンストラクタです。</summary>
    Public Sub New()

        Me.InitializeComponent()

        'コントロール初期化処理
        Call InitControl()

    End Sub

    ''' <summary>
    ''' キー押下イベント
    ''' </summary>
    Private Sub FCommonProgress_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        'Alt+F4キーによるパネルクローズを防止
        If e.Alt = True AndAlso e.KeyCode = Keys.F4 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' ロード処理を行います。
    ''' </summary>
    Private Sub FCommonProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'カルチャ情報取得.
        Dim cultureInfo As New System.Globalization.CultureInfo(System.Globalization.CultureInfo.CurrentUICulture.Name)

        'CultureInfoの保管.
        Try
            culture = cultureInfo
        Catch ex As Exception

        End Try
        'コントロール初期化処理
        Call InitControl()

        ' Only the first entry of MfpDataList is used, so SuperRestoreSetting must already be
        ' assigned and hold at least one entry before Load runs, or this line throws.
        Dim device As CDevice = Me.SuperRestoreSetting.CommonBackupContainer.MfpDataList(0).IntegratedMfpData.Device
        Dim logFileName As String = Me.SuperRestoreSetting.LogFilename

        ' Cleared before the new sequence is created so that an end flag left from an earlier run
        ' cannot make the progress timer finish at once.
        Me.myTaskEnd = False
        ComExecutable = New CSuperRestoreSequence(Me.SuperRestoreSetting.LogFolderPath, logFileName, Me.SuperRestoreSetting.DataFolderPath)
        ComExecutable.Device = device
        ComExecutable.DeviceManagementInfo = CType(Me.SuperRestoreSetting.ManagementInfo, CDeviceManagementInfo)

        ' Computed once at load, for example 30 × 10 × 10 = 3000, and later targets are scaled
        ' against this value.
        ProgressBar1.Maximum = m_ProcessingTime * PROGRESS_VALUE * PROGRESS_VALUE

        ' Starting through a timer lets Load return and the panel appear before communication
        ' begins; the 500 ms period never repeats because startByTimer stops the timer on its
        ' first call.
        m_StartTimer = New Threading.Timer(AddressOf Me.startByTimer, Nothing, 300, 500)

    End Sub

    ''' <summary>
    ''' 開始タイマー処理：開始タイマーを止め、通信シーケンスのイベントを受け取り、画面のカルチャで
    ''' 通信スレッドを開始して進捗タイマーを動かす。
    ''' </summary>
    Private Sub startByTimer(ByVal sender As Object)
        ' Stopped first so that another start-timer tick does not subscribe the handlers twice and
        ' start a second communication thread.
        m_StartTimer.Change(-1, -1)
        ' The handlers are attached before the thread starts, so no progress, pause or end event
        ' raised early by Execute is missed.
        AddHandler ComExecutable.NextProgress, AddressOf OnNextProgress
        AddHandler ComExecutable.PauseProgress, AddressOf OnPauseProgress
        AddHandler ComExecutable.TaskEnd, AddressOf TaskEnd
        myThread = New System.Threading.Thread(AddressOf ComExecutable.Execute)
        ' The thread takes the UI culture captured in Load, so culture-dependent work inside the
        ' sequence matches the panel's language.
        myThread.CurrentUICulture = culture
        ' The progress timer is created before Start so that a PauseProgress raised right away by
        ' the sequence finds m_ProgressTimer already set.
        m_ProgressTimer = New System.Threading.Timer(AddressOf progressByTimer, Nothing, 300, TIMER_INTERVAL)
        myThread.Start()
    End Sub

    ''' <summary>一時停止.</summary>
    ''' <param name="onOff">True:再生/False:一時停止</param>
    Private Sub OnPauseProgress(ByVal onOff As Boolean)
        ' A True value resumes ticking immediately with a due time of 0, and a False value
        ' suspends the timer with -1, -1 until the sequence resumes it.
        If (onOff) Then
            m_ProgressTimer.Change(0, TIMER_INTERVAL)
        Else
            m_ProgressTimer.Change(-1, -1)
        End If
    End Sub

    ''' <summary>定期タイマー処理を行います。</summary>
    Private Sub progressByTimer(ByVal sender As Object)
        ' Normal completion means the thread is gone or has finished after TaskEnd. The next
        ' branch handles an end flag that is set while the thread is still alive. Otherwise the
        ' tick only animates the bar.
        If (Me.myThread Is Nothing OrElse _
               ((Not Me.myThread.IsAlive) AndAlso (Me.myTaskEnd))) Then
            'スレッドが終了したら、タイマーを解放する
            Try
                If (Not Me.m_ProgressTimer Is Nothing) Then
                    Me.m_ProgressTimer.Change(-1, -1)
                    Me.m_ProgressTimer.Dispose()
                End If
            Catch ex As Exception

            End Try
            '一気にProgressBarをMAXに表示する
            Dim difference As Integer = ProgressBar1.Maximum - ProgressBar1.Value
            '現在のProgress値と目標値の差が大きい場合
            If (difference > ProgressBar1.Maximum * 0.1) Then
                ' For example, with the bar at 1200 of 3000 the gap of 1800 is above 300 (10%), so
                ' it fills in steps of 18 every 20 ms. It stops once another step would reach
                ' 3000, so the bar may end slightly short of full.
                Dim theDifference As Double = difference / 100
                ' TIMER_INTERVAL is reused here as a loop bound, so there are at most 101
                ' iterations of 20 ms, about 2 seconds on the timer thread.
                For i As Integer = 0 To TIMER_INTERVAL
                    System.Threading.Thread.Sleep(20)
                    '目標値に達していたらループ脱出
                    If (ProgressBar1.Value + Convert.ToInt32(theDifference) >= ProgressBar1.Maximum) Then
                        Exit For
                    End If
                    Me.m_StepValue = Convert.ToInt32(theDifference)
                    ' Timer callbacks run on a thread-pool thread, so the ProgressBar update is
                    ' passed to the UI thread through Invoke.
                    Invoke(New CallDelegate(AddressOf SetProgressValue))

                Next
            End If
            Dim del As New OnNextEventDelegate(AddressOf InvokeOnNextEvent)
            ' OnNextEvent is raised on the UI thread so that handlers can switch panels directly;
            ' Exit Sub then skips the animation below.
            Invoke(del, New Object() {})
            Exit Sub
        ElseIf (Me.myTaskEnd) Then
            'スレッドが終了していないが、タスクがEnd状態になっている場合タイマーを停止する。
            Try
                If (Not Me.m_ProgressTimer Is Nothing) Then
                    Me.m_ProgressTimer.Change(-1, -1)
                    Me.m_ProgressTimer.Dispose()
                End If
            Catch ex As Exception

            End Try

            'スレッドを解放する
            If Not Me.myThread Is Nothing Then
                Try
                    Me.myThread.Abort()
                    Me.myThread = Nothing
                Catch ex As Exception

                End Try
            End If

            ' Same hand-off as the completion path above, but the bar is not filled first.
            Dim del As New OnNextEventDelegate(AddressOf InvokeOnNextEvent)
            Invoke(del, New Object() {})
            Exit Sub
        End If

        'ステップで設定される目標値に達していればタイマー終了
        If ProgressBar1.Value >= ProgressBar1.Maximum OrElse _
            ProgressBar1.Value >= Me.m_NextProgressValue Then
            ' m_NextProgressValue starts at 0, so the bar stays still until the sequence reports
            ' its first NextProgress and then stops at each reported target.
            Exit Sub
        End If

        ' A normal tick advances 10 units, so climbing from 0 to a target of 1500 takes 150 ticks,
        ' about 15 seconds.
        Me.m_StepValue = PROGRESS_VALUE
        Invoke(New CallDelegate(AddressOf SetProgressValue))
    End Sub

    ''' <summary>次パネルへの切り替えを通知します</summary>
    Private Sub InvokeOnNextEvent()
        RaiseEvent OnNextEvent()
    End Sub

    ''' <summary>進捗バーを目的の値まで一気に伸ばす.</summary>
    ''' <param name="percent">目標とする百分率</param>
    Private Sub OnNextProgress(ByVal percent As Double)
        ' Only records a target, which the progress timer then reaches gradually. For example, 50
        ' percent of a 3000 maximum gives 1500.
        Me.m_NextProgressValue = Convert.ToInt32(ProgressBar1.Maximum * percent / 100)
    End Sub

    ''' <summary>処理完了.</summary>
    Private Sub TaskEnd()

        ' Runs on the communication thread. The result is copied into the shared setting before
        ' myTaskEnd is set, so the next panel sees it once OnNextEvent fires.
        Me.m_SuperRestoreSetting.ManagementInfo = Me.ComExecutable.DeviceManagementInfo.Copy
        Me.m_SuperRestoreSetting.EndWithSuccess = Me.ComExecutable.ExecuteResult

        myTaskEnd = True
    End Sub

    ''' <summary>指定されているスーパーリセット情報を設定取得する</summary>
    ''' <returns>スーパーリセット設定情報</returns>
    Public Property SuperRestoreSetting() As CSuperRestoreSetting Implements IWizardPanel.SuperRestoreSetting
        Get
            ' The same object is shared between the wizard's panels: Load reads the device and
            ' paths from it, and TaskEnd writes the result back into it.
            Return Me.m_SuperRestoreSetting
        End Get
        Set(ByVal value As CSuperRestoreSetting)
            Me.m_SuperRestoreSetting = value
        End Set
    End Property

    ''' <summary>前へボタンの有効・無効を設定します。</summary>
    ''' <returns>動作</returns>
    Public ReadOnly Property EnableBack() As Boolean Implements IWizardPanel.EnableBack
        Get
            ' Back, Next and Cancel all stay disabled while processing runs; the panel leaves only
            ' through OnNextEvent.
            Return False
        End Get
    End Property

    ''' <summary>次へボタンの有効・無効を設定します。</summary>
    ''' <returns>動作</returns>
    Public ReadOnly Property EnableNext() As Boolean Implements IWizardPanel.EnableNext
        Get
            Return False
        End Get
    End Property

    ''' <summary>キャンセルボタン表示制御を設定します。</summary>
    ''' <returns>動作</returns>
    Public ReadOnly Property CaptionCancel() As String Implements IWizardPanel.CaptionCancel
        Get
            Return ""
        End Get
    End Property

    ''' <summary>次へボタン表示制御を設定します。</summary>
    ''' <returns>動作</returns>
    Public ReadOnly Property CaptionNext() As String Implements IWizardPanel.CaptionNext
        Get
            Return Library.CResource.GetResource("btnProcessStart_AcsD", "", "")
        End Get
    End Property

    ''' <summary>キャンセルボタンの有効・無効を設定します。</summary>
    ''' <returns>動作</returns>
    Public ReadOnly Property EnableCancel() As Boolean Implements IWizardPanel.EnableCancel
        Get
            Return False
        End Get
    End Property

    ''' <summary>コントロールの初期化を行います。</summary>
    Private Sub InitControl()

        'ボタンやコンボボックス等はフラットスタイルにする。
        CFormUtility.SetControlStyle(Me, Me.ToolTip1)

    End Sub

    ''' <summary>進捗メーターは定期的に呼んで、少しずつ動かす.</summary>
    Private Sub SetProgressValue()
        ' A step that would pass Maximum is skipped, not clamped, so the bar can stop up to one
        ' step short of full, and the ProgressBar never gets an out-of-range Value.
        If (ProgressBar1.Value + Me.m_StepValue <= ProgressBar1.Maximum) Then
            ProgressBar1.Value += Me.m_StepValue
        End If
    End Sub

End Class
End Namespace
