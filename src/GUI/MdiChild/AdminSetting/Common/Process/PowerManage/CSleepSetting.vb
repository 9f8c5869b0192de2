' Routes per-setting requests for the sleep-related power settings to one of three child controls
' on an MfpSleepSetting form: the power-save key, the low-power value and the sleep mode. Every
' public method first casts the passed control with GetControlType and then branches on the
' CConst.TypeAdminSetting value. GetDisplayData reads a control's GetValue and GetDisplayValue its
' GetText. GetDefaultData rebuilds the same kind of value from the original device setting's
' permanent Power data. InitControl binds each control to its definition item and the form's
' tooltip, and GUIToObject leaves the write-back to the form itself.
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
	Public Class CSleepSetting

#Region " Function "

		''' <summary>
		''' GUIコントロールをキャストする
		''' </summary>
		''' <param name="objControl"></param>
		''' <returns></returns>
		Private Shared Function GetControlType(ByVal objControl As Windows.Forms.Control) As GUI.MdiChild.AdminSetting.PowerManage.MfpSleepSetting
			' DirectCast throws InvalidCastException if the control is not an MfpSleepSetting. A
			' Nothing argument passes the cast, and the caller then fails on its first member
			' access.
			Return DirectCast(objControl, GUI.MdiChild.AdminSetting.PowerManage.MfpSleepSetting)
		End Function

		''' <summary>
		''' データコントロールに設定すべきデータを返す
		''' </summary>
		''' <param name="objControl"></param>
		''' <param name="enmType"></param>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Shared Function GetDisplayData(ByVal objControl As Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting) As String
			' Starts as an empty string, so a type outside the three sleep settings returns ""
			' rather than Nothing.
			Dim sDispData As String = ""
			Dim objCtlType As GUI.MdiChild.AdminSetting.PowerManage.MfpSleepSetting = GetControlType(objControl)
			Select Case enmType
				Case CConst.TypeAdminSetting.ctlSavePowerKey
					sDispData = objCtlType.ctlSavePowerKey.GetValue()
				Case CConst.TypeAdminSetting.ctlLowPowerValue
					sDispData = objCtlType.ctlLowPowerValue.GetValue()
				Case CConst.TypeAdminSetting.ctlSleepMode
					sDispData = objCtlType.ctlSleepMode.GetValue()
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
			' GetText is used here, unlike GetValue in GetDisplayData, so the two methods can
			' return different strings for the same control.
			Dim sDispValue As String = ""
			Dim objCtlType As GUI.MdiChild.AdminSetting.PowerManage.MfpSleepSetting = GetControlType(objControl)
			Select Case enmType
				Case CConst.TypeAdminSetting.ctlSavePowerKey
					sDispValue = objCtlType.ctlSavePowerKey.GetText()
				Case CConst.TypeAdminSetting.ctlLowPowerValue
					sDispValue = objCtlType.ctlLowPowerValue.GetText()
				Case CConst.TypeAdminSetting.ctlSleepMode
					sDispValue = objCtlType.ctlSleepMode.GetText()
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
			' Each matched type returns straight from its branch. Only an unmatched type reaches
			' the final Return Nothing, so callers must handle a Nothing control.
			Dim objCtlType As GUI.MdiChild.AdminSetting.PowerManage.MfpSleepSetting = GetControlType(objControl)
			Select Case enmType
				Case CConst.TypeAdminSetting.ctlSavePowerKey
					Return objCtlType.ctlSavePowerKey
				Case CConst.TypeAdminSetting.ctlLowPowerValue
					Return objCtlType.ctlLowPowerValue
				Case CConst.TypeAdminSetting.ctlSleepMode
					Return objCtlType.ctlSleepMode
			End Select
			objCtlType = Nothing
			Return Nothing
		End Function

		''' <param name="objOriginalDeviceAdminSetting"></param>
		''' <param name="objControl"></param>
		''' <returns></returns>
		Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting, ByVal enmType As CConst.TypeAdminSetting, ByVal objControl As Windows.Forms.Control) As String
			Dim sDispValue As String = ""
			' Defaults are read from the setting object passed in, not from the controls. For the
			' first two types, the control argument is never touched.
			Dim objCPower As DataObject.Device.AdminSetting.Permanent.CPower = objOriginalDeviceAdminSetting.PermanentSetting.Power
			Select Case enmType
				Case CConst.TypeAdminSetting.ctlSavePowerKey
					sDispValue = objCPower.SavePowerKey
				Case CConst.TypeAdminSetting.ctlLowPowerValue
					sDispValue = objCPower.LowPower.Value
				Case CConst.TypeAdminSetting.ctlSleepMode
					' Sleep mode is stored as an enable flag plus a value. The control's own
					' CreateValueList merges them into one string, so the combined format is
					' defined by the control and not by this class.
					sDispValue = GetControlType(objControl).ctlSleepMode.CreateValueList(objCPower.SleepMode.IsEnable, objCPower.SleepMode.Value)
			End Select
			objCPower = Nothing
			Return sDispValue
		End Function

		''' <summary>
		''' コントロールの表示、非表示を設定する
		''' </summary>
		''' <param name="objControl"></param>
		''' <param name="enmType"></param>
		Public Shared Sub VisibleTargetPanel(ByVal objControl As Windows.Forms.Control, _
											ByVal enmType As CConst.TypeAdminSetting)
			' Only makes the matched control visible. Nothing here ever hides a control, so any
			' hiding must happen elsewhere.
			Dim objCtlType As GUI.MdiChild.AdminSetting.PowerManage.MfpSleepSetting = GetControlType(objControl)
			Select Case enmType
				Case CConst.TypeAdminSetting.ctlSavePowerKey
					objCtlType.ctlSavePowerKey.Visible = True
				Case CConst.TypeAdminSetting.ctlLowPowerValue
					objCtlType.ctlLowPowerValue.Visible = True
				Case CConst.TypeAdminSetting.ctlSleepMode
					objCtlType.ctlSleepMode.Visible = True
			End Select
			objCtlType = Nothing
		End Sub

		''' <summary>
		''' 現在の値でObjectを更新する
		''' </summary>
		''' <param name="objControl"></param>
		''' <returns></returns>
		Public Shared Sub GUIToObject(ByVal objControl As Windows.Forms.Control, ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)
			' The whole form writes back into the passed setting object in one call, whatever type
			' is involved.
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
            Dim objCtlType As GUI.MdiChild.AdminSetting.PowerManage.MfpSleepSetting = GetControlType(objControl)
            ' The power-save key gets its choices from Utility.CAdmin.GetPowerSaveKeyItemList. All
            ' three controls share the form's ToolTip1 and the same parameter info.
            objCtlType.ctlSavePowerKey.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlSavePowerKey), _
                                                    Utility.CAdmin.GetPowerSaveKeyItemList(), objCtlType.ToolTip1, objParameterInfo, True)
            ' OnlyNumeric limits the low-power value to numeric input.
            objCtlType.ctlLowPowerValue.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlLowPowerValue), GUI.UserComponent.PsaInputText.ControlType.OnlyNumeric, objCtlType.ToolTip1, objParameterInfo, False, True)
            ' Sleep mode is also numeric-only. It also takes the ON/OFF messages from the
            ' parameter info and an empty string argument.
            objCtlType.ctlSleepMode.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlSleepMode), GUI.UserComponent.PsaInputText.ControlType.OnlyNumeric, objCtlType.ToolTip1, objParameterInfo, objParameterInfo.ManageOnMessage, objParameterInfo.ManageOffMessage, "", False, False, True)
            objCtlType = Nothing
        End Sub

        ''' <summary>
        ''' Maps a setting type to its definition item in
        ''' Define.Validater.DefDevicePermanentSetting_Power. Any other type falls through to
        ''' Nothing.
        ''' </summary>
        Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As Define.Objects.Defines.Parameter.CDefineItem
            Dim objDefDevicePermanentSetting As Define.Objects.DevicePermanentSetting.CPower = Define.Validater.DefDevicePermanentSetting_Power
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlSavePowerKey
                    Return objDefDevicePermanentSetting.SavePowerKey
                Case CConst.TypeAdminSetting.ctlLowPowerValue
                    Return objDefDevicePermanentSetting.LowPower.Value
                Case CConst.TypeAdminSetting.ctlSleepMode
                    Return objDefDevicePermanentSetting.SleepMode.Value
            End Select
            objDefDevicePermanentSetting = Nothing
            Return Nothing
        End Function
        
#End Region

	End Class

End Namespace
