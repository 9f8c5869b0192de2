' Links the MfpAdminSetting panel to the device admin-setting data. Each shared method casts the
' given Control to MfpAdminSetting and uses a TypeAdminSetting value to pick one of six fields:
' device name, serial number, location, admin name, admin phone or admin email. GetDisplayData and
' GetDisplayValue read a field, GetControl returns it and VisibleTargetPanel shows it.
' GetDefaultData reads the matching value from a CDeviceAdminSetting object instead of the panel.
' InitControl sets up every field with its definition from GetDefineItem, the panel's ToolTip1 and
' the parameter info, while GUIToObject leaves writing back to the panel itself.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace GUI.MdiChild.AdminSetting.Common.Process
	Public Class CAdminSetting

#Region "Methods"
		''' <summary>
		''' This is a direct cast, so a control that is not an MfpAdminSetting throws
		''' InvalidCastException in every public method here. A Nothing control passes the cast but
		''' fails on the first member access.
		''' </summary>
		Private Shared Function GetControlType(ByVal objControl As System.Windows.Forms.Control) As MfpAdminSetting
			Return CType(objControl, MfpAdminSetting)
		End Function
		''' <summary>
		''' Reads through each field's GetValue; GetDisplayValue below is the same switch using
		''' GetText. A type outside the six listed returns an empty string.
		''' </summary>
		Public Shared Function GetDisplayData(ByVal objControl As System.Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting) As String
			Dim strData As String = ""
			With GetControlType(objControl)
				Select Case enmType
					Case CConst.TypeAdminSetting.ctlDeviceName : strData = .ctlDeviceName.GetValue
					Case CConst.TypeAdminSetting.ctlSerialNumber : strData = .ctlSerialNumber.GetValue
					Case CConst.TypeAdminSetting.ctlLocation : strData = .ctlLocation.GetValue
					Case CConst.TypeAdminSetting.ctlAdminName : strData = .ctlAdminName.GetValue
					Case CConst.TypeAdminSetting.ctlAdminPhone : strData = .ctlAdminPhone.GetValue
					Case CConst.TypeAdminSetting.ctlAdminEmail : strData = .ctlAdminEmail.GetValue
				End Select
			End With
			Return strData
		End Function
		Public Shared Function GetDisplayValue(ByVal objControl As System.Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting) As String
			Dim strData As String = ""
			With GetControlType(objControl)
				Select Case enmType
					Case CConst.TypeAdminSetting.ctlDeviceName : strData = .ctlDeviceName.GetText
					Case CConst.TypeAdminSetting.ctlSerialNumber : strData = .ctlSerialNumber.GetText
					Case CConst.TypeAdminSetting.ctlLocation : strData = .ctlLocation.GetText
					Case CConst.TypeAdminSetting.ctlAdminName : strData = .ctlAdminName.GetText
					Case CConst.TypeAdminSetting.ctlAdminPhone : strData = .ctlAdminPhone.GetText
					Case CConst.TypeAdminSetting.ctlAdminEmail : strData = .ctlAdminEmail.GetText
				End Select
			End With
			Return strData
		End Function
		''' <summary>
		''' Returns Nothing for a type outside the six listed, so callers must check the result
		''' before using it.
		''' </summary>
		Public Shared Function GetControl(ByVal objControl As System.Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting) As System.Windows.Forms.Control
			With GetControlType(objControl)
				Select Case enmType
					Case CConst.TypeAdminSetting.ctlDeviceName : Return .ctlDeviceName
					Case CConst.TypeAdminSetting.ctlSerialNumber : Return .ctlSerialNumber
					Case CConst.TypeAdminSetting.ctlLocation : Return .ctlLocation
					Case CConst.TypeAdminSetting.ctlAdminName : Return .ctlAdminName
					Case CConst.TypeAdminSetting.ctlAdminPhone : Return .ctlAdminPhone
					Case CConst.TypeAdminSetting.ctlAdminEmail : Return .ctlAdminEmail
				End Select
			End With
			Return Nothing
		End Function

		''' <summary>
		''' Reads only from the data object and never uses objControl. Device name and location come
		''' from DeviceGeneralInfo.UserContanct, serial number from DeviceGeneralInfo, and the three
		''' admin fields from PermanentSetting.Admin. For example, ctlAdminPhone returns
		''' Admin.InternalTelephone. Any unlisted type gives an empty string.
		''' </summary>
		Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As DRADEVIO.bt.psa.v2.DataObject.Device.CDeviceAdminSetting, ByVal enmType As CConst.TypeAdminSetting, ByVal objControl As System.Windows.Forms.Control) As String
			Dim strData As String = ""
			With objOriginalDeviceAdminSetting
				Select Case enmType
					Case CConst.TypeAdminSetting.ctlDeviceName : strData = .DeviceDetailInfo.DeviceGeneralInfo.UserContanct.Name
					Case CConst.TypeAdminSetting.ctlSerialNumber : strData = .DeviceDetailInfo.DeviceGeneralInfo.SerialNumber
					Case CConst.TypeAdminSetting.ctlLocation : strData = .DeviceDetailInfo.DeviceGeneralInfo.UserContanct.Location
					Case CConst.TypeAdminSetting.ctlAdminName : strData = .PermanentSetting.Admin.Name
					Case CConst.TypeAdminSetting.ctlAdminPhone : strData = .PermanentSetting.Admin.InternalTelephone
					Case CConst.TypeAdminSetting.ctlAdminEmail : strData = .PermanentSetting.Admin.Address
				End Select
			End With
			Return strData
		End Function

		''' <summary>
		''' Only sets the chosen field to visible and leaves the other fields as they are; an
		''' unlisted type changes nothing.
		''' </summary>
		Public Shared Sub VisibleTargetPanel(ByVal objControl As System.Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting)
			With GetControlType(objControl)
				Select Case enmType
					Case CConst.TypeAdminSetting.ctlDeviceName : .ctlDeviceName.Visible = True
					Case CConst.TypeAdminSetting.ctlSerialNumber : .ctlSerialNumber.Visible = True
					Case CConst.TypeAdminSetting.ctlLocation : .ctlLocation.Visible = True
					Case CConst.TypeAdminSetting.ctlAdminName : .ctlAdminName.Visible = True
					Case CConst.TypeAdminSetting.ctlAdminPhone : .ctlAdminPhone.Visible = True
					Case CConst.TypeAdminSetting.ctlAdminEmail : .ctlAdminEmail.Visible = True
				End Select
			End With
		End Sub

        Public Shared Sub GUIToObject(ByVal objControl As System.Windows.Forms.Control, ByRef objDeviceAdminSetting As DRADEVIO.bt.psa.v2.DataObject.Device.CDeviceAdminSetting)
			GetControlType(objControl).GUIToObject(objDeviceAdminSetting)
		End Sub

		''' <summary>
		''' All six fields get ControlType.All, ToolTip1 and the same parameter info, and True as
		''' the last argument. The serial number is the only field passed True as the fifth
		''' argument, and it also receives Nothing from GetDefineItem.
		''' </summary>
		Public Shared Sub InitControl(ByVal objControl As System.Windows.Forms.Control, ByVal objParameterInfo As CParameterInfo)
			With GetControlType(objControl)
                .ctlDeviceName.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlDeviceName), _
                    DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText.ControlType.All, .ToolTip1, objParameterInfo, False, True)
                .ctlSerialNumber.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlSerialNumber), _
                    DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText.ControlType.All, .ToolTip1, objParameterInfo, True, True)
                .ctlLocation.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlLocation), _
                    DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText.ControlType.All, .ToolTip1, objParameterInfo, False, True)
                .ctlAdminName.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlAdminName), _
                    DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText.ControlType.All, .ToolTip1, objParameterInfo, False, True)
                .ctlAdminPhone.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlAdminPhone), _
                    DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText.ControlType.All, .ToolTip1, objParameterInfo, False, True)
                .ctlAdminEmail.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlAdminEmail), _
                    DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText.ControlType.All, .ToolTip1, objParameterInfo, False, True)
			End With
		End Sub

		''' <summary>
		''' Maps each field to its validation definition. Device name and location map to entries
		''' under DefDeviceInfoDetail_System.UserContact, and the three admin fields map to
		''' DefDevicePermanentSetting_Admin. The serial number and any unlisted type get no
		''' definition.
		''' </summary>
		Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As CDefineItem
			Select Case enmType
                Case CConst.TypeAdminSetting.ctlDeviceName : Return DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater.DefDeviceInfoDetail_System.UserContact.Name
                ' InitControl passes this Nothing straight on to the serial number field.
                Case CConst.TypeAdminSetting.ctlSerialNumber : Return Nothing
                Case CConst.TypeAdminSetting.ctlLocation : Return DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater.DefDeviceInfoDetail_System.UserContact.Location
                Case CConst.TypeAdminSetting.ctlAdminName : Return DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater.DefDevicePermanentSetting_Admin.Name
                Case CConst.TypeAdminSetting.ctlAdminPhone : Return DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater.DefDevicePermanentSetting_Admin.InternalTelephone
                Case CConst.TypeAdminSetting.ctlAdminEmail : Return DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater.DefDevicePermanentSetting_Admin.Address
				Case Else : Return Nothing
			End Select
		End Function
#End Region

    End Class
End Namespace
