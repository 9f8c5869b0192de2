' Runs device load and write operations on a background thread while a thread-pool timer animates
' the prgSequence progress bar, and reports the outcome through shared form fields. Each
' startByTimer callback stops the one-shot start timer, starts a worker, creates m_ProgressTimer
' to tick progressByTimer, joins the worker and then invokes the matching end routine on the UI
' thread. Workers change controls through Invoke and signal the timer through shared flags:
' m_MfpAccessIsErrorEnd makes it fill the bar and stop, while myTaskEnd makes it stop and abort
' the worker. OnNextProgress sets the target the timer advances toward, and the workers wait for
' the bar to reach its maximum before they return.
Option Explicit On
Option Strict On
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility.CConst
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.SdkLib.ComSequence
Namespace GUI.Main
    Partial Public Class FDeviceView
        Inherits System.Windows.Forms.Form

#Region "Thread 設定用"

        ''' <summary>
        ''' Parameterless delegate used with Invoke to run the control-updating routines below on
        ''' the UI thread from worker and timer threads.
        ''' </summary>
        Private Delegate Sub CallDelegate()
        ''' <summary>
        ''' Reloads the device settings on the worker started by startByTimerReLoad. On success it
        ''' stores the result in m_DeviceInfo and then waits for the timer-driven bar to finish. On
        ''' failure it records the error and returns at once, so progressByTimer fills the bar.
        ''' </summary>
        Private Sub MfpReLoad_Worker()

            ' The worker thread does not take the form's UI culture, so it is set here for the
            ' resources read below; a failure is ignored and the default culture stays.
            Try
                System.Threading.Thread.CurrentThread.CurrentUICulture = Me.myCulture
            Catch ex As Exception
            End Try

            Me.myAccessStatus = CSdkSequence.ESDKLIBERROR.None

            Dim ret As Boolean = True


            Dim MfpLoadControl As New MainControl.CMfpLoadControl( _
            Me.m_DeviceManagementInfo, _
            Me.m_GsLpPh20Plugin.DataFolderPath, _
            Me.m_LogFolderPath, _
            Me.m_GsLpPh20Plugin.HelpFolderPath, _
            Me.m_GsLpPh20Plugin, _
            Me, _
            True)

            ' These flags are shared with progressByTimer and OnNextProgress, so they are reset
            ' before the timer's first tick can act on results left from a previous run.
            Me.myTaskEnd = False
            Me.m_EnableCancelBtn = False
            Me.m_MfpAccessIsErrorEnd = False

            ' Order matters: the maximum is set before the value is reset and the bar shown, and
            ' all of this runs on the UI thread before the blocking load starts.
            Me.Invoke(New CallDelegate(AddressOf SetProgressMaxValue))
            Me.Invoke(New CallDelegate(AddressOf SetProgressValueInit))
            Me.Invoke(New CallDelegate(AddressOf setMenuDisable))

            ' Blocks until the load ends; Nothing signals failure or cancellation, and LastError
            ' holds the reason.
            Dim devinfo As DataObject.CDevice = MfpLoadControl.LoadDeviceSetting()

            ' Once the device call has returned, the cancel button is disabled, except under local
            ' file management, where it keeps its state.
            Me.Invoke(New CallDelegate(AddressOf DisableCancelBotton))

            If devinfo Is Nothing Then
                ret = False
                Me.m_MfpAccessIsErrorEnd = True

                ' A user cancel or an error code of None shows no dialog, but the description,
                ' error fields and status below are still set for every failure.
                Select Case MfpLoadControl.LastError
                    Case CSdkSequence.ESDKLIBERROR.UserCancel, CSdkSequence.ESDKLIBERROR.None
                        'なにもしない
                    Case Else
                        Me.m_MessageBox.ShowErrorMsg("Message_LoadError", "")
                End Select

                Me.m_Discription1 = CResource.GetResource("Message_LoadError", "", "")

                Me.m_ErrorMessage = MfpLoadControl.LastError.ToString()
                Me.m_ErrorLevel = Me.DEF_LASTERRORLEVEL_ERROR
                Me.myAccessStatus = MfpLoadControl.LastError
                ' Returns before the wait loop; progressByTimer sees m_MfpAccessIsErrorEnd,
                ' completes the bar and stops itself.
                Exit Sub
            Else
                ' Always True here, since only the Nothing branch clears it.
                If ret Then
                    Me.m_DeviceInfo = devinfo
                    m_GsLpPh20Plugin.NotifyLastAccessDate(Me.m_DeviceManagementInfo)
                    Me.m_Discription1 = ""
                    Me.m_ErrorMessage = ""
                    Me.m_ErrorLevel = Me.DEF_LASTERRORLEVEL_INFOMATION
                End If

            End If

            'For DSF利用（ターゲット選択）時のDB書き込み対応　2013.02.22 START
            '書込、読込処理の終わったとき、次の処理に移行、ステータスバーも止める
            Dim wSeqStart = Now
            Dim span As New System.TimeSpan(0, 0, 60 + 20)

            ' Keeps the thread alive, and so holds back the caller's Join and end routine, until
            ' the timer has moved the bar to its maximum, the cancel button has hidden the bar, or
            ' 80 seconds have passed. The timer only advances up to the OnNextProgress target, so
            ' the bar reaches its maximum only after 100 percent is reported; otherwise the time
            ' limit ends the wait.
            Do While Me.prgSequence.Value < Me.prgSequence.Maximum
                System.Threading.Thread.Sleep(1)
                Dim wSeqLast = Now
                Dim wSeqProcess = wSeqLast.Subtract(wSeqStart)
                If wSeqProcess > span Then
                    Exit Do
                End If

                If Me.prgSequence.Visible = False Then
                    Exit Do
                End If
            Loop
            'For DSF利用（ターゲット選択）時のDB書き込み対応　2013.02.22 END

        End Sub

        ''' <summary>
        ''' Writes m_DeviceInfo to the device on the worker started by startByTimerWrite and maps
        ''' the result to a completion or error description. Unlike the reload worker, it also runs
        ''' the wait loop on failure, where the error flag makes the timer fill the bar.
        ''' </summary>
        Private Sub MfpWrite_Worker()

            Try
                System.Threading.Thread.CurrentThread.CurrentUICulture = Me.myCulture
            Catch ex As Exception
            End Try

            Me.myAccessStatus = CSdkSequence.ESDKLIBERROR.None

            ' Starts False, so the write counts as failed unless WriteDeviceSetting sets it to
            ' True through this argument.
            Dim ret As Boolean = False

            ' m_autoCreate is passed as the write control's dbUpdate setting.
            Dim dbUpdate As Boolean = Me.m_autoCreate

            ' Reset before the control is built and the bar is shown, so a tick cannot act on an
            ' error from an earlier run.
            Me.m_MfpAccessIsErrorEnd = False
            Dim MfpWriteControl As New MainControl.CMfpWriteControl( _
            Me.m_DeviceManagementInfo, _
            Me.m_DeviceInfo, _
            Me.m_LogFolderPath, _
            Me.m_GsLpPh20Plugin.DataFolderPath, _
            Me.m_GsLpPh20Plugin.CryptoKey, _
            dbUpdate, _
            Me)

            Me.myTaskEnd = False
            Me.m_EnableCancelBtn = False



            Me.Invoke(New CallDelegate(AddressOf SetProgressMaxValue))
            Me.Invoke(New CallDelegate(AddressOf SetProgressValueInit))
            Me.Invoke(New CallDelegate(AddressOf setMenuDisable))

            Dim devinfo As DataObject.CDevice = MfpWriteControl.WriteDeviceSetting(ret)

            Me.Invoke(New CallDelegate(AddressOf DisableCancelBotton))

            ' On success the returned device replaces m_DeviceInfo and the last access date is
            ' reported.
            If ret Then
                Me.m_DeviceInfo = devinfo
                m_GsLpPh20Plugin.NotifyLastAccessDate(Me.m_DeviceManagementInfo)
                Me.m_Discription1 = CResource.GetResource("Message_WriteComplete", "", "")
                Me.m_ErrorMessage = ""
                Me.m_ErrorLevel = Me.DEF_LASTERRORLEVEL_INFOMATION
            Else
                Me.m_ErrorMessage = MfpWriteControl.LastError.ToString()
                Me.m_ErrorLevel = Me.DEF_LASTERRORLEVEL_ERROR
                Me.myAccessStatus = MfpWriteControl.LastError
                ' Every case shows a dialog and sets a matching description, except UserCancel,
                ' which only sets the description. RevisionConflict and DataConflictError share
                ' one message.
                Select Case MfpWriteControl.LastError

                    Case CSdkSequence.ESDKLIBERROR.UserCancel
                        Me.m_Discription1 = CResource.GetResource("Error_UserCancel", "", "")

                    Case CSdkSequence.ESDKLIBERROR.DeviceLockError
                        Me.m_MessageBox.ShowErrorMsg("Message_LoadError_DeviceLock", "")
                        Me.m_Discription1 = CResource.GetResource("Message_LoadError_DeviceLock", "", "")

                    Case CSdkSequence.ESDKLIBERROR.RevisionConflict, CSdkSequence.ESDKLIBERROR.DataConflictError
                        Me.m_MessageBox.ShowErrorMsg("Message_LoadError_DataConflict", "")
                        Me.m_Discription1 = CResource.GetResource("Message_LoadError_DataConflict", "", "")


                    Case Else
                        Me.m_MessageBox.ShowErrorMsg("Message_WriteError", "")

                        Me.m_Discription1 = CResource.GetResource("Message_WriteError", "", "")
                End Select
                ' Set only after the message call returns. Until then the timer keeps its normal
                ' stepping; after that it completes the bar, which ends the wait loop below.
                Me.m_MfpAccessIsErrorEnd = True
            End If

            'For DSF利用（ターゲット選択）時のDB書き込み対応　2013.02.22 START
            '書込、読込処理の終わったとき、次の処理に移行、ステータスバーも止める
            Dim wSeqStart = Now
            ' Same 80-second limit as the reload worker.
            Dim span As New System.TimeSpan(0, 0, 60 + 20)

            Do While Me.prgSequence.Value < Me.prgSequence.Maximum
                System.Threading.Thread.Sleep(1)
                Dim wSeqLast = Now
                Dim wSeqProcess = wSeqLast.Subtract(wSeqStart)
                If wSeqProcess > span Then
                    Exit Do
                End If

                If Me.prgSequence.Visible = False Then
                    Exit Do
                End If
            Loop
            'For DSF利用（ターゲット選択）時のDB書き込み対応　2013.02.22 END

        End Sub

        ''' <summary>
        ''' Eases the bar toward its maximum. When more than 10 percent remains, it adds 1 percent
        ''' of the remaining distance every 20 ms, stopping before a step would reach the maximum or
        ''' after TIMER_INTERVAL + 1 steps. Example: maximum 1000 and value 500 give a distance of
        ''' 500 and steps of 5, so the value climbs 505, 510 and so on; at value 900 the distance of
        ''' 100 is not above 100, so nothing happens.
        ''' </summary>
        Private Sub waitProgress()
            If Me.prgSequence.Maximum > Me.prgSequence.Value Then
                Dim distance As Integer = Me.prgSequence.Maximum - Me.prgSequence.Value
                If distance > (Me.prgSequence.Maximum * 0.1) Then
                    ' The step is fixed from the distance at entry, so the bar moves at a steady
                    ' rate rather than slowing near the end.
                    Dim stepValue As Double = distance / 100
                    Dim loopNum As Integer = 0
                    Do
                        System.Threading.Thread.Sleep(20)
                        Dim waitValue As Integer = Me.prgSequence.Value + Convert.ToInt32(stepValue)
                        If waitValue >= Me.prgSequence.Maximum Then
                            Exit Do
                        End If
                        Me.m_StepValue = Convert.ToInt32(stepValue)
                        Me.Invoke(New CallDelegate(AddressOf SetProgressValue))
                        loopNum += 1
                    Loop While loopNum <= Me.TIMER_INTERVAL
                End If
            End If
        End Sub


        'For DSF利用（ターゲット選択）時のDB DB書き込み対応　2013.02.22 START
        Private Sub SetProgressMaxValue()
            ' The maximum scales linearly with m_ProcessingTime; OnNextProgress percentages and
            ' the catch-up steps are computed against it.
            Me.prgSequence.Maximum = Me.m_ProcessingTime * PROGRESS_VALUE * PROGRESS_VALUE
        End Sub
        Private Sub SetProgressValueInit()
            ' Making the bar visible also re-arms the worker wait loop, which ends when the bar is
            ' hidden.
            Me.prgSequence.Value = 0
            Me.prgSequence.Visible = True
        End Sub
        Private Sub SetProgressValue()
            ' A step that would pass the maximum is dropped, not clamped. With maximum 1000, value
            ' 995 and step 10, the value stays 995, so callers finish with a step equal to the
            ' exact remainder.
            If (Me.prgSequence.Value + Me.m_StepValue) > Me.prgSequence.Maximum Then
            Else
                Me.prgSequence.Value += Me.m_StepValue
            End If
        End Sub

        ''' <summary>
        ''' Pauses or resumes the progress timer. It first polls every 300 ms, up to TIMER_INTERVAL
        ''' + 1 times, for m_ProgressTimer to exist, because the start callbacks create the timer
        ''' only after the worker thread is already running.
        ''' </summary>
        Public Overloads Sub OnPauseProgress(ByVal onOff As Boolean)
            Dim loopNum As Integer = 0
            Do While Me.m_ProgressTimer Is Nothing
                loopNum += 1
                System.Threading.Thread.Sleep(300)
                If loopNum > TIMER_INTERVAL Then
                    Exit Do
                End If
            Loop

            If onOff Then
                ' Resumes at once with period TIMER_INTERVAL; the -1, -1 below is Timeout.Infinite
                ' for both values and stops ticks without disposing the timer.
                Me.m_ProgressTimer.Change(0, Me.TIMER_INTERVAL)
            Else
                Me.m_ProgressTimer.Change(-1, -1)
            End If
        End Sub

        ''' <summary>
        ''' Turns the reported percentage into the target value the timer steps the bar toward; for
        ''' example, maximum 1000 and 45 percent give a target of 450.
        ''' </summary>
        Public Overloads Sub OnNextProgress(ByVal percent As Double)

            ' Enables the cancel button once per run, only after 30 percent. m_EnableCancelBtn,
            ' which the workers reset, prevents repeated Invoke calls.
            If Me.btnCancel_AcsD.Visible AndAlso Not Me.m_EnableCancelBtn AndAlso percent >= 30.0 Then
                Me.Invoke(New CallDelegate(AddressOf EnableCancelBotton))
                Me.m_EnableCancelBtn = True
            End If

            Me.m_NextProgressValue = Convert.ToInt32(Me.prgSequence.Maximum * percent / 100.0)
        End Sub
        'For DSF利用（ターゲット選択）時のDB DB書き込み対応　2013.02.22 END

        Private Sub EnableCancelBotton()
            Me.btnCancel_AcsD.Enabled = True
        End Sub

        ''' <summary>
        ''' Under local file management the cancel button keeps its current state.
        ''' </summary>
        Private Sub DisableCancelBotton()
            If Me.m_DeviceManagementInfo.IsLocalFileManagement Then
            Else
                Me.btnCancel_AcsD.Enabled = False
            End If
        End Sub

        ''' <summary>
        ''' Only raises the flag; the next progressByTimer tick stops the timer and ends the worker
        ''' thread.
        ''' </summary>
        Public Overloads Sub TaskEnd()
            Me.myTaskEnd = True
        End Sub

        ''' <summary>
        ''' Timer tick on a pool thread, with three cases checked in this order. After an error it
        ''' completes the bar and stops for good. After myTaskEnd it stops the timer and aborts the
        ''' worker. Otherwise it advances the bar by PROGRESS_VALUE toward m_NextProgressValue.
        ''' </summary>
        Private Sub progressByTimer(ByVal sender As Object)
            If Me.m_MfpAccessIsErrorEnd Then
                'progressBar を 100％にしてタイマーをとめる。
                Try
                    ' Stopping the timer first keeps further ticks, which can overlap on pool
                    ' threads, from running this branch again while the loop below sleeps.
                    If Not Me.m_ProgressTimer Is Nothing Then
                        Me.m_ProgressTimer.Change(-1, -1)
                        Me.m_ProgressTimer.Dispose()
                    End If
                Catch ex As Exception
                    '閉じるときにプログレスバーをいじることをやめたため、この処理が起こることは基本的にありません。
                    Exit Sub
                End Try
                ' Same catch-up stepping as waitProgress, except that an Invoke failure, such as
                ' while the form is closing, ends the loop.
                Dim distance As Integer = Me.prgSequence.Maximum - Me.prgSequence.Value
                If distance > (Me.prgSequence.Maximum * 0.1) Then
                    Dim stepValue As Double = distance / 100
                    Dim loopNum As Integer = 0
                    Do
                        System.Threading.Thread.Sleep(20)
                        Dim waitValue As Integer = Me.prgSequence.Value + Convert.ToInt32(stepValue)
                        If waitValue >= Me.prgSequence.Maximum Then
                            Exit Do
                        End If
                        Me.m_StepValue = Convert.ToInt32(stepValue)
                        Try
                            Me.Invoke(New CallDelegate(AddressOf SetProgressValue))

                        Catch ex As Exception
                            Exit Do
                        End Try
                        loopNum += 1
                    Loop While loopNum <= Me.TIMER_INTERVAL
                End If
                ' A final step of the exact remainder lands the value on the maximum, which
                ' SetProgressValue accepts, and lets the worker's wait loop end.
                If Me.prgSequence.Value < Me.prgSequence.Maximum Then
                    Me.m_StepValue = Me.prgSequence.Maximum - Me.prgSequence.Value
                    Me.Invoke(New CallDelegate(AddressOf SetProgressValue))
                End If
            ElseIf Me.myTaskEnd Then
                'progressBar を 100％にしてタイマーをとめる。
                Try
                    If Not Me.m_ProgressTimer Is Nothing Then
                        Me.m_ProgressTimer.Change(-1, -1)
                        Me.m_ProgressTimer.Dispose()
                    End If
                Catch ex As Exception
                    '閉じるときにプログレスバーをいじることをやめたため、この処理が起こることは基本的にありません。
                End Try

                ' When myTaskEnd came from a start callback, the worker has already ended; after a
                ' cancel, Abort is requested on a worker that is still running and Join waits for
                ' it.
                If Not Me.myThread Is Nothing Then
                    Try
                        Me.myThread.Abort()
                        Me.myThread.Join()
                        Me.myThread = Nothing
                    Catch ex As Exception
                        '閉じるときにプログレスバーをいじることをやめたため、この処理が起こることは基本的にありません。
                    End Try
                End If

                If Me.myCancelEnd Then
                    If Me.Disposing Then
                    Else
                        If Me.IsDisposed Then
                            Exit Sub
                        Else
                            Exit Sub
                        End If

                    End If
                End If
            Else
                ' Each tick adds PROGRESS_VALUE while the bar is below both its maximum and the
                ' reported target. A step may pass the target by less than PROGRESS_VALUE, but
                ' near the maximum a step that would pass it is dropped, so this branch alone can
                ' leave the bar just short of full.
                If Me.prgSequence.Value < Me.prgSequence.Maximum AndAlso Me.prgSequence.Value < m_NextProgressValue Then
                    Me.m_StepValue = PROGRESS_VALUE
                    Try
                        Me.Invoke(New CallDelegate(AddressOf SetProgressValue))
                    Catch ex As Exception
                        '閉じるときにプログレスバーをいじることをやめたため、この処理が起こることは基本的にありません。
                    End Try
                End If
            End If
        End Sub

        ''' <summary>
        ''' Places a child form at PROGRESS_VALUE from the top-left corner, with a manual start
        ''' position and a sizable frame that has control, maximize and minimize boxes.
        ''' </summary>
        Private Sub setMDIChidStyle(ByVal childForm As System.Windows.Forms.Form)
            With DirectCast(childForm, Form)
                .StartPosition = FormStartPosition.Manual
                .Left = PROGRESS_VALUE
                .Top = PROGRESS_VALUE
                .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
                .ControlBox = True
                .MaximizeBox = True
                .MinimizeBox = True
            End With
        End Sub

        ''' <summary>
        ''' One-shot callback of m_StartTimer for the first load; the start timer is stopped first
        ''' so the work cannot start twice. Running off the UI thread lets Join block here while the
        ''' worker still reaches the UI through Invoke. Afterwards myTaskEnd is raised so the
        ''' progress timer stops, and endLoad runs on the UI thread.
        ''' </summary>
        Private Sub startByTimer(ByVal sender As Object) '2012/03/02 Thread->Timerに変更
            Me.m_StartTimer.Change(-1, -1)
            Me.myThread = New Threading.Thread(AddressOf Me.MfpLoad1st_Worker)
            Me.myThread.Start()
            ' Created after the worker starts, with its first tick after 300 ms; OnPauseProgress
            ' waits for this assignment.
            Me.m_ProgressTimer = New System.Threading.Timer(AddressOf Me.progressByTimer, Nothing, 300, Me.m_TimerInterVal)

            Me.myThread.Join()
            If Not Me.myTaskEnd Then
                Me.myTaskEnd = True
            End If

            Me.Invoke(New CallDelegate(AddressOf endLoad))


        End Sub

        ''' <summary>
        ''' Same sequence as startByTimer, with the reload worker and endReLoad.
        ''' </summary>
        Private Sub startByTimerReLoad(ByVal sender As Object) '2012/03/02 Thread->Timerに変更
            Me.m_StartTimer.Change(-1, -1)
            Me.myThread = New Threading.Thread(AddressOf Me.MfpReLoad_Worker)
            Me.myThread.Start()
            Me.m_ProgressTimer = New System.Threading.Timer(AddressOf Me.progressByTimer, Nothing, 300, Me.m_TimerInterVal)

            Me.myThread.Join()
            If Not Me.myTaskEnd Then
                Me.myTaskEnd = True
            End If

            Me.Invoke(New CallDelegate(AddressOf endReLoad))

        End Sub
        ''' <summary>
        ''' Same sequence with the write worker. Any exception, such as Invoke failing on a closed
        ''' form, is swallowed, and endWrite then does not run.
        ''' </summary>
        Private Sub startByTimerWrite(ByVal sender As Object) '2012/03/02 Thread->Timerに変更
            Try
                Me.m_StartTimer.Change(-1, -1)
                Me.myThread = New Threading.Thread(AddressOf Me.MfpWrite_Worker)
                Me.myThread.Start()
                Me.m_ProgressTimer = New System.Threading.Timer(AddressOf Me.progressByTimer, Nothing, 300, Me.m_TimerInterVal)

                Me.myThread.Join()

                If Not Me.myTaskEnd Then
                    Me.myTaskEnd = True
                End If


                Me.Invoke(New CallDelegate(AddressOf endWrite))
            Catch ex As Exception

            End Try
        End Sub

#End Region

        'Cancelボタンイベント
        Private Sub btnCancel_AcsD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel_AcsD.Click

            ' Stopping the start timer keeps work that has not begun from starting.
            Me.m_StartTimer.Change(-1, -1)

            Me.btnCancel_AcsD.Enabled = False
            Me.btnCancel_AcsD.Visible = False

            Me.m_ErrorLevel = Nothing
            ' Without parameter info the cancel sets myCancelEnd; otherwise the load button is
            ' enabled again.
            If Me.m_ParameterInfo Is Nothing Then
                Me.myCancelEnd = True
            Else

                Me.btnLoad_AcsD.Enabled = True
            End If

            ' Hiding the bar ends the worker's wait loop.
            Me.prgSequence.Visible = False

            Call Me.SetLock(True)
            Me.CanClose = True
            Me.m_Discription1 = CResource.GetResource("Message_LoadError", "", "")

            Me.m_ErrorLevel = Me.DEF_LASTERRORLEVEL_ERROR
            Me.myAccessStatus = CSdkSequence.ESDKLIBERROR.UserCancel
            ' Raising myTaskEnd makes the next progress tick stop the timer and abort the worker
            ' thread.
            If Not Me.myTaskEnd Then
                Me.myTaskEnd = True
            End If
        End Sub

        ''' <summary>
        ''' Each worker runs this on the UI thread through Invoke before its device call, disabling
        ''' the listed file, edit and setting menu commands.
        ''' </summary>
        Private Sub setMenuDisable()
            Me.mnuLoadFromDevice.Enabled = False
            Me.mnuWriteToDevice.Enabled = False

            Me.mnuFileImport.Enabled = False
            Me.mnuFileExport.Enabled = False
            Me.mnuFileClose.Enabled = False

            Me.mnuEditAdd.Enabled = False
            Me.mnuEditModify.Enabled = False
            Me.mnuEditRemove.Enabled = False
            Me.mnuListColumnSetting.Enabled = False
            Me.mnuEditCopy.Enabled = False
            Me.mnuEditPaste.Enabled = False
            Me.mnuEditSearch.Enabled = False
            Me.mnuEditSetDefault.Enabled = False

            Me.mnuSettingLimit.Enabled = False
            Me.mnuClearCounter.Enabled = False
            Me.mnuAuthSetting.Enabled = False
            Me.mnuAbbrSetting.Enabled = False
            '2013.03.01↓
            Me.mnuFileExportAll.Enabled = False
            Me.mnuFileImportFromFileAll.Enabled = False
            '2013.03.01↑
        End Sub

        ''' <summary>
        ''' True enables the main panel and False disables it together with its child controls.
        ''' </summary>
        Private Sub SetLock(ByVal isEnable As Boolean)
            Me.pnlMain.Enabled = isEnable
        End Sub

        ''' <summary>
        ''' Forces every program key of the current device data to mode Black with AutoInfo off;
        ''' CStr(False) stores the string "False".
        ''' </summary>
        Private Sub revise()

            For Each buF As DataObject.Device.Address.CProgramKey In Me.m_DeviceInfo.DeviceData.Address.ProgramKeyCollection
                buF.JobCommonConfiguration.ColorInfo.AutoInfo = CStr(False)
                buF.JobCommonConfiguration.ColorInfo.Mode = "Black"
            Next
        End Sub

    End Class

End Namespace
