' Maps each SMB/Windows network setting type to the matching child control on the SMB setting
' screen, for a caller that only holds that screen as a plain Control. Every public method first
' casts the control through GetControlType, then branches on the CConst.TypeAdminSetting value to
' read, return or show one child control. GetDefaultData instead reads the same settings from a
' CDeviceAdminSetting's WindowsNetwork data, so its result can be compared with what the screen
' shows. InitControl sets up the screen's child controls using the definition items returned by
' GetDefineItem. GUIToObject passes the whole screen's values into the setting object in one call.
Imports DRADEVIO.bt.psa.v2.DataObject

Namespace GUI.MdiChild.AdminSetting.Common.Process.Network

    ''' <summary>
    ''' The CSmbSetting is Class of Process Network Interface Setting Common 
    ''' </summary>
    ''' <remarks>Common Screen use for all Model Device or Specified Model Device</remarks>
    Public Class CSmbSetting

#Region " Private Shared Function "
        ' ---------------------------------------------------------------------------------
        ' Get Control Type
        ' ---------------------------------------------------------------------------------
        Private Shared Function GetControlType(ByVal objControl As Windows.Forms.Control) As MdiChild.AdminSetting.Network.MfpSmbSetting
            ' A plain CType cast: a control of any other type raises InvalidCastException, and
            ' Nothing passes through as Nothing, so the next member access on it fails with
            ' NullReferenceException.
            Return CType(objControl, MdiChild.AdminSetting.Network.MfpSmbSetting)
        End Function
#End Region

