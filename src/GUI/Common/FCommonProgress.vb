' Shows a progress dialog while a caller-supplied delegate runs on a background thread. The caller
' sets the delegate with setStartProc, and may set the maximum with SetMaximum, before the form
' loads. On Load, a 10 ms timer advances the bar by 10 each tick. Once the bar is full and the
' worker thread has ended, the form closes with DialogResult.Yes.
Namespace GUI.Common
Partial Public Class FCommonProgress
    Inherits System.Windows.Forms.Form

    Public Delegate Sub ProgressStart()

    Dim startDelegate As ProgressStart

    Dim myThread As System.Threading.Thread
    ''' <summary>
    ''' With the default of 1000, the bar fills after 100 ticks.
    ''' </summary>
    Dim myMaximum As Integer = 1000

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub setStartProc(ByVal _proc As ProgressStart)

        startDelegate = _proc

    End Sub

    Private Sub FCommonProgress_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		' Alt+F4 is marked as handled.
		If e.Alt Then
			If e.KeyCode = Keys.F4 Then
				e.Handled = True
			End If
		End If
	End Sub

	Public Property EnableCancel() As Boolean
		Get
			Return btnCancel.Enabled
		End Get
		Set(ByVal Value As Boolean)
			btnCancel.Enabled = Value
		End Set
	End Property

	Public Sub SetStatusString(ByVal _text As String)

		lblDescription.Text = _text

	End Sub

	Private Sub FCommonProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		Library.CFormUtility.SetFormStyle(Me, _
										Library.CFormUtility.FormSizeType.Size_400_180, _
										Nothing, _
										btnCancel, Nothing, Nothing, Nothing, _
										"", _
										False, _
										False, _
										True)

		' myMaximum is read only here, so SetMaximum has no effect after Load.
		ProgressBar1.Maximum = myMaximum

		Timer1.Interval = 10

		Timer1.Start()


		' With no delegate, the form closes as soon as the bar fills.
		If startDelegate IsNot Nothing Then
			myThread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf Me.executeStart))
			myThread.Start()
		End If

	End Sub

	Public Sub SetMaximum(ByVal _Maximum As Integer)
		myMaximum = _Maximum
	End Sub

	Private Sub executeStart()
		' This runs on the worker thread, so the delegate must not touch form controls directly.
		startDelegate.Invoke()
	End Sub

	Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		If ProgressBar1.Value < ProgressBar1.Maximum Then
			ProgressBar1.Value = Math.Min(ProgressBar1.Value + 10, ProgressBar1.Maximum)
		Else
			' A full bar keeps the timer polling until the worker ends.
			If myThread Is Nothing OrElse Not myThread.IsAlive Then
				Timer1.Stop()
				Me.DialogResult = Windows.Forms.DialogResult.Yes
				Me.Close()
			End If

		End If

	End Sub
End Class
End Namespace
