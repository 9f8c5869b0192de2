' Lets a check box switch a time range on or off for one admin setting, using either a lunch-time
' or a weekly-timer object. SetData copies IsEnable into the check box, records it as the initial
' state and hands the object to the embedded time-range control. GetData writes IsEnable back,
' using the recorded state while this control is disabled, and then lets the time-range control
' fill in the times. GetValue chains GetData and CreateValueList to build the stored value string,
' and GetText builds the spread summary. Check and range changes both surface as this control's
' DataChanged, and InitControl must run before GetText because it supplies the parameter info.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent

Namespace GUI.MdiChild.AdminSetting.UserControl
Public Class UCtlAdminCheckTimeRange
	Inherits System.Windows.Forms.UserControl

	' ---------------------------------------------------------------
	' -- Ctor                                                    --
	' ---------------------------------------------------------------
	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		myInit()
	End Sub

	' ---------------------------------------------------------------
	' -- プロパティ                                               --
	' ---------------------------------------------------------------
	Public Event DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)

	Private Sub myInit()
	End Sub

	Public Property CheckText() As String
		Get
			Return chkData_Acs.Text
		End Get
		Set(ByVal Value As String)
			chkData_Acs.Text = Value
		End Set
	End Property

	Public Property TitleOnTime() As String
		Get
            ' The on and off captions live on the embedded time-range control, and these
            ' properties forward to its labels.
            Return ctlTimeRange.lblOnTime_Acs.Text
		End Get
		Set(ByVal Value As String)
            ctlTimeRange.lblOnTime_Acs.Text = Value
		End Set
	End Property

	Public Property TitleOffTime() As String
		Get
            Return ctlTimeRange.lblOffTime_Acs.Text
		End Get
		Set(ByVal Value As String)
            ctlTimeRange.lblOffTime_Acs.Text = Value
		End Set
	End Property

	Public Property HelpText() As String
		Get
			Return lblDetail.Text
		End Get
		Set(ByVal Value As String)
			lblDetail.Text = Value
		End Set
	End Property

	' ---------------------------------------------------------------
	' -- データ取得・設定                                         --
	' ---------------------------------------------------------------
    Public Sub SetData(ByVal _LunchTime As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter.CLunchTime)

        chkData_Acs.Checked = _LunchTime.IsEnable
        ' Recorded so GetData can report the loaded enable state when this control is disabled.
        Me.myCheckInit = _LunchTime.IsEnable
        ctlTimeRange.SetData(_LunchTime)
        SetControlEnabled(_LunchTime.IsEnable)

    End Sub
    Public Sub SetData(ByVal _WeeklyTimerSetting As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter.CWeeklyTimerSetting)

        chkData_Acs.Checked = _WeeklyTimerSetting.IsEnable
        Me.myCheckInit = _WeeklyTimerSetting.IsEnable
        ctlTimeRange.SetData(_WeeklyTimerSetting)
        SetControlEnabled(_WeeklyTimerSetting.IsEnable)

    End Sub
    Public Sub GetData(ByRef _LunchTime As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter.CLunchTime)
        If Me.Enabled Then
            _LunchTime.IsEnable = chkData_Acs.Checked
        Else
            _LunchTime.IsEnable = Me.myCheckInit
        End If

        ' The time-range control is asked to fill the object whatever the check state or Enabled,
        ' so it alone decides which times are written.
        ctlTimeRange.GetData(_LunchTime)

    End Sub
    Public Sub GetData(ByRef _WeeklyTimerSetting As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter.CWeeklyTimerSetting)
        If Me.Enabled Then
            _WeeklyTimerSetting.IsEnable = chkData_Acs.Checked
        Else
            _WeeklyTimerSetting.IsEnable = Me.myCheckInit
        End If

        ctlTimeRange.GetData(_WeeklyTimerSetting)
    End Sub

    Public Function GetText() As String

		' With spread display on, which is the InitControl default, a disabled control still shows
		' the range text when checked and the disable text from InitControl when not.
		If Me.Enabled Or myDispSpread Then
			If chkData_Acs.Checked Then Return ctlTimeRange.GetText()
			Return myDisableValue
		End If

		Return myParameterInfo.GetNoSettingMessage()

	End Function

    ''' <summary>
    ''' An enabled setting gives "True," followed by the range string. That string is built from the
    ''' on and off times, each first formatted from hour and minute by UCtlAdminTimeSetting. A
    ''' disabled setting gives only "False", and its times are dropped.
    ''' </summary>
    Public Function CreateValueList(ByVal _LunchTime As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter.CLunchTime) As String
        With _LunchTime
            If .IsEnable Then
                Dim strOnTime As String = UCtlAdminTimeSetting.CreateValueList(.OnTime.HourValue, .OnTime.MinuteValue)
                Dim strOffTime As String = UCtlAdminTimeSetting.CreateValueList(.OffTime.HourValue, .OffTime.MinuteValue)
                Return .IsEnable & "," & UCtlAdminTimeRangeSetting.CreateValueList(strOnTime, strOffTime)
            Else
                Return .IsEnable
            End If
        End With
    End Function
    ''' <summary>
    ''' Same format as the lunch-time overload, applied to the weekly timer.
    ''' </summary>
    Public Function CreateValueList(ByVal _WeeklyTimerSetting As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter.CWeeklyTimerSetting) As String
        With _WeeklyTimerSetting
            If .IsEnable Then
                Dim strOnTime As String = UCtlAdminTimeSetting.CreateValueList(.OnTime.HourValue, .OnTime.MinuteValue)
                Dim strOffTime As String = UCtlAdminTimeSetting.CreateValueList(.OffTime.HourValue, .OffTime.MinuteValue)
                Return .IsEnable & "," & UCtlAdminTimeRangeSetting.CreateValueList(strOnTime, strOffTime)
            Else
                Return .IsEnable
            End If
        End With
    End Function

    ''' <summary>
    ''' Only the time range is disabled when the setting is off, so the check box stays usable to
    ''' switch it back on.
    ''' </summary>
    Private Sub SetControlEnabled(ByVal blnEnabled As Boolean)

        ctlTimeRange.Enabled = blnEnabled

    End Sub

    ''' <summary>
    ''' A fresh object is filled through GetData, so the disabled-state fallback applies, and then
    ''' it is formatted. blnLunchTime selects the CLunchTime overloads, otherwise the
    ''' CWeeklyTimerSetting ones.
    ''' </summary>
    Public Function GetValue(ByVal blnLunchTime As Boolean) As String
        
        If blnLunchTime Then
            Dim objLunchTime As New DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter.CLunchTime
            GetData(objLunchTime)
            Return CreateValueList(objLunchTime)
        Else
            Dim objWeeklyTimerSetting As New DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter.CWeeklyTimerSetting
            GetData(objWeeklyTimerSetting)
            Return CreateValueList(objWeeklyTimerSetting)
        End If

    End Function

    ' ---------------------------------------------------------------
	' -- メンバー変数                                             --
	' ---------------------------------------------------------------
    Private myDisableValue As String
	Private myParameterInfo As CParameterInfo
    Private myDispSpread As Boolean
    Private myCheckInit As Boolean

	' ---------------------------------------------------------------
	' -- イベント                                                --
	' ---------------------------------------------------------------
	Private Sub chkData_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkData_Acs.CheckedChanged
		' The range is enabled or disabled before DataChanged is raised, so handlers see states
		' that match.
		SetControlEnabled(chkData_Acs.Checked)
		RaiseEvent DataChanged(Me, e)
	End Sub

    ''' <summary>
    ''' Re-raises the time-range control's change with this control as sender, so listeners
    ''' subscribe in one place.
    ''' </summary>
    Private Sub ctlTimeRange_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlTimeRange.DataChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

    ''' <summary>
    ''' strDisableValue is what GetText shows when unchecked. The tooltip, parameter info and spread
    ''' flag also go to the time-range control, so both parts follow the same display rule.
    ''' </summary>
    Public Sub InitControl(ByVal strDisableValue As String, ByRef objToolTip As System.Windows.Forms.ToolTip, ByVal objParameterInfo As CParameterInfo, Optional ByVal blnDispSpread As Boolean = True)

        myDisableValue = strDisableValue
        myParameterInfo = objParameterInfo
        myDispSpread = blnDispSpread

        CCheckBox.InitControl(chkData_Acs, objToolTip)
        Me.ctlTimeRange.InitControl(objToolTip, myParameterInfo, myDispSpread)

    End Sub

End Class
End Namespace
