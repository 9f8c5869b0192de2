' Connects IPP administrator settings to the child controls of an MfpIppSetting panel, one item at
' a time, with each item chosen by a CConst.TypeAdminSetting value. The twenty items are eight
' on/off items, printer name, location, information, eight printer URIs and an authentication
' item. Each public method takes the panel as a plain Control, casts it with GetControlType, and
' then picks the item with a Select Case. InitControl prepares every child from CParameterInfo and
' from the Validater definitions, and GetDefaultData reads the stored pre-change values from the
' device settings object. The display getters read what the panel currently holds, and GUIToObject
' passes write-back to the panel itself. The class keeps no state between calls, so all state
' lives in the panel and in the data objects passed in.
Option Strict On
Option Explicit On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility

Namespace GUI.MdiChild.AdminSetting.Common.Process.Network
	''' <summary>
	''' Every member is Shared and the class declares no fields, so any MfpIppSetting panel can use
	''' the same methods without an instance.
	''' </summary>
	Public Class CIppSetting
#Region "Private Method"
		''' <summary>
		''' GUI Control の型に変換
		''' </summary>
		''' <param name="objControl">対象コントロール</param>
		''' <returns>型変換後Control</returns>
		''' <remarks></remarks>
		Private Shared Function GetControlType(ByVal objControl As Control) As MfpIppSetting
			' The cast succeeds only for a Control that really is an MfpIppSetting, and any other
			' control raises InvalidCastException. A Nothing argument passes through as Nothing,
			' so the caller fails later, at the first member it accesses.
			Return CType(objControl, MfpIppSetting)
		End Function
#End Region

