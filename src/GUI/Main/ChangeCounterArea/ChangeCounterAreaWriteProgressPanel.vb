' A wizard page that runs a counter-write communication sequence on a worker thread and animates a
' progress bar while it runs. On load it picks a local-file or device sequence according to
' ManagementInfo.IsLocalFileManagement. A one-shot timer then subscribes to the sequence's events
' and starts the thread with the screen's UI culture. A periodic timer moves the bar toward the
' percentage the sequence reports. When the sequence raises TaskEnd, its results are copied into
' the shared wizard settings and myTaskEnd is set. The next tick stops the timer and raises
' OnNextEvent on the UI thread through Invoke.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.Main.ChangeCounterArea
Public Class ChangeCounterAreaWriteProgressPanel
    Implements IWizardPanel

#Region "メンバー"
    ''' <summary>
    ''' Created in the Load handler; it is Nothing until the panel has loaded.
    ''' </summary>
    Public ComExecutable As DRADEVIO.bt.psa.v2.SdkLib.ComSequence.IComExecutable
    Private myThread As System.Threading.Thread

    ''' <summary>
    ''' Progress tick period in milliseconds.
    ''' </summary>
    Private Const TIMER_INTERVAL As Integer = 100
    ''' <summary>
    ''' Used both as the per-tick bar increment and as the scale factor for the bar's maximum.
    ''' </summary>
    Private Const PROGRESS_VALUE As Integer = 10
    Private myTaskEnd As Boolean = False

    Private m_ProgressTimer As System.Threading.Timer
    Private m_StartTimer As System.Threading.Timer
    ''' <summary>
    ''' The bar maximum is 30 * 10 * 10 = 3000, and at 10 units per 100 ms tick a full bar takes 300
    ''' ticks, about 30 seconds.
    ''' </summary>
    Private m_ProcessingTime As Integer = 30
#End Region

#Region "Initialize"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Call InitControl()

    End Sub

    ''' <summary>
    ''' コントロールの初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitControl()
        ' ボタン色及びマウスオーバーアクションの設定
        CFormUtility.SetControlStyle(Me, ToolTip1)
    End Sub
#End Region

#Region "IWizardPanel"

    ''' <summary>
    ''' Back, Next and Cancel are all disabled while the write runs.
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

    Public ReadOnly Property EnableCancel() As Boolean Implements IWizardPanel.EnableCancel
        Get
            Return False
        End Get
    End Property

    Public Event OnNextEvent() Implements IWizardPanel.OnNextEvent
    Public Event OnButtonEnableChanged() Implements IWizardPanel.OnButtonEnableChanged

    Private m_WizardSetting As CWizardSetting
    Public Property WizardSetting() As CWizardSetting Implements IWizardPanel.WizardSetting
        Get
            Return m_WizardSetting
        End Get
        Set(ByVal value As CWizardSetting)
            m_WizardSetting = value
        End Set
    End Property

    Private Sub FCommonProgress_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Marks Alt+F4 as handled so that key press goes no further.
        If e.Alt AndAlso e.KeyCode = System.Windows.Forms.Keys.F4 Then
            e.Handled = True
        End If
    End Sub

    Public Sub SetStatusString(ByVal _text As String)
        Me.lblDescription.Text = _text
    End Sub

    Private culture As System.Globalization.CultureInfo

    ''' <summary>
    ''' ロード
    ''' </summary>
    ''' <param name="sender">系列</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub FCommonProgress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The culture is captured here on the UI thread and assigned to the worker thread at
        ' start.
        Dim uiCulture As New System.Globalization.CultureInfo(System.Globalization.CultureInfo.CurrentUICulture.Name)
        Try
            culture = uiCulture
        Catch ex As Exception
            'UICultureを設定できないとき、何もしない
        End Try

        myTaskEnd = False
        ' Local-file management writes through the local sequence, and any other management uses
        ' the device communication sequence; both get the same device, folders and key.
        If m_WizardSetting.ManagementInfo.IsLocalFileManagement Then
            ' ローカルファイルのカウンタ書き込みをする
            ComExecutable = New DRADEVIO.bt.psa.v2.SdkLib.ComSequence.CChangeCounterWriteLocal(m_WizardSetting.Device, m_WizardSetting.LogFolderPath, m_WizardSetting.DataFolderPath, m_WizardSetting.CryptoKey)
        Else
            ComExecutable = New DRADEVIO.bt.psa.v2.SdkLib.ComSequence.CChangeCounterWriteSequence(m_WizardSetting.Device, m_WizardSetting.LogFolderPath, m_WizardSetting.DataFolderPath, m_WizardSetting.CryptoKey)
        End If
        ComExecutable.DeviceManagementInfo = CType(m_WizardSetting.ManagementInfo, DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement.CDeviceManagementInfo)
        ' Makes the maximum 3000 for the default processing time.
        ProgressBar1.Maximum = m_ProcessingTime * PROGRESS_VALUE * PROGRESS_VALUE

        ' First fires after 300 ms; the 500 ms period never matters because the callback stops the
        ' timer at once.
        m_StartTimer = New System.Threading.Timer(New System.Threading.TimerCallback(AddressOf startByTimer), Nothing, 300, 500)
    End Sub

    ''' <summary>
    ''' 開始タイマー処理：開始タイマーを止め、通信シーケンスのイベントを受け取り、画面のカルチャで
    ''' 通信スレッドを開始して進捗タイマーを動かす。
    ''' </summary>
    Private Sub startByTimer(ByVal sender As Object)
        ' Stops the start timer before any other work, so a second tick cannot start a second
        ' thread.
        m_StartTimer.Change(-1, -1)
        ' Handlers are attached before the thread starts, so no progress or end event can be
        ' missed.
        AddHandler ComExecutable.NextProgress, AddressOf OnNextProgress
        AddHandler ComExecutable.PauseProgress, AddressOf OnPauseProgress
        AddHandler ComExecutable.TaskEnd, AddressOf TaskEnd
        myThread = New System.Threading.Thread(AddressOf ComExecutable.Execute)
        myThread.CurrentUICulture = culture
        m_ProgressTimer = New System.Threading.Timer(AddressOf progressByTimer, Nothing, 300, TIMER_INTERVAL)
        myThread.Start()
    End Sub

    ''' <summary>
    ''' A true value restarts ticking immediately, and false suspends the progress timer.
    ''' </summary>
    Private Sub OnPauseProgress(ByVal onOff As Boolean)
        If onOff Then
            m_ProgressTimer.Change(0, TIMER_INTERVAL)
        Else
            m_ProgressTimer.Change(Threading.Timeout.Infinite, Threading.Timeout.Infinite)
        End If
    End Sub

    Private Sub progressByTimer(ByVal sender As Object)
        ' AndAlso binds tighter than OrElse, so this branch runs when there is no thread, or when
        ' the thread has finished and TaskEnd has already run.
        If myThread Is Nothing OrElse Not myThread.IsAlive AndAlso myTaskEnd Then
            Try
                If Not m_ProgressTimer Is Nothing Then
                    m_ProgressTimer.Change(Threading.Timeout.Infinite, Threading.Timeout.Infinite)
                    m_ProgressTimer.Dispose()
                End If
            Catch ex As Exception

            End Try
            Dim remaining As Integer = ProgressBar1.Maximum - ProgressBar1.Value
            ' Quick fill animation only when more than 10% remains. Example: value 1200 gives
            ' remaining 1800 > 300 and step 18, and the loop stops after 99 steps at 2982, so that
            ' a further step would not reach 3000.
            If remaining > ProgressBar1.Maximum * 0.1 Then
                Dim stepSize As Double = remaining / 100
                For i As Integer = 0 To TIMER_INTERVAL
                    System.Threading.Thread.Sleep(20)
                    If ProgressBar1.Value + CInt(stepSize) >= ProgressBar1.Maximum Then
                        Exit For
                    End If
                    m_StepValue = CInt(stepSize)
                    Me.Invoke(New CallDelegate(AddressOf SetProgressValue))
                Next
            End If
            ' OnNextEvent is raised through Invoke so handlers run on the UI thread.
            Dim dlgt As New OnNextEventDelegate(AddressOf InvokeOnNextEvent)
            Me.Invoke(dlgt)
        ElseIf myTaskEnd Then
            Try
                If Not m_ProgressTimer Is Nothing Then
                    m_ProgressTimer.Change(Threading.Timeout.Infinite, Threading.Timeout.Infinite)
                    m_ProgressTimer.Dispose()
                End If
            Catch ex As Exception

            End Try
            If Not myThread Is Nothing Then
                Try
                    myThread.Abort()
                    myThread = Nothing
                Catch ex As Exception

                End Try
            End If
            Dim dlgt As New OnNextEventDelegate(AddressOf InvokeOnNextEvent)
            Me.Invoke(dlgt)
        Else
            ' On a normal tick the bar moves 10 units only while it is below the reported target,
            ' so it trails the sequence's real progress.
            If ProgressBar1.Value < ProgressBar1.Maximum Then
                If ProgressBar1.Value < m_NextProgressValue Then
                    m_StepValue = PROGRESS_VALUE
                    Me.Invoke(New CallDelegate(AddressOf SetProgressValue))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Target bar value set from the sequence's NextProgress percentage.
    ''' </summary>
    Private m_NextProgressValue As Integer
    Private Delegate Sub CallDelegate()
    Private Sub InvokeOnNextEvent()
        RaiseEvent OnNextEvent()
    End Sub
    Private Delegate Sub OnNextEventDelegate()
    Private Sub OnNextProgress(ByVal percent As Double)
        ' For example, 50 percent with maximum 3000 gives a target of 1500.
        m_NextProgressValue = ProgressBar1.Maximum * percent / 100
    End Sub

    Private Sub TaskEnd()
        ' Copies the sequence's updated management info and authentication data back into the
        ' shared settings for later pages.
        m_WizardSetting.ManagementInfo = ComExecutable.DeviceManagementInfo.Copy
        m_WizardSetting.Device.DeviceDataB01.Authentication = ComExecutable.Device.DeviceDataB01.Authentication.Copy
        m_WizardSetting.Device.DeviceData.Authentication = ComExecutable.Device.DeviceDataB02.Authentication.Copy

        m_WizardSetting.EndWithSuccess = ComExecutable.ExecuteResult

        m_WizardSetting.LogFilename = ComExecutable.LogFileName

        If m_WizardSetting.EndWithSuccess Then
            ' Only a successful run updates the cache file at DataFolderPath\LocalFileName.
            Dim IsWriteFile As Boolean = GsLpPh20Plugin.MainControl.CLocalFileConctol.WriteToCacheFile(m_WizardSetting.ManagementInfo, m_WizardSetting.Device, m_WizardSetting.DataFolderPath & "\" & m_WizardSetting.ManagementInfo.LocalFileName, m_WizardSetting.CryptoKey)
        End If

        ' Set last, so the progress timer sees the end only after all results are stored.
        myTaskEnd = True
    End Sub

    ''' <summary>
    ''' Step handed from the timer thread to SetProgressValue, which runs on the UI thread.
    ''' </summary>
    Private m_StepValue As Integer = 0
    Private Sub SetProgressValue()
        ' A step that would pass the maximum is skipped rather than clipped.
        If ProgressBar1.Value + m_StepValue <= ProgressBar1.Maximum Then
            ProgressBar1.Value += m_StepValue
        End If
    End Sub

#End Region

End Class
End Namespace