#Region " Public Shared Function "

        ''' <summary>
        ''' Get Display Data string of Target Control conform to Type of Setting
        ''' </summary>
        ''' <param name="objControl"></param>
        ''' <param name="enmType"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetDisplayData(ByVal objControl As Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting) As String
            ' Starts as an empty string, so a setting type not covered by the Select below returns
            ' "" instead of Nothing.
            Dim sRet As String = ""

            Dim ctl As MdiChild.AdminSetting.Network.MfpSmbSetting = GetControlType(objControl)
            ' Returns the child control's GetValue result, as opposed to GetDisplayValue below,
            ' which returns GetText for the same control.
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlPrintFunctionEnable
                    sRet = ctl.ctlPrintFunctionEnable.GetValue
                Case CConst.TypeAdminSetting.ctlNetBiosName
                    sRet = ctl.ctlNetBiosName.GetValue
                Case CConst.TypeAdminSetting.ctlPrintServiceName
                    sRet = ctl.ctlPrintServiceName.GetValue
                Case CConst.TypeAdminSetting.ctlWorkGroup
                    sRet = ctl.ctlWorkGroup.GetValue
                Case CConst.TypeAdminSetting.ctlWinsEnable
                    sRet = ctl.ctlWinsEnable.GetValue
                Case CConst.TypeAdminSetting.ctlWinsAutoObtainSetting
                    sRet = ctl.ctlWinsAutoObtainSetting.GetValue
                Case CConst.TypeAdminSetting.ctlPrimaryWinsServerIpAddress
                    sRet = ctl.ctlPrimaryWinsServerIpAddress.GetValue
                Case CConst.TypeAdminSetting.ctlSecondaryWinsServerIpAddress
                    sRet = ctl.ctlSecondaryWinsServerIpAddress.GetValue
                Case CConst.TypeAdminSetting.ctlSmbSendingEnable
                    sRet = ctl.ctlSmbSendingEnable.GetValue
                Case CConst.TypeAdminSetting.ctlNtlmUserAuth
                    sRet = ctl.ctlNtlmUserAuth.GetValue
                Case CConst.TypeAdminSetting.ctlNtlmSetting
                    sRet = ctl.ctlNtlmSetting.GetValue
            End Select
            ' Only drops this local reference; the screen and its child controls are left
            ' untouched.
            ctl = Nothing
            Return sRet
        End Function


        ''' <summary>
        ''' Get Display value string of Target Control conform to Type of Setting
        ''' </summary>
        ''' <param name="objControl"></param>
        ''' <param name="enmType"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetDisplayValue(ByVal objControl As Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting) As String
            ' Same branching as GetDisplayData, but each case calls GetText instead of GetValue;
            ' an unmatched type again gives "".
            Dim sRet As String = ""

            Dim ctl As MdiChild.AdminSetting.Network.MfpSmbSetting = GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlPrintFunctionEnable
                    sRet = ctl.ctlPrintFunctionEnable.GetText
                Case CConst.TypeAdminSetting.ctlNetBiosName
                    sRet = ctl.ctlNetBiosName.GetText
                Case CConst.TypeAdminSetting.ctlPrintServiceName
                    sRet = ctl.ctlPrintServiceName.GetText
                Case CConst.TypeAdminSetting.ctlWorkGroup
                    sRet = ctl.ctlWorkGroup.GetText
                Case CConst.TypeAdminSetting.ctlWinsEnable
                    sRet = ctl.ctlWinsEnable.GetText
                Case CConst.TypeAdminSetting.ctlWinsAutoObtainSetting
                    sRet = ctl.ctlWinsAutoObtainSetting.GetText
                Case CConst.TypeAdminSetting.ctlPrimaryWinsServerIpAddress
                    sRet = ctl.ctlPrimaryWinsServerIpAddress.GetText
                Case CConst.TypeAdminSetting.ctlSecondaryWinsServerIpAddress
                    sRet = ctl.ctlSecondaryWinsServerIpAddress.GetText
                Case CConst.TypeAdminSetting.ctlSmbSendingEnable
                    sRet = ctl.ctlSmbSendingEnable.GetText
                Case CConst.TypeAdminSetting.ctlNtlmUserAuth
                    sRet = ctl.ctlNtlmUserAuth.GetText
                Case CConst.TypeAdminSetting.ctlNtlmSetting
                    sRet = ctl.ctlNtlmSetting.GetText
            End Select
            ctl = Nothing
            Return sRet
        End Function


        ''' <summary>
        ''' Get Control of Screen conform to Type of Setting
        ''' </summary>
        ''' <param name="objControl"></param>
        ''' <param name="enmType"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetControl(ByVal objControl As Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting) As Windows.Forms.Control
            ' Each matched case returns straight out of the Select, so the cleanup line after End
            ' Select is reached only for a type this screen does not handle.
            Dim ctl As MdiChild.AdminSetting.Network.MfpSmbSetting = GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlPrintFunctionEnable
                    Return ctl.ctlPrintFunctionEnable
                Case CConst.TypeAdminSetting.ctlNetBiosName
                    Return ctl.ctlNetBiosName
                Case CConst.TypeAdminSetting.ctlPrintServiceName
                    Return ctl.ctlPrintServiceName
                Case CConst.TypeAdminSetting.ctlWorkGroup
                    Return ctl.ctlWorkGroup
                Case CConst.TypeAdminSetting.ctlWinsEnable
                    Return ctl.ctlWinsEnable
                Case CConst.TypeAdminSetting.ctlWinsAutoObtainSetting
                    Return ctl.ctlWinsAutoObtainSetting
                Case CConst.TypeAdminSetting.ctlPrimaryWinsServerIpAddress
                    Return ctl.ctlPrimaryWinsServerIpAddress
                Case CConst.TypeAdminSetting.ctlSecondaryWinsServerIpAddress
                    Return ctl.ctlSecondaryWinsServerIpAddress
                Case CConst.TypeAdminSetting.ctlSmbSendingEnable
                    Return ctl.ctlSmbSendingEnable
                Case CConst.TypeAdminSetting.ctlNtlmUserAuth
                    Return ctl.ctlNtlmUserAuth
                Case CConst.TypeAdminSetting.ctlNtlmSetting
                    Return ctl.ctlNtlmSetting
            End Select
            ' Reached only when no case matched; the caller then gets Nothing rather than a
            ' control.
            ctl = Nothing
            Return Nothing
        End Function


        ''' <summary>
        ''' Get Default Data value string of Target Control conform to Type of Setting
        ''' </summary>
        ''' <param name="objOriginalDeviceAdminSetting"></param>
        ''' <param name="enmType"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As Device.CDeviceAdminSetting, _
                                              ByVal enmType As CConst.TypeAdminSetting) As String

            ' An unmatched setting type leaves this empty string as the result.
            Dim sValue As String = ""

            ' Defaults come from the device setting object passed in, not from the screen, so this
            ' method needs no control and does not touch the GUI.
            Dim netSetting As DataObject.Device.AdminSetting.Network.CWindowsNetwork = _
                    objOriginalDeviceAdminSetting.NetworkSetting.WindowsNetwork

            Select Case enmType
                Case CConst.TypeAdminSetting.ctlPrintFunctionEnable
                    ' Boolean.ToString gives "True" or "False"; for example, an enabled print
                    ' function yields "True".
                    sValue = netSetting.PrintFunction.IsEnable.ToString
                Case CConst.TypeAdminSetting.ctlNetBiosName
                    sValue = netSetting.Host
                Case CConst.TypeAdminSetting.ctlPrintServiceName
                    ' Only the entry at index 0 of SmbPrinterList is read; the call needs that
                    ' list to hold at least one item, and that item must be castable to
                    ' CSmbPrinter.
                    sValue = CType(netSetting.PrintFunction.SmbPrinterList(0), _
                                   DataObject.Device.AdminSetting.Network.CSmbPrinter).Name
                Case CConst.TypeAdminSetting.ctlWorkGroup
                    sValue = netSetting.WorkGroup
                Case CConst.TypeAdminSetting.ctlWinsEnable
                    sValue = netSetting.Wins.IsEnable.ToString
                Case CConst.TypeAdminSetting.ctlWinsAutoObtainSetting
                    sValue = netSetting.Wins.IsAutoObtainSetting.ToString
                Case CConst.TypeAdminSetting.ctlPrimaryWinsServerIpAddress
                    ' The primary address is looked up by the priority text "Primary", and the
                    ' result is cast to CWinsServer before IpAddress is read, so the lookup must
                    ' return a server for that key.
                    sValue = CType(netSetting.Wins.WinsServerList.GetItemByPriority("Primary"), _
                                   DataObject.Device.AdminSetting.Network.CWinsServer).IpAddress
                Case CConst.TypeAdminSetting.ctlSecondaryWinsServerIpAddress
                    ' Same lookup as the primary case but with the key "Secondary"; the two cases
                    ' differ only in this string.
                    sValue = CType(netSetting.Wins.WinsServerList.GetItemByPriority("Secondary"), _
                                   DataObject.Device.AdminSetting.Network.CWinsServer).IpAddress
                Case CConst.TypeAdminSetting.ctlSmbSendingEnable
                    ' IsEnable is converted to Boolean before ToString, so the text is always
                    ' "True" or "False" whatever type the property has; for example, a value that
                    ' converts to True gives "True".
                    sValue = CType(netSetting.ScanFunction.IsEnable, Boolean).ToString
                Case CConst.TypeAdminSetting.ctlNtlmUserAuth
                    sValue = CType(netSetting.ScanFunction.IsNtlmUserAuthentication, Boolean).ToString
                Case CConst.TypeAdminSetting.ctlNtlmSetting
                    ' NtlmSetting is converted to a String with CType, so the default is the
                    ' setting's own text form rather than a Boolean string like the cases above.
                    sValue = CType(netSetting.ScanFunction.NtlmSetting, String)
            End Select
            netSetting = Nothing
            Return sValue
        End Function


        ''' <summary>
        ''' Force Visible of Control to True Target Control conform to Type of Setting
        ''' </summary>
        ''' <param name="objControl"></param>
        ''' <param name="enmType"></param>
        ''' <remarks></remarks>
        Public Shared Sub VisibleTargetPanel(ByVal objControl As Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting)
            ' Only sets Visible to True for the one matching control; nothing is ever hidden here,
            ' and an unmatched type changes no control.
            Dim ctl As MdiChild.AdminSetting.Network.MfpSmbSetting = GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlPrintFunctionEnable
                    ctl.ctlPrintFunctionEnable.Visible = True
                Case CConst.TypeAdminSetting.ctlNetBiosName
                    ctl.ctlNetBiosName.Visible = True
                Case CConst.TypeAdminSetting.ctlPrintServiceName
                    ctl.ctlPrintServiceName.Visible = True
                Case CConst.TypeAdminSetting.ctlWorkGroup
                    ctl.ctlWorkGroup.Visible = True
                Case CConst.TypeAdminSetting.ctlWinsEnable
                    ctl.ctlWinsEnable.Visible = True
                Case CConst.TypeAdminSetting.ctlWinsAutoObtainSetting
                    ctl.ctlWinsAutoObtainSetting.Visible = True
                Case CConst.TypeAdminSetting.ctlPrimaryWinsServerIpAddress
                    ctl.ctlPrimaryWinsServerIpAddress.Visible = True
                Case CConst.TypeAdminSetting.ctlSecondaryWinsServerIpAddress
                    ctl.ctlSecondaryWinsServerIpAddress.Visible = True
                Case CConst.TypeAdminSetting.ctlSmbSendingEnable
                    ctl.ctlSmbSendingEnable.Visible = True
                Case CConst.TypeAdminSetting.ctlNtlmUserAuth
                    ctl.ctlNtlmUserAuth.Visible = True
                Case CConst.TypeAdminSetting.ctlNtlmSetting
                    ctl.ctlNtlmSetting.Visible = True
            End Select
            ctl = Nothing
        End Sub


        ''' <summary>
        ''' Export Setting to Object
        ''' </summary>
        ''' <param name="objControl"></param>
        ''' <param name="objDeviceAdminSetting"></param>
        ''' <remarks></remarks>
        Public Shared Sub GUIToObject(ByVal objControl As Windows.Forms.Control, ByRef objDeviceAdminSetting As Device.CDeviceAdminSetting)
            ' The cast screen does all the work through its own GUIToObject; the ByRef setting
            ' object is passed on unchanged, so whatever that method does with the reference
            ' reaches the caller.
            GetControlType(objControl).GUIToObject(objDeviceAdminSetting)
        End Sub


        ''' <summary>
        ''' Initialize Screen (Labels and Tooltips)
        ''' </summary>
        ''' <param name="objControl"></param>
        ''' <param name="objParameterInfo"></param>
        ''' <remarks></remarks>
        Public Shared Sub InitControl(ByVal objControl As Windows.Forms.Control, ByVal objParameterInfo As CParameterInfo)
            ' Every child control receives the same ToolTip1 instance and objParameterInfo, so
            ' tooltips for the whole screen are shown by one shared component.
            Dim ctl As MdiChild.AdminSetting.Network.MfpSmbSetting = GetControlType(objControl)

            ' On/off style controls get their two labels from OnMessage and OffMessage in
            ' objParameterInfo; the same pattern repeats for WINS enable, WINS auto-obtain, SMB
            ' sending and NTLM user authentication.
            ctl.ctlPrintFunctionEnable.InitControl(objParameterInfo.OnMessage, objParameterInfo.OffMessage, ctl.ToolTip1, _
                                                   objParameterInfo, True)
            ' Text input controls get their definition item from GetDefineItem along with a
            ' PsaInputText control type; every text field in this method is given
            ' ControlType.IpAddress.
            ctl.ctlNetBiosName.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlNetBiosName), _
                                            GUI.UserComponent.PsaInputText.ControlType.IpAddress, _
                                            ctl.ToolTip1, objParameterInfo, False, True)
            ctl.ctlPrintServiceName.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlPrintServiceName), _
                                                GUI.UserComponent.PsaInputText.ControlType.IpAddress, _
                                                ctl.ToolTip1, objParameterInfo, False, True)
            ctl.ctlWorkGroup.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlWorkGroup), _
                                         GUI.UserComponent.PsaInputText.ControlType.IpAddress, _
                                         ctl.ToolTip1, objParameterInfo, False, True)
            ctl.ctlWinsEnable.InitControl(objParameterInfo.OnMessage, objParameterInfo.OffMessage, ctl.ToolTip1, _
                                          objParameterInfo, True)
            ctl.ctlWinsAutoObtainSetting.InitControl(objParameterInfo.OnMessage, objParameterInfo.OffMessage, _
                                                     ctl.ToolTip1, objParameterInfo, True)
            ctl.ctlPrimaryWinsServerIpAddress.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlPrimaryWinsServerIpAddress), _
                                                          GUI.UserComponent.PsaInputText.ControlType.IpAddress, _
                                                        ctl.ToolTip1, objParameterInfo, False, True)
            ctl.ctlSecondaryWinsServerIpAddress.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlSecondaryWinsServerIpAddress), _
                                                            GUI.UserComponent.PsaInputText.ControlType.IpAddress, _
                                                            ctl.ToolTip1, objParameterInfo, False, True)
            ctl.ctlSmbSendingEnable.InitControl(objParameterInfo.OnMessage, objParameterInfo.OffMessage, ctl.ToolTip1, _
                                                objParameterInfo, True)
            ctl.ctlNtlmUserAuth.InitControl(objParameterInfo.OnMessage, objParameterInfo.OffMessage, ctl.ToolTip1, _
                                            objParameterInfo, True)
            ' The NTLM setting control is filled with the item list from
            ' Utility.CAdmin.GetNtlmSettingItemList, plus its definition item.
            ctl.ctlNtlmSetting.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlNtlmSetting), _
                                           Utility.CAdmin.GetNtlmSettingItemList(), ctl.ToolTip1, objParameterInfo, True)
            ctl = Nothing
        End Sub
