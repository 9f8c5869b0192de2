' Static helpers that route one IP-filtering admission setting, named by a CConst.TypeAdminSetting
' value, to the matching child of an MfpAdmissionSetting panel. That panel has one enable control
' and five address-range controls. Each public method takes the panel as a plain Control, casts
' it, and dispatches on the setting type with Select Case. Defaults are read from a
' CDeviceAdminSetting's Admission data, and each range is formatted by its own control.
' InitControl draws field definitions from GetDefineItem, while GUIToObject hands saving to the
' panel. The class keeps no state between calls, so the methods can be called in any order once
' the panel exists.
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.IPFiltering
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent

Namespace GUI.MdiChild.AdminSetting.Common.Process.Network.IPFiltering
    Public Class CAdmission

#Region "Get GUI"
        ''' <summary>
        ''' Return Admission setting control
        ''' </summary>
        Private Shared Function GetControlType(ByVal objControl As Windows.Forms.Control) As MfpAdmissionSetting
            ' DirectCast throws InvalidCastException when the control is not an
            ' MfpAdmissionSetting or a type derived from it. A Nothing argument passes through as
            ' Nothing, so the caller's next member access is what fails.
            Return DirectCast(objControl, MfpAdmissionSetting)
        End Function

#Region "GetDisplayData"
        ''' <summary>
        ''' get displayed text configured
        ''' </summary>
        Public Shared Function GetDisplayData(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As String
            ' Stays empty when enmType is none of the six admission types, so a caller passing an
            ' unrelated setting type gets "" rather than an error.
            Dim strDisplayData As String = ""
            Dim objMfpAdmissionSetting As MfpAdmissionSetting
            objMfpAdmissionSetting = GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionEnable
                    ' GetValue is read here, while GetDisplayValue reads GetText from the same
                    ' controls, so the two methods can return different strings for one setting.
                    strDisplayData = objMfpAdmissionSetting.ctlIPFilteringAdmissionEnable.GetValue
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange1
                    strDisplayData = objMfpAdmissionSetting.ctlIPFilteringAdmissionRange1.GetValue
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange2
                    strDisplayData = objMfpAdmissionSetting.ctlIPFilteringAdmissionRange2.GetValue
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange3
                    strDisplayData = objMfpAdmissionSetting.ctlIPFilteringAdmissionRange3.GetValue
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange4
                    strDisplayData = objMfpAdmissionSetting.ctlIPFilteringAdmissionRange4.GetValue
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange5
                    strDisplayData = objMfpAdmissionSetting.ctlIPFilteringAdmissionRange5.GetValue
            End Select
            ' Clearing the local variable only drops this reference; the panel and its controls
            ' are unaffected.
            objMfpAdmissionSetting = Nothing
            Return strDisplayData
        End Function

        ''' <summary>
        ''' Get displayed name for value configured
        ''' </summary>
        Public Shared Function GetDisplayValue(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As String
            ' Left as "" for setting types outside the six handled below.
            Dim strDisplayValue As String = ""
            Dim objMfpAdmissionSetting As MfpAdmissionSetting
            objMfpAdmissionSetting = GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionEnable
                    ' Reads each control's GetText, unlike GetDisplayData, which reads GetValue.
                    strDisplayValue = objMfpAdmissionSetting.ctlIPFilteringAdmissionEnable.GetText
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange1
                    strDisplayValue = objMfpAdmissionSetting.ctlIPFilteringAdmissionRange1.GetText
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange2
                    strDisplayValue = objMfpAdmissionSetting.ctlIPFilteringAdmissionRange2.GetText
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange3
                    strDisplayValue = objMfpAdmissionSetting.ctlIPFilteringAdmissionRange3.GetText
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange4
                    strDisplayValue = objMfpAdmissionSetting.ctlIPFilteringAdmissionRange4.GetText
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange5
                    strDisplayValue = objMfpAdmissionSetting.ctlIPFilteringAdmissionRange5.GetText
            End Select
            objMfpAdmissionSetting = Nothing
            Return strDisplayValue
        End Function

        ''' <summary>
        ''' Return control
        ''' </summary>
        Public Shared Function GetControl(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As Control
            Dim objMfpAdmissionSetting As MfpAdmissionSetting
            objMfpAdmissionSetting = GetControlType(objControl)
            ' Returns the child control itself rather than a copy of its value, so callers can
            ' change its state directly.
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionEnable
                    Return objMfpAdmissionSetting.ctlIPFilteringAdmissionEnable
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange1
                    Return objMfpAdmissionSetting.ctlIPFilteringAdmissionRange1
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange2
                    Return objMfpAdmissionSetting.ctlIPFilteringAdmissionRange2
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange3
                    Return objMfpAdmissionSetting.ctlIPFilteringAdmissionRange3
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange4
                    Return objMfpAdmissionSetting.ctlIPFilteringAdmissionRange4
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange5
                    Return objMfpAdmissionSetting.ctlIPFilteringAdmissionRange5
                ' Any setting type that does not belong to this panel yields Nothing, and callers
                ' must check for it before use.
                Case Else
                    objMfpAdmissionSetting = Nothing
                    Return Nothing
            End Select
        End Function
#End Region

#Region "GetDefaultData"

        ''' <summary>
        ''' Get default
        ''' </summary>
        Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As CDeviceAdminSetting, ByVal enmType As CConst.TypeAdminSetting, ByVal objControl As Control) As String
            ' Returned unchanged when enmType matches no case below.
            Dim strDefault As String = ""
            Dim objMfpAdmissionSetting As MfpAdmissionSetting
            ' The panel is cast with CType here rather than through GetControlType; a control of
            ' the wrong type still throws InvalidCastException.
            objMfpAdmissionSetting = CType(objControl, MfpAdmissionSetting)

            ' Defaults come from the device settings object passed in, not from what is on screen.
            ' The panel is used only to format range values.
            With objOriginalDeviceAdminSetting.NetworkSetting.IPFiltering.Admission
                Select Case enmType
                    Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionEnable
                        ' The enable default is just the string form of IsEnable and needs no
                        ' control to format it.
                        strDefault = .IsEnable.ToString
                    Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange1
                        ' Range controls map to item keys by number: Range1 uses key "1" and
                        ' Range5 uses key "5". The item is looked up once for StartAddress and
                        ' again for EndAddress, and the control's CreateValueList joins the two
                        ' into one default string.
                        strDefault = objMfpAdmissionSetting.ctlIPFilteringAdmissionRange1.CreateValueList(.GetItemByIndex("1").StartAddress _
                                                                                                       , .GetItemByIndex("1").EndAddress)
                    Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange2
                        strDefault = objMfpAdmissionSetting.ctlIPFilteringAdmissionRange2.CreateValueList(.GetItemByIndex("2").StartAddress _
                                                                                                       , .GetItemByIndex("2").EndAddress)
                    Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange3
                        strDefault = objMfpAdmissionSetting.ctlIPFilteringAdmissionRange3.CreateValueList(.GetItemByIndex("3").StartAddress _
                                                               , .GetItemByIndex("3").EndAddress)
                    Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange4
                        strDefault = objMfpAdmissionSetting.ctlIPFilteringAdmissionRange4.CreateValueList(.GetItemByIndex("4").StartAddress _
                                                                                                        , .GetItemByIndex("4").EndAddress)
                    Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange5
                        strDefault = objMfpAdmissionSetting.ctlIPFilteringAdmissionRange5.CreateValueList(.GetItemByIndex("5").StartAddress _
                                                             , .GetItemByIndex("5").EndAddress)
                End Select
            End With
            ' For Range3 the result is whatever ctlIPFilteringAdmissionRange3.CreateValueList
            ' builds from item "3"'s start and end addresses.
            Return strDefault
        End Function
#End Region

#Region "Visible"
        ''' <summary>
        ''' visible = true
        ''' </summary>
        Public Shared Sub VisibleTargetPanel(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting)
            Dim objMfpAdmissionSetting As MfpAdmissionSetting
            objMfpAdmissionSetting = GetControlType(objControl)
            ' Only ever shows the chosen control; nothing here hides the others, so hiding must be
            ' done elsewhere before calling.
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionEnable
                    objMfpAdmissionSetting.ctlIPFilteringAdmissionEnable.Visible = True
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange1
                    objMfpAdmissionSetting.ctlIPFilteringAdmissionRange1.Visible = True
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange2
                    objMfpAdmissionSetting.ctlIPFilteringAdmissionRange2.Visible = True
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange3
                    objMfpAdmissionSetting.ctlIPFilteringAdmissionRange3.Visible = True
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange4
                    objMfpAdmissionSetting.ctlIPFilteringAdmissionRange4.Visible = True
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange5
                    objMfpAdmissionSetting.ctlIPFilteringAdmissionRange5.Visible = True
            End Select
            ' Releases the local reference only; the Visible change stays on the control.
            objMfpAdmissionSetting = Nothing
        End Sub

#End Region

#Region "GUIToObject"
        ''' <summary>
        ''' Copy Gui value to memory
        ''' </summary>
        Public Shared Sub GUIToObject(ByVal objControl As Windows.Forms.Control, ByRef objDeviceAdminSetting As CDeviceAdminSetting)
            ' The whole copy is handed to the panel's own GUIToObject. The settings object is
            ' passed ByRef, so whatever reference that method leaves in it reaches the caller.
            GetControlType(objControl).GUIToObject(objDeviceAdminSetting)
        End Sub
#End Region

#Region "Initialize control"
        ''' <summary>
        ''' Initialized control
        ''' </summary>
        Public Shared Sub InitControl(ByVal objControl As Control, ByVal objParameterInfo As CParameterInfo)
            ' Must run before the range controls are used, since this is where each gets its field
            ' definitions and IP-address input type.
            Dim objMfpAdmissionSetting As MfpAdmissionSetting
            objMfpAdmissionSetting = GetControlType(objControl)
            With objMfpAdmissionSetting
                ' The enable control is set up from the parameter's on and off messages rather
                ' than from a definition item. It shares the panel's ToolTip1 with the range
                ' controls.
                .ctlIPFilteringAdmissionEnable.InitControl(objParameterInfo.OnMessage, objParameterInfo.OffMessage, .ToolTip1, objParameterInfo, True)

                ' Each range control receives two definitions. The first comes from GetDefineItem
                ' with the default blnFrom True (the start address), and the second from the call
                ' with False (the end address). Both are shown as IpAddress inputs.
                .ctlIPFilteringAdmissionRange1.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange1) _
                                                       , GetDefineItem(CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange1, False) _
                                                       , PsaInputText.ControlType.IpAddress, .ToolTip1, objParameterInfo, True)
                ' Same setup as Range1; the definitions returned for Range2 are the same pair, as
                ' GetDefineItem does not tell ranges apart.
                .ctlIPFilteringAdmissionRange2.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange2) _
                                                      , GetDefineItem(CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange2, False) _
                                                      , PsaInputText.ControlType.IpAddress, .ToolTip1, objParameterInfo, True)
                ' Range3 likewise receives the shared start and end address definitions.
                .ctlIPFilteringAdmissionRange3.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange3) _
                                                       , GetDefineItem(CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange3, False) _
                                                       , PsaInputText.ControlType.IpAddress, .ToolTip1, objParameterInfo, True)
                ' Range4 is set up the same way, sharing the panel's ToolTip1.
                .ctlIPFilteringAdmissionRange4.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange4) _
                                                       , GetDefineItem(CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange4, False) _
                                                       , PsaInputText.ControlType.IpAddress, .ToolTip1, objParameterInfo, True)
                ' Range5 completes the set; all five range controls get identical definitions and
                ' differ only in which control they are.
                .ctlIPFilteringAdmissionRange5.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange5) _
                                                       , GetDefineItem(CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange5, False) _
                                                       , PsaInputText.ControlType.IpAddress, .ToolTip1, objParameterInfo, True)
            End With
            objMfpAdmissionSetting = Nothing
        End Sub
        ''' <summary>
        ''' Get parameter info of control
        ''' </summary>
        Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting, Optional ByVal blnFrom As Boolean = True) As CDefineItem
            ' The parameter type used here is the one under
            ' Define.Objects.DeviceInfoDetail.Parameter.Filtering, a different type from this
            ' helper class although both share the same short name.
            Dim objAdmission As Define.Objects.DeviceInfoDetail.Parameter.Filtering.CAdmission
            ' Definitions are read from the shared DefDeviceInfoDetail_Filtering.Admission object,
            ' so every call reads the same source.
            objAdmission = DefDeviceInfoDetail_Filtering.Admission
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionEnable
                    ' blnFrom has no effect for the enable setting.
                    Return objAdmission.Enable
                ' All five ranges share one AddressRange definition, so the range number never
                ' changes the result; only blnFrom picks start or end.
                Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange1 _
                   , CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange2 _
                   , CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange3 _
                   , CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange4 _
                   , CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange5
                    ' blnFrom defaults to True, so a call without it returns the start-address
                    ' definition; InitControl passes False to get the end-address one.
                    If blnFrom Then
                        Return objAdmission.AddressRangeList.AddressRange.StartAddress
                    Else
                        Return objAdmission.AddressRangeList.AddressRange.EndAddress
                    End If
                ' Setting types outside this panel return Nothing, which a caller passing it to
                ' InitControl would hand on unchecked.
                Case Else
                    objAdmission = Nothing
                    Return Nothing
            End Select
        End Function

#End Region
#End Region

    End Class
End Namespace
