' Runs the authentication-mode write on a worker thread while a progress bar shows its advance,
' then hands control to the next wizard page. On Load it picks a local-file or device sequence
' from the shared wizard settings. A one-shot start timer then subscribes to the sequence's
' progress, pause and end events, starts the worker thread with the screen's UI culture, and
' starts a progress timer. Each progress tick runs on a thread-pool thread, moves the bar toward
' the last reported percentage and marshals UI changes through Invoke. Once TaskEnd has copied the
' results into the wizard settings and set the end flag, the timer stops, fills the bar and raises
' OnNextEvent.
Imports System.Threading
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl
Imports System.Globalization

Namespace GUI.Main.ChangeAuthMode

    ''' <summary>
    ''' ChangeAuthModeWriteProgressPanel の概要の説明です
    ''' </summary>
    Public Class ChangeAuthModeWriteProgressPanel
        Implements IWizardPanel

        Private Sub InitControl()
            '共通コントロール属性設定
            CFormUtility.SetControlStyle(Me, Me.ToolTip1)
        End Sub

        ''' <summary>
        ''' Parameterless delegates used with Invoke, so that SetProgressValue and the event raise
        ''' run on the UI thread instead of the timer thread.
        ''' </summary>
        Private Delegate Sub CallDelegate()
        Private Delegate Sub OnNextEventDelegate()
        ' 2011/04/26 -------------------------------------------------- ↑↑↑
        Public ComExecutable As SdkLib.ComSequence.IComExecutable
        ' 2011/04/26 -------------------------------------------------- ↑↑↑

        'プログレスバー作動用スレッド
        Private myThread As System.Threading.Thread

        ''' <summary>
        ''' Progress-timer period in milliseconds. It also caps the finishing animation's loop
        ''' count.
        ''' </summary>
        Private Const TIMER_INTERVAL As Integer = 100

        ''' <summary>
        ''' Bar units added per tick, and used twice in Maximum. With a processing time of 30,
        ''' Maximum is 30*10*10 = 3000, and 10 units every 100 ms fill that in 300 ticks, about 30
        ''' seconds.
        ''' </summary>
        Private Const PROGRESS_VALUE As Integer = 10

        ''' <summary>
        ''' Set True only as the last step of TaskEnd, after the results are copied. The progress
        ''' timer checks it to decide when to finish.
        ''' </summary>
        Private myTaskEnd As Boolean = False

        'プログレスタイマー
        Private m_ProgressTimer As System.Threading.Timer
        Private m_StartTimer As System.Threading.Timer

        Private m_ProcessingTime As Integer = 30
        Private m_WizardSetting As CWizardSetting

        ''' <summary>
        ''' Bar target in bar units, derived from the last reported percentage. Regular ticks never
        ''' step the bar past it.
        ''' </summary>
        Private m_NextProgressValue As Integer
        ''' <summary>
        ''' Step size handed from the timer thread to SetProgressValue, which reads it on the UI
        ''' thread.
        ''' </summary>
        Private m_StepValue As Integer = 0

        Public Event OnNextEvent As IWizardPanel.OnNextEventEventHandler Implements IWizardPanel.OnNextEvent

        Public Event OnButtonEnableChanged As IWizardPanel.OnButtonEnableChangedEventHandler Implements IWizardPanel.OnButtonEnableChanged

        Private culture As CultureInfo

        Public Sub New()
            MyBase.New()
            'この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()
            InitControl()
        End Sub

        ''' <summary>
        ''' Back, Next and Cancel are all disabled with empty captions, so this page can only be
        ''' left through OnNextEvent, raised when the task ends.
        ''' </summary>
        Public ReadOnly Property EnableBack() As Boolean Implements IWizardPanel.EnableBack
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property EnableNext() As Boolean Implements IWizardPanel.EnableNext
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property CaptionCancel() As String Implements IWizardPanel.CaptionCancel
            Get
                Return ""
            End Get
        End Property
        Public ReadOnly Property CaptionNext() As String Implements IWizardPanel.CaptionNext
            Get
                Return ""
            End Get
        End Property
        'キャンセル ボタン  使用可否  (使用不可とする場合 False を設定)
        Public ReadOnly Property EnableCancel() As Boolean Implements IWizardPanel.EnableCancel
            Get
                Return False
            End Get
        End Property

        Public Property WizardSetting() As CWizardSetting Implements IWizardPanel.WizardSetting
            Get
                Return m_WizardSetting
            End Get
            Set(ByVal Value As CWizardSetting)
                m_WizardSetting = Value
            End Set
        End Property

        ' 2011/04/15 Add confirm time out --------------------- START >>>>
        Private Sub FCommonProgress_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
            ' Only Alt+F4 is marked handled; every other key passes through unchanged.
            If e.Alt AndAlso e.KeyCode = System.Windows.Forms.Keys.F4 Then
                e.Handled = True
            End If
        End Sub
        ' 2011/04/15 Add confirm time out ---------------------- END <<<<<

        ''' <summary>
        ''' 表示メッセージ
        ''' </summary>
        ''' <param name="_text">表示する文字列</param>
        Public Sub SetStatusString(ByVal _text As String)
            lblDescription.Text = _text
        End Sub

        Private Sub FCommonProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

            ' The UI culture is captured here on the UI thread so that startByTimer can give the
            ' worker thread the same culture.
            Dim CurrentthreadCulture As New System.Globalization.CultureInfo(CultureInfo.CurrentUICulture.Name)
            Try
                culture = CurrentthreadCulture

            Catch ex As Exception

            End Try

            ' 2011/04/26 -------------------------------------------------- ↓↓↓
            myTaskEnd = False

            'ローカルか否か
            If m_WizardSetting.ManagementInfo.IsLocalFileManagement Then
                ' Local-file management uses the local write class; otherwise the device sequence
                ' is used. Both get the same device, folders and key, and the management info is
                ' attached to whichever one was created.
                ComExecutable = New SdkLib.ComSequence.CChangeAuthModeWriteLocal( _
                                    m_WizardSetting.Device, _
                                    m_WizardSetting.LogFolderPath, _
                                    m_WizardSetting.DataFolderPath, _
                                    m_WizardSetting.CryptoKey)
            Else
                ComExecutable = New SdkLib.ComSequence.CChangeAuthModeWriteSequence( _
                                    m_WizardSetting.Device, _
                                    m_WizardSetting.LogFolderPath, _
                                    m_WizardSetting.DataFolderPath, _
                                    m_WizardSetting.CryptoKey)
            End If
            ComExecutable.DeviceManagementInfo = m_WizardSetting.ManagementInfo
            ' 2011/04/15 Change confirm time out --------------------- START >>>>
            ProgressBar1.Maximum = (m_ProcessingTime * PROGRESS_VALUE * PROGRESS_VALUE)
            ' Maximum is set before any tick runs (3000 for a processing time of 30). The start
            ' timer first fires 300 ms after Load, on a thread-pool thread.
            m_StartTimer = New System.Threading.Timer(AddressOf startByTimer, Nothing, 300, 500)
            ' 2011/04/15 Change confirm time out ---------------------- END <<<<


        End Sub


        ''' <summary>
        ''' 開始タイマー処理：開始タイマーを止め、通信シーケンスのイベントを受け取り、画面のカルチャで
        ''' 通信スレッドを開始して進捗タイマーを動かす。
        ''' </summary>
        Private Sub startByTimer(ByVal sender As Object)
            ' Disabled first, so that the 500 ms period does not start a second worker thread.
            m_StartTimer.Change(-1, -1)
            ' Handlers are attached before the thread starts, so no event raised by Execute is
            ' missed.
            AddHandler ComExecutable.NextProgress, AddressOf OnNextProgress
            AddHandler ComExecutable.PauseProgress, AddressOf OnPauseProgress
            AddHandler ComExecutable.TaskEnd, AddressOf TaskEnd
            myThread = New System.Threading.Thread(AddressOf ComExecutable.Execute)
            myThread.CurrentUICulture = culture
            ' myThread is assigned before the timer exists. This matters because the first branch
            ' of progressByTimer treats a Nothing thread as already finished.
            m_ProgressTimer = New System.Threading.Timer(AddressOf progressByTimer, Nothing, 300, TIMER_INTERVAL)
            myThread.Start()
        End Sub

        ''' <summary>
        ''' True resumes ticking at once (due time 0) and False suspends the timer, so the bar holds
        ''' still while the sequence is paused.
        ''' </summary>
        Private Sub OnPauseProgress(ByVal onOff As Boolean)
            If onOff Then
                m_ProgressTimer.Change(0, TIMER_INTERVAL)
            Else
                m_ProgressTimer.Change(-1, -1)
            End If
        End Sub

        ''' <summary>
        ''' Each tick handles one of three cases. If the thread is gone, or dead after TaskEnd, it
        ''' finishes the bar and raises OnNextEvent. If TaskEnd has run but the thread is still
        ''' alive, it aborts the thread and raises the event without finishing the bar. Otherwise it
        ''' advances the bar by 10 toward the target.
        ''' </summary>
        Private Sub progressByTimer(ByVal sender As Object)

            ' 2011/04/15 Change confirm time out --------------------- START >>>>
            'スレッドが終了しているかを調べる
            If (myThread Is Nothing OrElse (Not myThread.IsAlive AndAlso myTaskEnd)) Then
                'スレッドが終了している
                Dim n As Integer
                Dim endEventFunc As OnNextEventDelegate

                'タイマーをストップする
                Try
                    ' The timer is stopped and disposed before the end work, so a later tick
                    ' cannot raise the event a second time. Errors while stopping are ignored.
                    If Not m_ProgressTimer Is Nothing Then
                        m_ProgressTimer.Change(-1, -1)
                        'タイマーの破棄
                        m_ProgressTimer.Dispose()
                    End If
                Catch ex As Exception
                End Try
                ' Example: Maximum 3000 and Value 1000 give n = 2000, which is above 300 (10
                ' percent), so ys = 20. The bar then steps 20 units every 20 ms and stops at 2980,
                ' because the next step would reach Maximum. If 300 units or fewer remain, no
                ' animation runs.
                n = ProgressBar1.Maximum - ProgressBar1.Value
                If (n > (ProgressBar1.Maximum * 0.1)) Then
                    Dim ys As Double = n / (100)
                    Dim i As Integer = 0
                    Do
                        System.Threading.Thread.Sleep(20)
                        If (ProgressBar1.Value + CInt(ys) >= ProgressBar1.Maximum) Then
                            Exit Do
                        End If
                        m_StepValue = CInt(ys)
                        Me.Invoke(New CallDelegate(AddressOf Me.SetProgressValue))
                        i = i + 1
                    Loop While i <= TIMER_INTERVAL
                End If
                ' Raised through Invoke so that the wizard's handlers run on the UI thread.
                endEventFunc = AddressOf InvokeOnNextEvent
                'OnNextEventのイベントを発生させる
                Me.Invoke(endEventFunc)
            Else
                'スレッドは動作中
                If myTaskEnd Then
                    Dim endEventFunc As OnNextEventDelegate

                    'タイマーをストップする
                    Try
                        If Not m_ProgressTimer Is Nothing Then
                            m_ProgressTimer.Change(-1, -1)
                            'タイマーの破棄
                            m_ProgressTimer.Dispose()
                        End If
                    Catch ex As Exception
                    End Try

                    'スレッドを破棄する
                    If (myThread IsNot Nothing) Then
                        Try
                            ' By this point TaskEnd has already stored the results, so the thread
                            ' is aborted and cleared without losing them.
                            myThread.Abort()
                            myThread = Nothing
                        Catch ex As Exception
                        End Try
                    End If
                    endEventFunc = AddressOf InvokeOnNextEvent
                    'OnNextEventのイベントを発生させる
                    Me.Invoke(endEventFunc)
                Else
                    ' A tick adds 10 units only while the bar is below both Maximum and the
                    ' reported target. For example, a 50 percent report holds the bar at 1500
                    ' until the next report.
                    If (ProgressBar1.Value < ProgressBar1.Maximum) AndAlso _
                        (ProgressBar1.Value < m_NextProgressValue) Then
                        m_StepValue = PROGRESS_VALUE
                        Me.Invoke(New CallDelegate(AddressOf Me.SetProgressValue))
                    End If
                End If
            End If
            ' 2011/04/15 Change confirm time out ---------------------- END <<<<
        End Sub

        Private Sub InvokeOnNextEvent()
            ' 2011/04/15 Change confirm time out --------------------- START >>>>
            RaiseEvent OnNextEvent()
            ' 2011/04/15 Change confirm time out ---------------------- END <<<<
        End Sub

        ''' <summary>
        ''' Converts a percentage to bar units: 50 percent of 3000 gives 1500. A percentage above
        ''' 100 gives a target over Maximum, but SetProgressValue still stops at Maximum.
        ''' </summary>
        Private Sub OnNextProgress(ByVal percent As Double)
            ' 2011/04/15 Add confirm time out --------------------- START >>>>
            m_NextProgressValue = CInt(Me.ProgressBar1.Maximum * percent / 100)
            ' 2011/04/15 Add confirm time out ---------------------- END <<<<
        End Sub

        Private Sub TaskEnd()
            ' Copies the sequence's management info and device data back into the shared settings
            ' that the complete panel reads. DeviceDataB01 gets the B01 data, while DeviceData and
            ' DeviceDataB02 both take the sequence's B02 data.
            m_WizardSetting.ManagementInfo = Me.ComExecutable.DeviceManagementInfo.Copy
            m_WizardSetting.Device.DeviceDataB01.Authentication = Me.ComExecutable.Device.DeviceDataB01.Authentication.Copy
            m_WizardSetting.Device.DeviceData.Authentication = Me.ComExecutable.Device.DeviceDataB02.Authentication.Copy
            m_WizardSetting.Device.DeviceDataB02.Authentication = Me.ComExecutable.Device.DeviceDataB02.Authentication.Copy

            m_WizardSetting.Device.DeviceDataB01.DeviceBox = Me.ComExecutable.Device.DeviceDataB01.DeviceBox.Copy
            m_WizardSetting.Device.DeviceData.DeviceBox = Me.ComExecutable.Device.DeviceDataB02.DeviceBox.Copy
            m_WizardSetting.Device.DeviceDataB02.DeviceBox = Me.ComExecutable.Device.DeviceDataB02.DeviceBox.Copy

            ' The result and log file name drive the complete panel's message and its log button.
            m_WizardSetting.EndWithSuccess = Me.ComExecutable.ExecuteResult
            m_WizardSetting.LogFilename = Me.ComExecutable.LogFileName


            ' The cache file is written only on success. Its path is the data folder joined with
            ' the local file name, and the wizard's key is passed along.
            If (m_WizardSetting.EndWithSuccess) Then
                ' 2011/04/08 Add Arrangement --------------------- START >>>>
                Dim ret As Boolean = CLocalFileConctol.WriteToCacheFile(m_WizardSetting.ManagementInfo, _
                                                                    m_WizardSetting.Device, _
                                                                    m_WizardSetting.DataFolderPath & "\" & m_WizardSetting.ManagementInfo.LocalFileName, _
                                                                    m_WizardSetting.CryptoKey)
            End If
            ' Set last, so the progress timer cannot finish before all the settings above are in
            ' place.
            myTaskEnd = True

        End Sub

        ''' -----------------------------------------------------------------------
        ''' <summary>
        '''     [NextButton] Click 実装</summary>
        ''' -----------------------------------------------------------------------
        Public Function DoNext(ByVal strMessageBoxTitle As String) As Boolean Implements IWizardPanel.DoNext
            ' Next is disabled on this page, so this only reports that leaving is allowed.
            Return True
        End Function
        Private Sub SetProgressValue()
            ' The check keeps Value within Maximum, since assigning a ProgressBar value beyond
            ' Maximum throws.
            If (ProgressBar1.Value + m_StepValue <= ProgressBar1.Maximum) Then
                'プログレスバーは完了していない
                ProgressBar1.Value += m_StepValue
            End If
        End Sub


    End Class

End Namespace