#End Region ' Public Shared Function

#Region " Private Shared Function "
        ''' <summary>
        ''' Returns the definition item for one setting type, taken from the shared Windows network
        ''' definition. InitControl is its only caller in this class.
        ''' </summary>
        Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As Define.Objects.Defines.Parameter.CDefineItem
            ' All cases read from this one shared definition object in Define.Validater, so a
            ' change there affects every field on this screen.
            Dim net As Define.Objects.DeviceInfoDetail.CWindowsNetwork = Define.Validater.DefDeviceInfoDetail_WindowsNetwork

            Select Case enmType
                Case CConst.TypeAdminSetting.ctlPrintFunctionEnable
                    Return net.PrintFunction.Enable
                Case CConst.TypeAdminSetting.ctlNetBiosName
                    Return net.Host
                Case CConst.TypeAdminSetting.ctlPrintServiceName
                    Return net.PrintFunction.SmbPrinterList.SmbPrinter.Name
                Case CConst.TypeAdminSetting.ctlWorkGroup
                    Return net.WorkGroup
                Case CConst.TypeAdminSetting.ctlWinsEnable
                    Return net.Wins.Enable
                Case CConst.TypeAdminSetting.ctlWinsAutoObtainSetting
                    Return net.Wins.AutoObtainSetting
                Case CConst.TypeAdminSetting.ctlPrimaryWinsServerIpAddress
                    ' The primary and secondary WINS server cases both return
                    ' net.Wins.ServerList.Server.IpAddress, so both address fields are initialised
                    ' with the same definition item.
                    Return net.Wins.ServerList.Server.IpAddress
                Case CConst.TypeAdminSetting.ctlSecondaryWinsServerIpAddress
                    Return net.Wins.ServerList.Server.IpAddress
                Case CConst.TypeAdminSetting.ctlSmbSendingEnable
                    Return net.ScanFunction.Enable
                Case CConst.TypeAdminSetting.ctlNtlmUserAuth
                    Return net.ScanFunction.NtlmUserAuthentication
                Case CConst.TypeAdminSetting.ctlNtlmSetting
                    Return net.ScanFunction.NtlmSetting
                ' A type outside this screen's settings clears the local and returns Nothing,
                ' which InitControl would then pass on as the control's definition item.
                Case Else
                    net = Nothing
                    Return Nothing
            End Select
        End Function
#End Region
    End Class

End Namespace
