' Routes per-setting requests for the weekly timer to child controls on an MfpWeeklyTimerSetting
' form: an enable switch, one control per weekday, a lunch-time control and an over-time control.
' Every public method casts the passed control through GetControlType and then branches on the
' CConst.TypeAdminSetting value. The over-time password type appears in each Select Case, but only
' GetDefineItem gives it any action. InitControl passes the password's definition item to the
' over-time control. GetDefaultData builds each default from the original device setting's
' permanent WeeklyTimer data. GUIToObject hands writing back to the form.
#Region " Option "

Option Explicit On
Option Strict On

#End Region

#Region " Imports "

#End Region

Namespace GUI.MdiChild.AdminSetting.Common.Process.PowerManage

	''' <summary>
	''' Stateless helper: all members are Shared, and each call works only on the form passed in.
	''' </summary>
	Public Class CWeeklyTimerSetting

#Region " Function "

		''' <summary>
		''' GUIコントロールをキャストする
		''' </summary>
		''' <param name="objControl"></param>
		''' <returns></returns>
		Private Shared Function GetControlType(ByVal objControl As Windows.Forms.Control) As GUI.MdiChild.AdminSetting.PowerManage.MfpWeeklyTimerSetting
			' DirectCast throws InvalidCastException if the control is not an
			' MfpWeeklyTimerSetting. A Nothing argument passes the cast and then fails on the
			' first member access.
			Return DirectCast(objControl, GUI.MdiChild.AdminSetting.PowerManage.MfpWeeklyTimerSetting)
		End Function

		''' <summary>
		''' データコントロールに設定すべきデータを返す
		''' </summary>
		''' <param name="objControl"></param>
		''' <param name="enmType"></param>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Shared Function GetDisplayData(ByVal objControl As Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting) As String
			' Stays "" for any unmatched type, and also for the over-time password type, whose
			' branch has no statements.
			Dim sDispData As String = ""
			Dim objCtlType As GUI.MdiChild.AdminSetting.PowerManage.MfpWeeklyTimerSetting = GetControlType(objControl)
			Select Case enmType
				Case CConst.TypeAdminSetting.ctlWeeklyTimerEnable
					sDispData = objCtlType.ctlWeeklyTimerEnable.GetValue()
				Case CConst.TypeAdminSetting.ctlWeeklyTimerMon
					' The seven weekday controls are all read with GetValue(False). The lunch-time
					' control below uses True, and the enable and over-time controls use the
					' overload with no argument.
					sDispData = objCtlType.ctlWeeklyTimerMon.GetValue(False)
				Case CConst.TypeAdminSetting.ctlWeeklyTimerTue
					sDispData = objCtlType.ctlWeeklyTimerTue.GetValue(False)
				Case CConst.TypeAdminSetting.ctlWeeklyTimerWed
					sDispData = objCtlType.ctlWeeklyTimerWed.GetValue(False)
				Case CConst.TypeAdminSetting.ctlWeeklyTimerThu
					sDispData = objCtlType.ctlWeeklyTimerThu.GetValue(False)
				Case CConst.TypeAdminSetting.ctlWeeklyTimerFri
					sDispData = objCtlType.ctlWeeklyTimerFri.GetValue(False)
				Case CConst.TypeAdminSetting.ctlWeeklyTimerSat
					sDispData = objCtlType.ctlWeeklyTimerSat.GetValue(False)
				Case CConst.TypeAdminSetting.ctlWeeklyTimerSun
					sDispData = objCtlType.ctlWeeklyTimerSun.GetValue(False)
				Case CConst.TypeAdminSetting.ctlWeeklyTimerLunchTimeOff
					sDispData = objCtlType.ctlWeeklyTimerLunchTimeOff.GetValue(True)
				Case CConst.TypeAdminSetting.ctlWeeklyTimerOverTime
					sDispData = objCtlType.ctlWeeklyTimerOverTime.GetValue()
                ' Matching this type leaves sDispData at its initial empty string.
                Case CConst.TypeAdminSetting.ctlWeeklyTimerOverTimePassword
			End Select
			objCtlType = Nothing
			Return sDispData
		End Function

		''' <summary>
		''' データに表示する値を返す
		''' </summary>
		''' <param name="objControl"></param>
		''' <param name="enmType"></param>
		''' <returns></returns>
		Public Shared Function GetDisplayValue(ByVal objControl As Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting) As String
			' Uses GetText rather than GetValue, so the result can differ from GetDisplayData for
			' the same type.
			Dim sDispValue As String = ""
			Dim objCtlType As GUI.MdiChild.AdminSetting.PowerManage.MfpWeeklyTimerSetting = GetControlType(objControl)
			Select Case enmType
				Case CConst.TypeAdminSetting.ctlWeeklyTimerEnable
					sDispValue = objCtlType.ctlWeeklyTimerEnable.GetText()
				Case CConst.TypeAdminSetting.ctlWeeklyTimerMon
					sDispValue = objCtlType.ctlWeeklyTimerMon.GetText()
				Case CConst.TypeAdminSetting.ctlWeeklyTimerTue
					sDispValue = objCtlType.ctlWeeklyTimerTue.GetText()
				Case CConst.TypeAdminSetting.ctlWeeklyTimerWed
					sDispValue = objCtlType.ctlWeeklyTimerWed.GetText()
				Case CConst.TypeAdminSetting.ctlWeeklyTimerThu
					sDispValue = objCtlType.ctlWeeklyTimerThu.GetText()
				Case CConst.TypeAdminSetting.ctlWeeklyTimerFri
					sDispValue = objCtlType.ctlWeeklyTimerFri.GetText()
				Case CConst.TypeAdminSetting.ctlWeeklyTimerSat
					sDispValue = objCtlType.ctlWeeklyTimerSat.GetText()
				Case CConst.TypeAdminSetting.ctlWeeklyTimerSun
					sDispValue = objCtlType.ctlWeeklyTimerSun.GetText()
				Case CConst.TypeAdminSetting.ctlWeeklyTimerLunchTimeOff
					sDispValue = objCtlType.ctlWeeklyTimerLunchTimeOff.GetText()
				Case CConst.TypeAdminSetting.ctlWeeklyTimerOverTime
					sDispValue = objCtlType.ctlWeeklyTimerOverTime.GetText()
                ' As in GetDisplayData, this type ends with an empty string.
                Case CConst.TypeAdminSetting.ctlWeeklyTimerOverTimePassword
			End Select
			objCtlType = Nothing
			Return sDispValue
		End Function

		''' <summary>
		''' すべてのコントロールを返す
		''' </summary>
		''' <param name="objControl"></param>
		''' <returns></returns>
		Public Shared Function GetControl(ByVal objControl As Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting) As Windows.Forms.Control
			' Matched types return from their branch. The password type and any unknown type fall
			' through to Return Nothing.
			Dim objCtlType As GUI.MdiChild.AdminSetting.PowerManage.MfpWeeklyTimerSetting = GetControlType(objControl)
			Select Case enmType
				Case CConst.TypeAdminSetting.ctlWeeklyTimerEnable
					Return objCtlType.ctlWeeklyTimerEnable
				Case CConst.TypeAdminSetting.ctlWeeklyTimerMon
					Return objCtlType.ctlWeeklyTimerMon
				Case CConst.TypeAdminSetting.ctlWeeklyTimerTue
					Return objCtlType.ctlWeeklyTimerTue
				Case CConst.TypeAdminSetting.ctlWeeklyTimerWed
					Return objCtlType.ctlWeeklyTimerWed
				Case CConst.TypeAdminSetting.ctlWeeklyTimerThu
					Return objCtlType.ctlWeeklyTimerThu
				Case CConst.TypeAdminSetting.ctlWeeklyTimerFri
					Return objCtlType.ctlWeeklyTimerFri
				Case CConst.TypeAdminSetting.ctlWeeklyTimerSat
					Return objCtlType.ctlWeeklyTimerSat
				Case CConst.TypeAdminSetting.ctlWeeklyTimerSun
					Return objCtlType.ctlWeeklyTimerSun
                Case CConst.TypeAdminSetting.ctlWeeklyTimerLunchTimeOff
					Return objCtlType.ctlWeeklyTimerLunchTimeOff
				Case CConst.TypeAdminSetting.ctlWeeklyTimerOverTime
					Return objCtlType.ctlWeeklyTimerOverTime
                ' No control is returned for this type, so a caller gets Nothing here just as it
                ' does for an unknown type.
                Case CConst.TypeAdminSetting.ctlWeeklyTimerOverTimePassword
			End Select
			objCtlType = Nothing
			Return Nothing
		End Function

		''' <param name="objOriginalDeviceAdminSetting"></param>
		''' <param name="objControl"></param>
		''' <returns></returns>
		Public Shared Function GetDefaultData( _
				ByVal objOriginalDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting, _
				ByVal enmType As CConst.TypeAdminSetting, _
				ByVal objControl As Windows.Forms.Control _
				) As String
			' For every type except the enable flag, the form is cast again inside the branch, so
			' objControl must be an MfpWeeklyTimerSetting even though only the setting data
			' supplies values.
			Dim sDispValue As String = ""
			Dim objCWeeklyTimer As DataObject.Device.AdminSetting.Permanent.CWeeklyTimer = objOriginalDeviceAdminSetting.PermanentSetting.WeeklyTimer
			Select Case enmType
				Case CConst.TypeAdminSetting.ctlWeeklyTimerEnable
					' The enable default is the ToString form of IsEnable. Any comparison with the
					' control's value depends on the control using the same text.
					sDispValue = objCWeeklyTimer.IsEnable.ToString()
				Case CConst.TypeAdminSetting.ctlWeeklyTimerMon
					' Each weekday looks up its entry by a three-letter key ("Mon" to "Sun") in
					' WeeklyTimerSettingList. That day's control then formats the entry, so the
					' keys must match how the list stores its items.
					sDispValue = GetControlType(objControl).ctlWeeklyTimerMon.CreateValueList(objCWeeklyTimer.WeeklyTimerSettingList.GetItemByWeek("Mon"))
				Case CConst.TypeAdminSetting.ctlWeeklyTimerTue
					sDispValue = GetControlType(objControl).ctlWeeklyTimerTue.CreateValueList(objCWeeklyTimer.WeeklyTimerSettingList.GetItemByWeek("Tue"))
				Case CConst.TypeAdminSetting.ctlWeeklyTimerWed
					sDispValue = GetControlType(objControl).ctlWeeklyTimerWed.CreateValueList(objCWeeklyTimer.WeeklyTimerSettingList.GetItemByWeek("Wed"))
				Case CConst.TypeAdminSetting.ctlWeeklyTimerThu
					sDispValue = GetControlType(objControl).ctlWeeklyTimerThu.CreateValueList(objCWeeklyTimer.WeeklyTimerSettingList.GetItemByWeek("Thu"))
				Case CConst.TypeAdminSetting.ctlWeeklyTimerFri
					sDispValue = GetControlType(objControl).ctlWeeklyTimerFri.CreateValueList(objCWeeklyTimer.WeeklyTimerSettingList.GetItemByWeek("Fri"))
				Case CConst.TypeAdminSetting.ctlWeeklyTimerSat
					sDispValue = GetControlType(objControl).ctlWeeklyTimerSat.CreateValueList(objCWeeklyTimer.WeeklyTimerSettingList.GetItemByWeek("Sat"))
				Case CConst.TypeAdminSetting.ctlWeeklyTimerSun
					sDispValue = GetControlType(objControl).ctlWeeklyTimerSun.CreateValueList(objCWeeklyTimer.WeeklyTimerSettingList.GetItemByWeek("Sun"))
				Case CConst.TypeAdminSetting.ctlWeeklyTimerLunchTimeOff
					' Lunch time passes the whole LunchTime object to the control's
					' CreateValueList, with no per-day lookup.
					sDispValue = GetControlType(objControl).ctlWeeklyTimerLunchTimeOff.CreateValueList(objCWeeklyTimer.LunchTime)
				Case CConst.TypeAdminSetting.ctlWeeklyTimerOverTime
					' Over time is stored as three parts: an enable flag, a password-enable flag
					' and the password. The control merges them into one string, so the password
					' travels inside the over-time default and not under its own type.
					Dim objCOverTime As DataObject.Device.AdminSetting.Permanent.Parameter.COverTime
					objCOverTime = objCWeeklyTimer.OverTime
					sDispValue = GetControlType(objControl).ctlWeeklyTimerOverTime.CreateValueList( _
							objCOverTime.IsEnable, objCOverTime.IsPasswordEnable, objCOverTime.Password _
							)
					objCOverTime = Nothing
                ' Returns an empty string for this type, since the password is already carried in
                ' the over-time value above.
                Case CConst.TypeAdminSetting.ctlWeeklyTimerOverTimePassword
			End Select
			objCWeeklyTimer = Nothing
			Return sDispValue
		End Function

		''' <summary>
		''' コントロールの表示、非表示を設定する
		''' </summary>
		''' <param name="objControl"></param>
		''' <param name="enmType"></param>
		Public Shared Sub VisibleTargetPanel(ByVal objControl As Windows.Forms.Control, _
											ByVal enmType As CConst.TypeAdminSetting)
			' Only sets Visible to True. The password type changes nothing, and no control is
			' hidden here.
			Dim objCtlType As GUI.MdiChild.AdminSetting.PowerManage.MfpWeeklyTimerSetting = GetControlType(objControl)
			Select Case enmType
				Case CConst.TypeAdminSetting.ctlWeeklyTimerEnable
					objCtlType.ctlWeeklyTimerEnable.Visible = True
				Case CConst.TypeAdminSetting.ctlWeeklyTimerMon
					objCtlType.ctlWeeklyTimerMon.Visible = True
				Case CConst.TypeAdminSetting.ctlWeeklyTimerTue
					objCtlType.ctlWeeklyTimerTue.Visible = True
				Case CConst.TypeAdminSetting.ctlWeeklyTimerWed
					objCtlType.ctlWeeklyTimerWed.Visible = True
				Case CConst.TypeAdminSetting.ctlWeeklyTimerThu
					objCtlType.ctlWeeklyTimerThu.Visible = True
				Case CConst.TypeAdminSetting.ctlWeeklyTimerFri
					objCtlType.ctlWeeklyTimerFri.Visible = True
				Case CConst.TypeAdminSetting.ctlWeeklyTimerSat
					objCtlType.ctlWeeklyTimerSat.Visible = True
				Case CConst.TypeAdminSetting.ctlWeeklyTimerSun
					objCtlType.ctlWeeklyTimerSun.Visible = True
				Case CConst.TypeAdminSetting.ctlWeeklyTimerLunchTimeOff
					objCtlType.ctlWeeklyTimerLunchTimeOff.Visible = True
				Case CConst.TypeAdminSetting.ctlWeeklyTimerOverTime
					objCtlType.ctlWeeklyTimerOverTime.Visible = True
                Case CConst.TypeAdminSetting.ctlWeeklyTimerOverTimePassword
			End Select
			objCtlType = Nothing
		End Sub

		''' <summary>
		''' 現在の値でObjectを更新する
		''' </summary>
		''' <param name="objControl"></param>
		''' <returns></returns>
		Public Shared Sub GUIToObject(ByVal objControl As Windows.Forms.Control, ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)
			' The form writes every weekly timer field back into the passed setting object in one
			' call.
			GetControlType(objControl).GUIToObject(objDeviceAdminSetting)
		End Sub

        ''' <summary>
        ''' Init
        ''' </summary>
        ''' <param name="objControl"></param>
        ''' <param name="objParameterInfo"></param>
        ''' <remarks></remarks>
        Public Shared Sub InitControl(ByVal objControl As Windows.Forms.Control, _
                                    ByVal objParameterInfo As CParameterInfo)
            Dim objCtlType As GUI.MdiChild.AdminSetting.PowerManage.MfpWeeklyTimerSetting = GetControlType(objControl)
            ' The enable switch gets the function ON/OFF messages, while the day controls below
            ' get only the management OFF message.
            objCtlType.ctlWeeklyTimerEnable.InitControl(objParameterInfo.MsgFuncON, objParameterInfo.MsgFuncOFF, objCtlType.ToolTip1, objParameterInfo, True)
            ' The seven weekday controls are set up identically and share the form's ToolTip1.
            objCtlType.ctlWeeklyTimerMon.InitControl(objParameterInfo.ManageOffMessage, objCtlType.ToolTip1, objParameterInfo, True)
            objCtlType.ctlWeeklyTimerTue.InitControl(objParameterInfo.ManageOffMessage, objCtlType.ToolTip1, objParameterInfo, True)
            objCtlType.ctlWeeklyTimerWed.InitControl(objParameterInfo.ManageOffMessage, objCtlType.ToolTip1, objParameterInfo, True)
            objCtlType.ctlWeeklyTimerThu.InitControl(objParameterInfo.ManageOffMessage, objCtlType.ToolTip1, objParameterInfo, True)
            objCtlType.ctlWeeklyTimerFri.InitControl(objParameterInfo.ManageOffMessage, objCtlType.ToolTip1, objParameterInfo, True)
            objCtlType.ctlWeeklyTimerSat.InitControl(objParameterInfo.ManageOffMessage, objCtlType.ToolTip1, objParameterInfo, True)
            objCtlType.ctlWeeklyTimerSun.InitControl(objParameterInfo.ManageOffMessage, objCtlType.ToolTip1, objParameterInfo, True)
            ' Lunch time uses the text resource "ContinuationOperation" in place of a
            ' parameter-info message.
            objCtlType.ctlWeeklyTimerLunchTimeOff.InitControl(Library.CResource.GetResource("ContinuationOperation", "", ""), objCtlType.ToolTip1, objParameterInfo, True)
            ' The over-time control is given the password's definition item, not one for its own
            ' type. This is the only place GetDefineItem is called in this class.
            objCtlType.ctlWeeklyTimerOverTime.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlWeeklyTimerOverTimePassword), objCtlType.ToolTip1, objParameterInfo, objParameterInfo.ManageOnMessage, objParameterInfo.ManageOffMessage, True)
            objCtlType = Nothing
        End Sub

        ''' <summary>
        ''' Maps a weekly timer type to a definition item from
        ''' Define.Validater.DefDevicePermanentSetting_WeeklyTimer. Every branch except the password
        ''' returns Nothing, and so does any unlisted type.
        ''' </summary>
        Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As Define.Objects.Defines.Parameter.CDefineItem
            Dim objDefDevicePermanentSetting As Define.Objects.DevicePermanentSetting.CWeeklyTimer = Define.Validater.DefDevicePermanentSetting_WeeklyTimer
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlWeeklyTimerEnable
                    Return Nothing
                Case CConst.TypeAdminSetting.ctlWeeklyTimerMon
                    Return Nothing
                Case CConst.TypeAdminSetting.ctlWeeklyTimerTue
                    Return Nothing
                Case CConst.TypeAdminSetting.ctlWeeklyTimerWed
                    Return Nothing
                Case CConst.TypeAdminSetting.ctlWeeklyTimerThu
                    Return Nothing
                Case CConst.TypeAdminSetting.ctlWeeklyTimerFri
                    Return Nothing
                Case CConst.TypeAdminSetting.ctlWeeklyTimerSat
                    Return Nothing
                Case CConst.TypeAdminSetting.ctlWeeklyTimerSun
                    Return Nothing
                Case CConst.TypeAdminSetting.ctlWeeklyTimerLunchTimeOff
                    Return Nothing
                Case CConst.TypeAdminSetting.ctlWeeklyTimerOverTime
                    Return Nothing
                ' The only type that yields a real definition item: OverTime.Password from the
                ' weekly timer definition.
                Case CConst.TypeAdminSetting.ctlWeeklyTimerOverTimePassword
                    Return objDefDevicePermanentSetting.OverTime.Password
            End Select
            objDefDevicePermanentSetting = Nothing
            Return Nothing
        End Function
#End Region

    End Class

End Namespace
