' Connects the FTP client and FTP server settings screen to the generic admin-setting code. Every
' public shared method takes the hosting Control, casts it to MfpFtpSetting and uses a
' TypeAdminSetting value to pick one of six sub-controls: proxy address, proxy port, FTP sending,
' FTP port, FTP timeout and FTP server. GetDisplayData returns a sub-control's GetValue and
' GetDisplayValue returns its GetText. GetDefaultData reads the stored device settings rather than
' the screen. InitControl configures each sub-control, and the text fields take their input limits
' from GetDefineItem. The class keeps no state, so calls share only the control and the settings
' object passed in.
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.PluginInterface.AppInterface
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Objects
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace GUI.MdiChild.AdminSetting.Common.Process.Network
    ''' <summary>
    ''' Has only shared methods and no fields, so each call works only on the control and settings
    ''' object it is given.
    ''' </summary>
    Public Class CFtpSetting
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Get the control type
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Private Shared Function GetControlType(ByVal objControl As Control) As GUI.MdiChild.AdminSetting.Network.MfpFtpSetting
            ' DirectCast throws InvalidCastException when objControl is not an MfpFtpSetting. A
            ' Nothing argument passes through unchanged, so the caller then fails on its first
            ' member access.
            Return DirectCast(objControl, GUI.MdiChild.AdminSetting.Network.MfpFtpSetting)
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Get display format data
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Shared Function GetDisplayData(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As String
            ' Stays empty when enmType is not one of the six FTP setting types, so any other
            ' setting yields "".
            Dim strTarget As String = ""

            Dim objSettingControl As GUI.MdiChild.AdminSetting.Network.MfpFtpSetting = GetControlType(objControl)

            Select Case enmType
                Case CConst.TypeAdminSetting.ctlProxyServerAddress
                    ' This method reads GetValue, while GetDisplayValue reads GetText from the
                    ' same sub-control. Keep the cases of both Select blocks in step.
                    strTarget = objSettingControl.ctlProxyServerAddress.GetValue()

                Case CConst.TypeAdminSetting.ctlProxyPortNo
                    strTarget = objSettingControl.ctlProxyPortNo.GetValue()

                Case CConst.TypeAdminSetting.ctlFtpSending
                    strTarget = objSettingControl.ctlFtpSending.GetValue()

                Case CConst.TypeAdminSetting.ctlFtpPortNo
                    strTarget = objSettingControl.ctlFtpPortNo.GetValue()

                Case CConst.TypeAdminSetting.ctlFtpTimeOut
                    strTarget = objSettingControl.ctlFtpTimeOut.GetValue()

                Case CConst.TypeAdminSetting.ctlFtpServer
                    strTarget = objSettingControl.ctlFtpServer.GetValue()
            End Select
            ' Clearing the local reference leaves the form untouched; only the string is handed
            ' back.
            objSettingControl = Nothing

            Return strTarget

        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Get display view data
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Shared Function GetDisplayValue(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As String
            ' Uses the same dispatch as GetDisplayData but reads through GetText. Unmatched types
            ' again give "".
            Dim strTarget As String = ""

            Dim objSettingControl As GUI.MdiChild.AdminSetting.Network.MfpFtpSetting = GetControlType(objControl)

            Select Case enmType
                Case CConst.TypeAdminSetting.ctlProxyServerAddress
                    strTarget = objSettingControl.ctlProxyServerAddress.GetText()

                Case CConst.TypeAdminSetting.ctlProxyPortNo
                    strTarget = objSettingControl.ctlProxyPortNo.GetText()

                Case CConst.TypeAdminSetting.ctlFtpSending
                    strTarget = objSettingControl.ctlFtpSending.GetText()

                Case CConst.TypeAdminSetting.ctlFtpPortNo
                    strTarget = objSettingControl.ctlFtpPortNo.GetText()

                Case CConst.TypeAdminSetting.ctlFtpTimeOut
                    strTarget = objSettingControl.ctlFtpTimeOut.GetText()

                Case CConst.TypeAdminSetting.ctlFtpServer
                    strTarget = objSettingControl.ctlFtpServer.GetText()
            End Select
            objSettingControl = Nothing

            Return strTarget
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Get control type
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Shared Function GetControl(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As Control
            Dim objSettingControl As GUI.MdiChild.AdminSetting.Network.MfpFtpSetting = GetControlType(objControl)

            ' Returns the sub-control itself so the caller can act on it directly, for example to
            ' focus it or read its state.
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlProxyServerAddress
                    Return objSettingControl.ctlProxyServerAddress

                Case CConst.TypeAdminSetting.ctlProxyPortNo
                    Return objSettingControl.ctlProxyPortNo

                Case CConst.TypeAdminSetting.ctlFtpSending
                    Return objSettingControl.ctlFtpSending

                Case CConst.TypeAdminSetting.ctlFtpPortNo
                    Return objSettingControl.ctlFtpPortNo

                Case CConst.TypeAdminSetting.ctlFtpTimeOut
                    Return objSettingControl.ctlFtpTimeOut

                Case CConst.TypeAdminSetting.ctlFtpServer
                    Return objSettingControl.ctlFtpServer

            End Select
            objSettingControl = Nothing
            ' Reached only when enmType matched no case, so callers of GetControl must allow for a
            ' Nothing result.
            Return Nothing
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Get the default data
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As CDeviceAdminSetting, ByVal enmType As CConst.TypeAdminSetting, ByVal objControl As Control) As String
            Dim strTarget As String = ""

            ' Reads the stored original settings, not the screen, and objControl is never used.
            ' The settings object, its NetworkSetting and the FtpClient or Ftpd beneath it must be
            ' set, because each case dereferences them.
            Dim objNetWorkSet As DataObject.Device.AdminSetting.CDeviceNetworkSetting = objOriginalDeviceAdminSetting.NetworkSetting

            Select Case enmType
                Case CConst.TypeAdminSetting.ctlProxyServerAddress
                    strTarget = objNetWorkSet.FtpClient.Proxy.ServerAddress

                Case CConst.TypeAdminSetting.ctlProxyPortNo
                    strTarget = objNetWorkSet.FtpClient.Proxy.PortNo

                Case CConst.TypeAdminSetting.ctlFtpSending
                    ' The FTP sending default is the client enable flag. It is turned into text
                    ' with ToString to fit the String result.
                    strTarget = objNetWorkSet.FtpClient.IsEnable.ToString()

                Case CConst.TypeAdminSetting.ctlFtpPortNo
                    strTarget = objNetWorkSet.FtpClient.PortNo

                Case CConst.TypeAdminSetting.ctlFtpTimeOut
                    strTarget = objNetWorkSet.FtpClient.TimeOut

                Case CConst.TypeAdminSetting.ctlFtpServer
                    ' The FTP server case reads Ftpd, a different object from the FtpClient used
                    ' by the other five cases.
                    strTarget = objNetWorkSet.Ftpd.IsEnable.ToString()
            End Select
            objNetWorkSet = Nothing

            Return strTarget
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Set visible for target panel
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Shared Sub VisibleTargetPanel(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting)
            Dim objSettingControl As GUI.MdiChild.AdminSetting.Network.MfpFtpSetting = GetControlType(objControl)

            ' Only switches the matching sub-control on. No path here hides a sub-control, and an
            ' unmatched type changes nothing.
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlProxyServerAddress
                    objSettingControl.ctlProxyServerAddress.Visible = True

                Case CConst.TypeAdminSetting.ctlProxyPortNo
                    objSettingControl.ctlProxyPortNo.Visible = True

                Case CConst.TypeAdminSetting.ctlFtpSending
                    objSettingControl.ctlFtpSending.Visible = True

                Case CConst.TypeAdminSetting.ctlFtpPortNo
                    objSettingControl.ctlFtpPortNo.Visible = True

                Case CConst.TypeAdminSetting.ctlFtpTimeOut
                    objSettingControl.ctlFtpTimeOut.Visible = True

                Case CConst.TypeAdminSetting.ctlFtpServer
                    objSettingControl.ctlFtpServer.Visible = True

            End Select
            objSettingControl = Nothing
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Set the data from GUI to object
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Shared Sub GUIToObject(ByVal objControl As Control, ByRef objDeviceAdminSetting As CDeviceAdminSetting)
            ' Hands the settings object and the whole write-back to the form's own GUIToObject,
            ' passing the ByRef parameter straight through.
            GetControlType(objControl).GUIToObject(objDeviceAdminSetting)
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Initialize control
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Shared Sub InitControl(ByVal objControl As Control, ByVal objParameterInfo As CParameterInfo)
            Dim objFtpSetting As GUI.MdiChild.AdminSetting.Network.MfpFtpSetting = CFtpSetting.GetControlType(objControl)

            ' Address, port and timeout fields take their limits from GetDefineItem. All,
            ' PortNumber and OnlyNumeric must stay paired with the matching setting.
            objFtpSetting.ctlProxyServerAddress.InitControl( _
                CFtpSetting.GetDefineItem(CConst.TypeAdminSetting.ctlProxyServerAddress) _
                , ControlType.All _
                , objFtpSetting.ToolTip1 _
                , objParameterInfo _
                , False _
                , True _
                )

            objFtpSetting.ctlProxyPortNo.InitControl( _
                CFtpSetting.GetDefineItem(CConst.TypeAdminSetting.ctlProxyPortNo) _
                , ControlType.PortNumber _
                , objFtpSetting.ToolTip1 _
                , objParameterInfo _
                , False _
                , True _
                )

            ' The two on/off controls take their labels from objParameterInfo rather than from a
            ' define item. GetDefineItem is not called for them.
            objFtpSetting.ctlFtpSending.InitControl( _
                objParameterInfo.OnMessage, _
                objParameterInfo.OffMessage, _
                objFtpSetting.ToolTip1, _
                objParameterInfo, _
                True _
                )

            objFtpSetting.ctlFtpPortNo.InitControl( _
                CFtpSetting.GetDefineItem(CConst.TypeAdminSetting.ctlFtpPortNo) _
                , ControlType.PortNumber _
                , objFtpSetting.ToolTip1 _
                , objParameterInfo _
                , False _
                , True _
                )

            objFtpSetting.ctlFtpTimeOut.InitControl( _
                CFtpSetting.GetDefineItem(CConst.TypeAdminSetting.ctlFtpTimeOut) _
                , ControlType.OnlyNumeric _
                , objFtpSetting.ToolTip1 _
                , objParameterInfo _
                , False _
                , True _
                )

            objFtpSetting.ctlFtpServer.InitControl( _
                        objParameterInfo.OnMessage, _
                        objParameterInfo.OffMessage, _
                        objFtpSetting.ToolTip1, _
                        objParameterInfo, _
                        True _
                        )

            objFtpSetting = Nothing
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Get the define item
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As CDefineItem
            ' DefDeviceInfoDetail_FtpClient supplies the definition items that InitControl passes
            ' to the address, port and timeout fields.
            Dim objDeviceInfoFtpClient As DeviceInfoDetail.CFtpClient = DefDeviceInfoDetail_FtpClient
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlProxyServerAddress
                    Return objDeviceInfoFtpClient.Proxy.ServerAddress

                Case CConst.TypeAdminSetting.ctlProxyPortNo
                    Return objDeviceInfoFtpClient.Proxy.PortNo

                Case CConst.TypeAdminSetting.ctlFtpSending
                    Return objDeviceInfoFtpClient.Enable

                Case CConst.TypeAdminSetting.ctlFtpPortNo
                    Return objDeviceInfoFtpClient.PortNo

                Case CConst.TypeAdminSetting.ctlFtpTimeOut
                    Return objDeviceInfoFtpClient.TimeOut

                Case CConst.TypeAdminSetting.ctlFtpServer
                    ' The FTP server has no item among the FTP client definitions, so Nothing is
                    ' returned. InitControl never asks for this one.
                    Return Nothing
            End Select
            objDeviceInfoFtpClient = Nothing

            ' Also reached for any type outside the six cases, which likewise gets Nothing.
            Return Nothing
        End Function

    End Class
End Namespace