#Region "GUI 関連"
		''' <summary>
		''' 表示データの取得
		''' </summary>
		''' <param name="objControl">対象コントロール</param>
		''' <param name="enmType">管理者設定項目</param>
		''' <returns>データ</returns>
		''' <remarks></remarks>
		Public Shared Function GetDisplayData(ByVal objControl As Control, _
											  ByVal enmType As CConst.TypeAdminSetting) As String

			' This initial empty value is what the caller gets back when enmType matches none of
			' the twenty cases below, because there is no Case Else.
			Dim strDisplayData As String = ""

			' The cast happens before the Select, so a wrong control type fails even for an
			' enmType that no case handles.
			Dim ctlIppSetting As MfpIppSetting = GetControlType(objControl)

			' Each case reads GetValue from the child of the same name. GetDisplayValue mirrors
			' this list exactly but calls GetText, so a new item must be added to both methods. It
			' must also be added to GetControl, VisibleTargetPanel, GetDefaultData and
			' InitControl.
			Select Case enmType
				Case CConst.TypeAdminSetting.ctlIppSetting                      'IPP
					strDisplayData = ctlIppSetting.ctlIppSetting.GetValue
				Case CConst.TypeAdminSetting.ctlIppAcceptingJob                 'Accepting Jobs
					strDisplayData = ctlIppSetting.ctlIppAcceptingJob.GetValue
				Case CConst.TypeAdminSetting.ctlIppPrintJob                     'Print-Job
					strDisplayData = ctlIppSetting.ctlIppPrintJob.GetValue
				Case CConst.TypeAdminSetting.ctlIppJobEnable                    'Validate-Job
					strDisplayData = ctlIppSetting.ctlIppJobEnable.GetValue
				Case CConst.TypeAdminSetting.ctlIppJobCancel                    'Cancel-Job
					strDisplayData = ctlIppSetting.ctlIppJobCancel.GetValue
				Case CConst.TypeAdminSetting.ctlIppJobAttribute                 'Get-Job-Attributes
					strDisplayData = ctlIppSetting.ctlIppJobAttribute.GetValue
				Case CConst.TypeAdminSetting.ctlIppJobOperation                 'Get-Jobs
					strDisplayData = ctlIppSetting.ctlIppJobOperation.GetValue
				Case CConst.TypeAdminSetting.ctlIppPrinterAttribute             'Get-Printer-Attributes
					strDisplayData = ctlIppSetting.ctlIppPrinterAttribute.GetValue
				Case CConst.TypeAdminSetting.ctlIppPrinterName                  'Printer Name
					strDisplayData = ctlIppSetting.ctlIppPrinterName.GetValue
				Case CConst.TypeAdminSetting.ctlIppLocation                     'Location
					strDisplayData = ctlIppSetting.ctlIppLocation.GetValue
				Case CConst.TypeAdminSetting.ctlIppInfo                         'Information
					strDisplayData = ctlIppSetting.ctlIppInfo.GetValue
				Case CConst.TypeAdminSetting.ctlIppPrinterUri1                  'Printer URI
					strDisplayData = ctlIppSetting.ctlIppPrinterUri1.GetValue
				Case CConst.TypeAdminSetting.ctlIppPrinterUri2                  'Printer URI
					strDisplayData = ctlIppSetting.ctlIppPrinterUri2.GetValue
				Case CConst.TypeAdminSetting.ctlIppPrinterUri3                  'Printer URI
					strDisplayData = ctlIppSetting.ctlIppPrinterUri3.GetValue
				Case CConst.TypeAdminSetting.ctlIppPrinterUri4                  'Printer URI
					strDisplayData = ctlIppSetting.ctlIppPrinterUri4.GetValue
				Case CConst.TypeAdminSetting.ctlIppPrinterUri5                  'Printer URI
					strDisplayData = ctlIppSetting.ctlIppPrinterUri5.GetValue
				Case CConst.TypeAdminSetting.ctlIppPrinterUri6                  'Printer URI
					strDisplayData = ctlIppSetting.ctlIppPrinterUri6.GetValue
				Case CConst.TypeAdminSetting.ctlIppPrinterUri7                  'Printer URI
					strDisplayData = ctlIppSetting.ctlIppPrinterUri7.GetValue
				Case CConst.TypeAdminSetting.ctlIppPrinterUri8                  'Printer URI
					strDisplayData = ctlIppSetting.ctlIppPrinterUri8.GetValue
				' The authentication child is a different kind of component from the others, but
				' it still exposes GetValue, so it fits the same pattern.
				Case CConst.TypeAdminSetting.ctlIppAuthSetting
					strDisplayData = ctlIppSetting.ctlIppAuthSetting.GetValue()
			End Select

			' This only clears the local reference. The panel and its children stay untouched and
			' remain owned by the caller's form.
			ctlIppSetting = Nothing

			Return strDisplayData

		End Function

		''' <summary>
		''' 表示データ(TEXT)の取得
		''' </summary>
		''' <param name="objControl">対象コントロール</param>
		''' <param name="enmType">管理者設定項目</param>
		''' <returns>データ</returns>
		''' <remarks></remarks>
		Public Shared Function GetDisplayValue(ByVal objControl As Control, _
											   ByVal enmType As CConst.TypeAdminSetting) As String

			' This is the same fallback as in GetDisplayData: an unmatched enmType returns this
			' empty initial value.
			Dim strDisplayData As String = ""

			Dim ctlIppSetting As MfpIppSetting = GetControlType(objControl)

			' This is the same twenty-case mapping as GetDisplayData, but each branch calls
			' GetText instead of GetValue. A caller picks between the two results by choosing
			' which method to call, not by passing a flag.
			Select Case enmType
				Case CConst.TypeAdminSetting.ctlIppSetting                      'IPP
					strDisplayData = ctlIppSetting.ctlIppSetting.GetText
				Case CConst.TypeAdminSetting.ctlIppAcceptingJob                 'Accepting Jobs
					strDisplayData = ctlIppSetting.ctlIppAcceptingJob.GetText
				Case CConst.TypeAdminSetting.ctlIppPrintJob                     'Print-Job
					strDisplayData = ctlIppSetting.ctlIppPrintJob.GetText
				Case CConst.TypeAdminSetting.ctlIppJobEnable                    'Validate-Job
					strDisplayData = ctlIppSetting.ctlIppJobEnable.GetText
				Case CConst.TypeAdminSetting.ctlIppJobCancel                    'Cancel-Job
					strDisplayData = ctlIppSetting.ctlIppJobCancel.GetText
				Case CConst.TypeAdminSetting.ctlIppJobAttribute                 'Get-Job-Attributes
					strDisplayData = ctlIppSetting.ctlIppJobAttribute.GetText
				Case CConst.TypeAdminSetting.ctlIppJobOperation                 'Get-Jobs
					strDisplayData = ctlIppSetting.ctlIppJobOperation.GetText
				Case CConst.TypeAdminSetting.ctlIppPrinterAttribute             'Get-Printer-Attributes
					strDisplayData = ctlIppSetting.ctlIppPrinterAttribute.GetText
				Case CConst.TypeAdminSetting.ctlIppPrinterName                  'Printer Name
					strDisplayData = ctlIppSetting.ctlIppPrinterName.GetText
				Case CConst.TypeAdminSetting.ctlIppLocation                     'Location
					strDisplayData = ctlIppSetting.ctlIppLocation.GetText
				Case CConst.TypeAdminSetting.ctlIppInfo                         'Information
					strDisplayData = ctlIppSetting.ctlIppInfo.GetText
				Case CConst.TypeAdminSetting.ctlIppPrinterUri1                  'Printer URI
					strDisplayData = ctlIppSetting.ctlIppPrinterUri1.GetText
				Case CConst.TypeAdminSetting.ctlIppPrinterUri2                  'Printer URI
					strDisplayData = ctlIppSetting.ctlIppPrinterUri2.GetText
				Case CConst.TypeAdminSetting.ctlIppPrinterUri3                  'Printer URI
					strDisplayData = ctlIppSetting.ctlIppPrinterUri3.GetText
				Case CConst.TypeAdminSetting.ctlIppPrinterUri4                  'Printer URI
					strDisplayData = ctlIppSetting.ctlIppPrinterUri4.GetText
				Case CConst.TypeAdminSetting.ctlIppPrinterUri5                  'Printer URI
					strDisplayData = ctlIppSetting.ctlIppPrinterUri5.GetText
				Case CConst.TypeAdminSetting.ctlIppPrinterUri6                  'Printer URI
					strDisplayData = ctlIppSetting.ctlIppPrinterUri6.GetText
				Case CConst.TypeAdminSetting.ctlIppPrinterUri7                  'Printer URI
					strDisplayData = ctlIppSetting.ctlIppPrinterUri7.GetText
				Case CConst.TypeAdminSetting.ctlIppPrinterUri8                  'Printer URI
					strDisplayData = ctlIppSetting.ctlIppPrinterUri8.GetText
				' This is the authentication child's GetText. Like the other branches, it relies
				' on nothing but the cast panel.
				Case CConst.TypeAdminSetting.ctlIppAuthSetting
					strDisplayData = ctlIppSetting.ctlIppAuthSetting.GetText()
			End Select

			ctlIppSetting = Nothing

			Return strDisplayData

		End Function

		''' <summary>
		''' コントロールの取得
		''' </summary>
		''' <param name="objControl">対象コントロール</param>
		''' <param name="enmType">管理者設定項目</param>
		''' <returns>対象コントロール</returns>
		''' <remarks></remarks>
		Public Shared Function GetControl(ByVal objControl As Control, _
										  ByVal enmType As CConst.TypeAdminSetting) As Control

			' Unlike the two getters above, this method returns from inside each case, so the
			' local is cleared only in the Case Else branch.
			Dim ctlIppSetting As MfpIppSetting = GetControlType(objControl)

			' Each case returns the child control itself, not a value. A caller can then work with
			' the same component that the other methods read and show. For example,
			' ctlIppPrinterUri5 returns the panel's ctlIppPrinterUri5.
			Select Case enmType
				Case CConst.TypeAdminSetting.ctlIppSetting                      'IPP
					Return ctlIppSetting.ctlIppSetting
				Case CConst.TypeAdminSetting.ctlIppAcceptingJob                 'Accepting Jobs
					Return ctlIppSetting.ctlIppAcceptingJob
				Case CConst.TypeAdminSetting.ctlIppPrintJob                     'Print-Job
					Return ctlIppSetting.ctlIppPrintJob
				Case CConst.TypeAdminSetting.ctlIppJobEnable                    'Validate-Job
					Return ctlIppSetting.ctlIppJobEnable
				Case CConst.TypeAdminSetting.ctlIppJobCancel                    'Cancel-Job
					Return ctlIppSetting.ctlIppJobCancel
				Case CConst.TypeAdminSetting.ctlIppJobAttribute                 'Get-Job-Attributes
					Return ctlIppSetting.ctlIppJobAttribute
				Case CConst.TypeAdminSetting.ctlIppJobOperation                 'Get-Jobs
					Return ctlIppSetting.ctlIppJobOperation
				Case CConst.TypeAdminSetting.ctlIppPrinterAttribute             'Get-Printer-Attributes
					Return ctlIppSetting.ctlIppPrinterAttribute
				Case CConst.TypeAdminSetting.ctlIppPrinterName                  'Printer Name
					Return ctlIppSetting.ctlIppPrinterName
				Case CConst.TypeAdminSetting.ctlIppLocation                     'Location
					Return ctlIppSetting.ctlIppLocation
				Case CConst.TypeAdminSetting.ctlIppInfo                         'Information
					Return ctlIppSetting.ctlIppInfo
				Case CConst.TypeAdminSetting.ctlIppPrinterUri1                  'Printer URI
					Return ctlIppSetting.ctlIppPrinterUri1
				Case CConst.TypeAdminSetting.ctlIppPrinterUri2                  'Printer URI
					Return ctlIppSetting.ctlIppPrinterUri2
				Case CConst.TypeAdminSetting.ctlIppPrinterUri3                  'Printer URI
					Return ctlIppSetting.ctlIppPrinterUri3
				Case CConst.TypeAdminSetting.ctlIppPrinterUri4                  'Printer URI
					Return ctlIppSetting.ctlIppPrinterUri4
				Case CConst.TypeAdminSetting.ctlIppPrinterUri5                  'Printer URI
					Return ctlIppSetting.ctlIppPrinterUri5
				Case CConst.TypeAdminSetting.ctlIppPrinterUri6                  'Printer URI
					Return ctlIppSetting.ctlIppPrinterUri6
				Case CConst.TypeAdminSetting.ctlIppPrinterUri7                  'Printer URI
					Return ctlIppSetting.ctlIppPrinterUri7
				Case CConst.TypeAdminSetting.ctlIppPrinterUri8                  'Printer URI
					Return ctlIppSetting.ctlIppPrinterUri8
				Case CConst.TypeAdminSetting.ctlIppAuthSetting
					Return ctlIppSetting.ctlIppAuthSetting
				' Any enmType outside the twenty IPP items returns Nothing instead of raising an
				' error, so callers must check for Nothing before using the result.
				Case Else
					ctlIppSetting = Nothing
					Return Nothing
			End Select

		End Function
#End Region

#Region "Object 関連"
		''' <summary>
		''' 初期データ取得
		''' </summary>
		''' <param name="objOriginalDeviceAdminSetting">変更前デバイス管理者設定データ</param>
		''' <param name="enmType">管理者設定項目</param>
		''' <param name="objControl">対象コントロール</param>
		''' <returns>データ</returns>
		''' <remarks></remarks>
		Public Overloads Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As DRADEVIO.bt.psa.v2.DataObject.Device.CDeviceAdminSetting, _
														ByVal enmType As CConst.TypeAdminSetting, _
														ByVal objControl As Control) As String

			' An enmType with no case returns this empty initial value unchanged.
			Dim strDefaultData As String = ""

			' The values come from the pre-change copy of the device settings, not from the panel.
			' The result is therefore the baseline that the panel's current value can be compared
			' against. objOriginalDeviceAdminSetting and its NetworkSetting must not be Nothing
			' here.
			Dim objOriginalData As DataObject.Device.AdminSetting.Network.CIpp = objOriginalDeviceAdminSetting.NetworkSetting.Ipp

			With objOriginalData
				' objControl is read only in the authentication case. For every other item it is
				' ignored, and the value comes entirely from the data object.
				Select Case enmType
					Case CConst.TypeAdminSetting.ctlIppSetting                      'IPP
						strDefaultData = .IsEnable.ToString()
					Case CConst.TypeAdminSetting.ctlIppAcceptingJob                 'Accepting Jobs
						strDefaultData = .IsAcceptingJob.ToString()
					Case CConst.TypeAdminSetting.ctlIppPrintJob                     'Print-Job
						' The six operation items look up their entry by a fixed type key, such as
						' "PrintJob" or "ValidateJob", and read IsEnable from it. The lookup
						' result is used directly, so an operation list without that key fails at
						' this line instead of returning a default.
						strDefaultData = .OperationList.GetItemByType("PrintJob").IsEnable.ToString()
					Case CConst.TypeAdminSetting.ctlIppJobEnable                    'Validate-Job
						strDefaultData = .OperationList.GetItemByType("ValidateJob").IsEnable.ToString()
					Case CConst.TypeAdminSetting.ctlIppJobCancel                    'Cancel-Job
						strDefaultData = .OperationList.GetItemByType("CancelJob").IsEnable.ToString()
					Case CConst.TypeAdminSetting.ctlIppJobAttribute                 'Get-Job-Attributes
						strDefaultData = .OperationList.GetItemByType("GetJobAttributes").IsEnable.ToString()
					Case CConst.TypeAdminSetting.ctlIppJobOperation                 'Get-Jobs
						strDefaultData = .OperationList.GetItemByType("GetJobs").IsEnable.ToString()
					Case CConst.TypeAdminSetting.ctlIppPrinterAttribute             'Get-Printer-Attributes
						strDefaultData = .OperationList.GetItemByType("GetPrinterAttributes").IsEnable.ToString()
					Case CConst.TypeAdminSetting.ctlIppPrinterName                  'Printer Name
						strDefaultData = .PrinterName
					Case CConst.TypeAdminSetting.ctlIppLocation                     'Location
						strDefaultData = .Location
					Case CConst.TypeAdminSetting.ctlIppInfo                         'Information
						strDefaultData = .Info
					Case CConst.TypeAdminSetting.ctlIppPrinterUri1                  'Printer URI
						' The eight URI items look up entries by a string index, "1" to "8", that
						' matches the number in the enum name. For example, ctlIppPrinterUri3
						' reads GetItemByIndex("3").Uri. As with the operation keys, the entry
						' must exist.
						strDefaultData = .PrinterUriList.GetItemByIndex("1").Uri
					Case CConst.TypeAdminSetting.ctlIppPrinterUri2                  'Printer URI
						strDefaultData = .PrinterUriList.GetItemByIndex("2").Uri
					Case CConst.TypeAdminSetting.ctlIppPrinterUri3                  'Printer URI
						strDefaultData = .PrinterUriList.GetItemByIndex("3").Uri
					Case CConst.TypeAdminSetting.ctlIppPrinterUri4                  'Printer URI
						strDefaultData = .PrinterUriList.GetItemByIndex("4").Uri
					Case CConst.TypeAdminSetting.ctlIppPrinterUri5                  'Printer URI
						strDefaultData = .PrinterUriList.GetItemByIndex("5").Uri
					Case CConst.TypeAdminSetting.ctlIppPrinterUri6                  'Printer URI
						strDefaultData = .PrinterUriList.GetItemByIndex("6").Uri
					Case CConst.TypeAdminSetting.ctlIppPrinterUri7                  'Printer URI
						strDefaultData = .PrinterUriList.GetItemByIndex("7").Uri
					Case CConst.TypeAdminSetting.ctlIppPrinterUri8                  'Printer URI
						strDefaultData = .PrinterUriList.GetItemByIndex("8").Uri
					Case CConst.TypeAdminSetting.ctlIppAuthSetting
						' The authentication settings are several fields, not one value, so they
						' are packed into a single string below.
						Dim item As DataObject.Device.AdminSetting.Network.Parameter.CIppAuthentication = .IppAuthentication
						' The packing is done by the panel's authentication control through
						' CreateValueList, which receives the enable flag, type, user name,
						' password-enable flag, password and realm in that order. The default
						' string is therefore produced by the same component that later renders
						' it, which keeps the two in the same format.
						strDefaultData = GetControlType(objControl).ctlIppAuthSetting.CreateValueList(item.IsEnable, item.AuthenticationType, _
						item.UserName, item.IsPasswordEnable, item.Password, item.Realm)
						item = Nothing
				End Select
			End With

			' This clears only the local reference. The data object stays owned by the caller.
			objOriginalData = Nothing

			Return strDefaultData

		End Function

		''' <summary>
		''' 対象パネルの表示
		''' </summary>
		''' <param name="objControl">対象コントロール</param>
		''' <param name="enmType">管理者設定項目</param>
		''' <remarks></remarks>
		Public Overloads Shared Sub VisibleTargetPanel(ByVal objControl As Control, _
													   ByVal enmType As CConst.TypeAdminSetting)

			' Like GetControl, this method matches every item to its child of the same name.
			Dim ctlIppSetting As MfpIppSetting = GetControlType(objControl)

			' Each case only switches the chosen child on. No branch sets Visible to False, so any
			' other child keeps whatever visibility it already had, and an unmatched enmType
			' changes nothing.
			Select Case enmType
				Case CConst.TypeAdminSetting.ctlIppSetting                      'IPP
					ctlIppSetting.ctlIppSetting.Visible = True
				Case CConst.TypeAdminSetting.ctlIppAcceptingJob                 'Accepting Jobs
					ctlIppSetting.ctlIppAcceptingJob.Visible = True
				Case CConst.TypeAdminSetting.ctlIppPrintJob                     'Print-Job
					ctlIppSetting.ctlIppPrintJob.Visible = True
				Case CConst.TypeAdminSetting.ctlIppJobEnable                    'Validate-Job
					ctlIppSetting.ctlIppJobEnable.Visible = True
				Case CConst.TypeAdminSetting.ctlIppJobCancel                    'Cancel-Job
					ctlIppSetting.ctlIppJobCancel.Visible = True
				Case CConst.TypeAdminSetting.ctlIppJobAttribute                 'Get-Job-Attributes
					ctlIppSetting.ctlIppJobAttribute.Visible = True
				Case CConst.TypeAdminSetting.ctlIppJobOperation                 'Get-Jobs
					ctlIppSetting.ctlIppJobOperation.Visible = True
				Case CConst.TypeAdminSetting.ctlIppPrinterAttribute             'Get-Printer-Attributes
					ctlIppSetting.ctlIppPrinterAttribute.Visible = True
				Case CConst.TypeAdminSetting.ctlIppPrinterName                  'Printer Name
					ctlIppSetting.ctlIppPrinterName.Visible = True
				Case CConst.TypeAdminSetting.ctlIppLocation                     'Location
					ctlIppSetting.ctlIppLocation.Visible = True
				Case CConst.TypeAdminSetting.ctlIppInfo                         'Information
					ctlIppSetting.ctlIppInfo.Visible = True
				Case CConst.TypeAdminSetting.ctlIppPrinterUri1                  'Printer URI 1
					ctlIppSetting.ctlIppPrinterUri1.Visible = True
				Case CConst.TypeAdminSetting.ctlIppPrinterUri2                  'Printer URI 2
					ctlIppSetting.ctlIppPrinterUri2.Visible = True
				Case CConst.TypeAdminSetting.ctlIppPrinterUri3                  'Printer URI 3
					ctlIppSetting.ctlIppPrinterUri3.Visible = True
				Case CConst.TypeAdminSetting.ctlIppPrinterUri4                  'Printer URI 4
					ctlIppSetting.ctlIppPrinterUri4.Visible = True
				Case CConst.TypeAdminSetting.ctlIppPrinterUri5                  'Printer URI 5
					ctlIppSetting.ctlIppPrinterUri5.Visible = True
				Case CConst.TypeAdminSetting.ctlIppPrinterUri6                  'Printer URI 6
					ctlIppSetting.ctlIppPrinterUri6.Visible = True
				Case CConst.TypeAdminSetting.ctlIppPrinterUri7                  'Printer URI 7
					ctlIppSetting.ctlIppPrinterUri7.Visible = True
				Case CConst.TypeAdminSetting.ctlIppPrinterUri8                  'Printer URI 8
					ctlIppSetting.ctlIppPrinterUri8.Visible = True
				Case CConst.TypeAdminSetting.ctlIppAuthSetting
					ctlIppSetting.ctlIppAuthSetting.Visible = True
			End Select

			' This clears the local reference only. The visibility change stays on the panel.
			ctlIppSetting = Nothing

		End Sub

		''' <summary>
		''' GUI→Object変換
		''' </summary>
		''' <param name="objControl">対象コントロール</param>
		''' <param name="objDeviceAdminSetting">デバイス管理者設定データ</param>
		''' <remarks></remarks>
		Public Overloads Shared Sub GUIToObject(ByVal objControl As Control, _
												ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)

			' This method does no mapping of its own. The cast panel does all of the transfer from
			' controls into the settings object.
			Dim ctlIppSetting As MfpIppSetting = GetControlType(objControl)

			' The settings object is forwarded unchanged to the panel's own GUIToObject. Because
			' the parameter here is ByRef, the caller's variable is the one that gets passed on.
			ctlIppSetting.GUIToObject(objDeviceAdminSetting)

		End Sub

		''' <summary>
		''' コントロール初期化
		''' </summary>
		''' <param name="objControl">対象コントロール</param>
		''' <param name="objParameterInfo">メッセージ、桁数等のパラメータ情報</param>
		''' <remarks></remarks>
		Public Overloads Shared Sub InitControl(ByVal objControl As Control, _
												ByVal objParameterInfo As CParameterInfo)

			' The eight on/off items share OnMessage, OffMessage and the panel's ToolTip1. Text
			' and URI items get their definition from GetDefineItem. Both use
			' ControlType.All; text items pass False as the fifth argument and URI items pass
			' True. The authentication item is passed its definition and type
			' list directly, because GetDefineItem has no case for it.
			Dim ctlIppSetting As MfpIppSetting = GetControlType(objControl)

			' IPP
			ctlIppSetting.ctlIppSetting.InitControl( _
				objParameterInfo.OnMessage, _
				objParameterInfo.OffMessage, _
				ctlIppSetting.ToolTip1, _
				objParameterInfo, _
				True)
			' Accepting Jobs
			ctlIppSetting.ctlIppAcceptingJob.InitControl( _
				objParameterInfo.OnMessage, _
				objParameterInfo.OffMessage, _
				ctlIppSetting.ToolTip1, _
				objParameterInfo, _
				True)
			' Print-Job
			ctlIppSetting.ctlIppPrintJob.InitControl( _
				objParameterInfo.OnMessage, _
				objParameterInfo.OffMessage, _
				ctlIppSetting.ToolTip1, _
				objParameterInfo, _
				True)
			' Validate-Job
			ctlIppSetting.ctlIppJobEnable.InitControl( _
				objParameterInfo.OnMessage, _
				objParameterInfo.OffMessage, _
				ctlIppSetting.ToolTip1, _
				objParameterInfo, _
				True)
			' Cancel-Job
			ctlIppSetting.ctlIppJobCancel.InitControl( _
				objParameterInfo.OnMessage, _
				objParameterInfo.OffMessage, _
				ctlIppSetting.ToolTip1, _
				objParameterInfo, _
				True)
			' Get-Job-Attributes
			ctlIppSetting.ctlIppJobAttribute.InitControl( _
				objParameterInfo.OnMessage, _
				objParameterInfo.OffMessage, _
				ctlIppSetting.ToolTip1, _
				objParameterInfo, _
				True)
			' Get-Jobs
			ctlIppSetting.ctlIppJobOperation.InitControl( _
				objParameterInfo.OnMessage, _
				objParameterInfo.OffMessage, _
				ctlIppSetting.ToolTip1, _
				objParameterInfo, _
				True)
			' Get-Printer-Attributes
			ctlIppSetting.ctlIppPrinterAttribute.InitControl( _
				objParameterInfo.OnMessage, _
				objParameterInfo.OffMessage, _
				ctlIppSetting.ToolTip1, _
				objParameterInfo, _
				True)
			' Printer Name
			ctlIppSetting.ctlIppPrinterName.InitControl( _
				GetDefineItem(CConst.TypeAdminSetting.ctlIppPrinterName), _
				UserComponent.PsaInputText.ControlType.All, _
				ctlIppSetting.ToolTip1, _
				objParameterInfo, _
				False, _
				True)
			' Location
			ctlIppSetting.ctlIppLocation.InitControl( _
				GetDefineItem(CConst.TypeAdminSetting.ctlIppLocation), _
				UserComponent.PsaInputText.ControlType.All, _
				ctlIppSetting.ToolTip1, _
				objParameterInfo, _
				False, _
				True)
			' Information
			ctlIppSetting.ctlIppInfo.InitControl( _
				GetDefineItem(CConst.TypeAdminSetting.ctlIppInfo), _
				UserComponent.PsaInputText.ControlType.All, _
				ctlIppSetting.ToolTip1, _
				objParameterInfo, _
				False, _
				True)
			' Printer URI 1
			ctlIppSetting.ctlIppPrinterUri1.InitControl( _
				GetDefineItem(CConst.TypeAdminSetting.ctlIppPrinterUri1), _
				UserComponent.PsaInputText.ControlType.All, _
				ctlIppSetting.ToolTip1, _
				objParameterInfo, _
				True, _
				True)
			' Printer URI 2
			ctlIppSetting.ctlIppPrinterUri2.InitControl( _
				GetDefineItem(CConst.TypeAdminSetting.ctlIppPrinterUri2), _
				UserComponent.PsaInputText.ControlType.All, _
				ctlIppSetting.ToolTip1, _
				objParameterInfo, _
				True, _
				True)
			' Printer URI 3
			ctlIppSetting.ctlIppPrinterUri3.InitControl( _
				GetDefineItem(CConst.TypeAdminSetting.ctlIppPrinterUri3), _
				UserComponent.PsaInputText.ControlType.All, _
				ctlIppSetting.ToolTip1, _
				objParameterInfo, _
				True, _
				True)
			' Printer URI 4
			ctlIppSetting.ctlIppPrinterUri4.InitControl( _
				GetDefineItem(CConst.TypeAdminSetting.ctlIppPrinterUri4), _
				UserComponent.PsaInputText.ControlType.All, _
				ctlIppSetting.ToolTip1, _
				objParameterInfo, _
				True, _
				True)
			' Printer URI 5
			ctlIppSetting.ctlIppPrinterUri5.InitControl( _
				GetDefineItem(CConst.TypeAdminSetting.ctlIppPrinterUri5), _
				UserComponent.PsaInputText.ControlType.All, _
				ctlIppSetting.ToolTip1, _
				objParameterInfo, _
				True, _
				True)
			' Printer URI 6
			ctlIppSetting.ctlIppPrinterUri6.InitControl( _
				GetDefineItem(CConst.TypeAdminSetting.ctlIppPrinterUri6), _
				UserComponent.PsaInputText.ControlType.All, _
				ctlIppSetting.ToolTip1, _
				objParameterInfo, _
				True, _
				True)
			' Printer URI 7
			ctlIppSetting.ctlIppPrinterUri7.InitControl( _
				GetDefineItem(CConst.TypeAdminSetting.ctlIppPrinterUri7), _
				UserComponent.PsaInputText.ControlType.All, _
				ctlIppSetting.ToolTip1, _
				objParameterInfo, _
				True, _
				True)
			' Printer URI 8
			ctlIppSetting.ctlIppPrinterUri8.InitControl( _
				GetDefineItem(CConst.TypeAdminSetting.ctlIppPrinterUri8), _
				UserComponent.PsaInputText.ControlType.All, _
				ctlIppSetting.ToolTip1, _
				objParameterInfo, _
				True, _
				True)
			' IPP Authentication
			ctlIppSetting.ctlIppAuthSetting.InitControl( _
					Validater.DefDeviceInfoDetail_Ipp.IppAuthentication, _
					CAdmin.GetIppAuthTypeItemList, _
					objParameterInfo, _
					ctlIppSetting.ToolTip1, _
					True)
			' Every child has now been initialized from the same objParameterInfo and the same
			' ToolTip1. The local reference is then dropped, and the panel keeps its configured
			' children.
			ctlIppSetting = Nothing

		End Sub

		''' <summary>
		''' DefineItemの取得
		''' </summary>
		''' <param name="enmType">管理者設定項目</param>
		''' <returns>Defineオブジェクト</returns>
		''' <remarks></remarks>
		Private Overloads Shared Function GetDefineItem( _
			ByVal enmType As CConst.TypeAdminSetting) As Objects.Defines.Parameter.CDefineItem

			' These definitions come from Validater.DefDeviceInfoDetail_Ipp, not from the device
			' data, so they depend only on enmType and are the same for every panel.
			With Validater.DefDeviceInfoDetail_Ipp
				Select Case enmType
					Case CConst.TypeAdminSetting.ctlIppSetting                      'IPP
						Return .Enable
					Case CConst.TypeAdminSetting.ctlIppAcceptingJob                 'Accepting Jobs
						Return .AcceptingJob
					Case CConst.TypeAdminSetting.ctlIppPrintJob                     'Print-Job
						' All six IPP operation items share the one definition
						' OperationList.Operation.Enable, so they cannot be given different rules
						' here.
						Return .OperationList.Operation.Enable
					Case CConst.TypeAdminSetting.ctlIppJobEnable                    'Validate-Job
						Return .OperationList.Operation.Enable
					Case CConst.TypeAdminSetting.ctlIppJobCancel                    'Cancel-Job
						Return .OperationList.Operation.Enable
					Case CConst.TypeAdminSetting.ctlIppJobAttribute                 'Get-Job-Attributes
						Return .OperationList.Operation.Enable
					Case CConst.TypeAdminSetting.ctlIppJobOperation                 'Get-Jobs
						Return .OperationList.Operation.Enable
					Case CConst.TypeAdminSetting.ctlIppPrinterAttribute             'Get-Printer-Attributes
						Return .OperationList.Operation.Enable
					Case CConst.TypeAdminSetting.ctlIppPrinterName                  'Printer Name
						Return .PrinterName
					Case CConst.TypeAdminSetting.ctlIppLocation                     'Location
						Return .Location
					Case CConst.TypeAdminSetting.ctlIppInfo                         'Information
						Return .Info
					Case CConst.TypeAdminSetting.ctlIppPrinterUri1                  'Printer URI 1
						' All eight printer URI items return the same definition,
						' PrinterUriList.PrinterUri.Uri. URI 1 and URI 8, for example, get
						' identical input rules and differ only in which list entry GetDefaultData
						' reads.
						Return .PrinterUriList.PrinterUri.Uri
					Case CConst.TypeAdminSetting.ctlIppPrinterUri2                  'Printer URI 2
						Return .PrinterUriList.PrinterUri.Uri
					Case CConst.TypeAdminSetting.ctlIppPrinterUri3                  'Printer URI 3
						Return .PrinterUriList.PrinterUri.Uri
					Case CConst.TypeAdminSetting.ctlIppPrinterUri4                  'Printer URI 4
						Return .PrinterUriList.PrinterUri.Uri
					Case CConst.TypeAdminSetting.ctlIppPrinterUri5                  'Printer URI 5
						Return .PrinterUriList.PrinterUri.Uri
					Case CConst.TypeAdminSetting.ctlIppPrinterUri6                  'Printer URI 6
						Return .PrinterUriList.PrinterUri.Uri
					Case CConst.TypeAdminSetting.ctlIppPrinterUri7                  'Printer URI 7
						Return .PrinterUriList.PrinterUri.Uri
					Case CConst.TypeAdminSetting.ctlIppPrinterUri8                  'Printer URI 8
						' No case exists for ctlIppAuthSetting or for any item outside IPP. For
						' those values the function ends without a Return and yields Nothing. That
						' is why InitControl passes the authentication definition directly instead
						' of calling this method.
						Return .PrinterUriList.PrinterUri.Uri
				End Select
			End With

		End Function

#End Region

	End Class

End Namespace
