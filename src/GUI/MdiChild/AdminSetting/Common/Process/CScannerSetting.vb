' Adapts a MfpScannerSetting panel to the shared calls keyed by CConst.TypeAdminSetting for three
' scan settings. The TWAIN panel lock time is held in a UCtlAdminText, and the mono and JPEG
' compression choices in UCtlAdminCombo controls. Each method casts the incoming Control to the
' panel, then a Select Case picks the one child for enmType and reads, returns, shows or
' initialises it. GetDefaultData reads the stored values from the device's PermanentSetting.Scan,
' while GetDefineItem reads the matching definition items that InitControl passes to the controls.
' Enum values outside the three yield an empty string, Nothing or no change.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects


Namespace GUI.MdiChild.AdminSetting.Common.Process


    Public Class CScannerSetting

        ''' <summary>
        ''' CType throws InvalidCastException if the control is not a MfpScannerSetting.
        ''' </summary>
        Private Shared Function GetControlType(ByVal objControl As Control) As MfpScannerSetting
            Return CType(objControl, MfpScannerSetting)
        End Function


        ''' <summary>
        ''' Reads GetValue from the chosen control; for ctlCompressJPEG, for example, the result is
        ''' ctlCompressJPEG's GetValue. The lock time is cast to UCtlAdminText and the two
        ''' compression fields to UCtlAdminCombo, matching the types InitControl uses for them.
        ''' </summary>
        Public Shared Function GetDisplayData(ByVal objControl As Control, _
                                              ByVal enmType As CConst.TypeAdminSetting) As String
            Dim strDisplayData As String = ""
            Dim objMyPanel As MfpScannerSetting = CScannerSetting.GetControlType(objControl)

            Select Case enmType
                Case CConst.TypeAdminSetting.ctlTwainLockTime
                    strDisplayData = CType(objMyPanel.ctlTwainLockTime, UCtlAdminText).GetValue
                Case CConst.TypeAdminSetting.ctlCompressMono
                    strDisplayData = CType(objMyPanel.ctlCompressMono, UCtlAdminCombo).GetValue
                Case CConst.TypeAdminSetting.ctlCompressJPEG
                    strDisplayData = CType(objMyPanel.ctlCompressJPEG, UCtlAdminCombo).GetValue
            End Select

            objMyPanel = Nothing
            Return strDisplayData
        End Function


        ''' <summary>
        ''' Has the same three mappings as GetDisplayData, with GetText in place of GetValue.
        ''' Unmatched values return an empty string.
        ''' </summary>
        Public Shared Function GetDisplayValue(ByVal objControl As Control, _
                                               ByVal enmType As CConst.TypeAdminSetting) As String
            Dim strDisplayValue As String = ""
            Dim objMyPanel As MfpScannerSetting = CScannerSetting.GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlTwainLockTime
                    strDisplayValue = CType(objMyPanel.ctlTwainLockTime, UCtlAdminText).GetText
                Case CConst.TypeAdminSetting.ctlCompressMono
                    strDisplayValue = CType(objMyPanel.ctlCompressMono, UCtlAdminCombo).GetText
                Case CConst.TypeAdminSetting.ctlCompressJPEG
                    strDisplayValue = CType(objMyPanel.ctlCompressJPEG, UCtlAdminCombo).GetText
            End Select
            objMyPanel = Nothing
            Return strDisplayValue
        End Function


        ''' <summary>
        ''' Returns the raw child control for the three scan settings and Nothing for anything else.
        ''' </summary>
        Public Shared Function GetControl(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As Control
            Dim objMyPanel As MfpScannerSetting = CScannerSetting.GetControlType(objControl)

            Select Case enmType
                Case CConst.TypeAdminSetting.ctlTwainLockTime
                    Return objMyPanel.ctlTwainLockTime
                Case CConst.TypeAdminSetting.ctlCompressMono
                    Return objMyPanel.ctlCompressMono
                Case CConst.TypeAdminSetting.ctlCompressJPEG
                    Return objMyPanel.ctlCompressJPEG
                Case Else
                    objMyPanel = Nothing
                    Return Nothing

            End Select

        End Function


        ''' <summary>
        ''' Reads from objOriginalDeviceAdminSetting.PermanentSetting.Scan, so a Nothing setting or
        ''' PermanentSetting throws before the Select runs.
        ''' </summary>
        Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As CDeviceAdminSetting, _
                                              ByVal enmType As CConst.TypeAdminSetting, _
                                              ByVal objControl As Control) As String
            Dim strData As String = ""
            Dim objScan As DataObject.Device.AdminSetting.Permanent.CScan = objOriginalDeviceAdminSetting.PermanentSetting.Scan

            Select Case enmType
                Case CConst.TypeAdminSetting.ctlTwainLockTime
                    ' The lock time sits deeper than the compression fields, under
                    ' ScanFunction.RealTwainDefault. GetDefineItem reaches its definition through
                    ' FunctionInfo.RealTwainDefault instead.
                    strData = objScan.ScanFunction.RealTwainDefault.PanelLockTimeOut
                Case CConst.TypeAdminSetting.ctlCompressMono
                    strData = objScan.CompressMono
                Case CConst.TypeAdminSetting.ctlCompressJPEG
                    strData = objScan.CompressJpeg
            End Select
            objScan = Nothing

            Return strData
        End Function


        ''' <summary>
        ''' Sets Visible to True on the matched control only and never hides any control. Unmatched
        ''' values change nothing.
        ''' </summary>
        Public Shared Sub VisibleTargetPanel(ByVal objControl As Control, _
                                             ByVal enmType As CConst.TypeAdminSetting)
            Dim objMyPanel As MfpScannerSetting = CScannerSetting.GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlTwainLockTime
                    objMyPanel.ctlTwainLockTime.Visible = True
                Case CConst.TypeAdminSetting.ctlCompressMono
                    objMyPanel.ctlCompressMono.Visible = True
                Case CConst.TypeAdminSetting.ctlCompressJPEG
                    objMyPanel.ctlCompressJPEG.Visible = True
            End Select
            objMyPanel = Nothing
        End Sub


        ''' <summary>
        ''' Delegates the copy from the controls into the setting object to the panel's own
        ''' GUIToObject, passing the caller's reference on.
        ''' </summary>
        Public Shared Sub GUIToObject(ByVal objControl As Control, _
                                      ByRef objDeviceAdminSetting As CDeviceAdminSetting)

            CScannerSetting.GetControlType(objControl).GUIToObject(objDeviceAdminSetting)

        End Sub

        ''' <summary>
        ''' Initialises all three controls, each with its definition item from GetDefineItem, the
        ''' shared ToolTip1 and the given parameter info.
        ''' </summary>
        Public Shared Sub InitControl(ByVal objControl As Control, _
                                      ByVal objParameterInfo As CParameterInfo)
            Dim objMyPanel As MfpScannerSetting = CScannerSetting.GetControlType(objControl)

            ' The lock time is a text field limited to the OnlyNumeric input type, with the same
            ' False and True flags as the online support text fields.
            CType(objMyPanel.ctlTwainLockTime, UCtlAdminText).InitControl( _
                    CScannerSetting.GetDefineItem(CConst.TypeAdminSetting.ctlTwainLockTime), _
                      GUI.UserComponent.PsaInputText.ControlType.OnlyNumeric, _
                      objMyPanel.ToolTip1, objParameterInfo, False, True)

            ' The combos take their choices from CAdmin item lists instead of an input type, plus
            ' a single True flag.
            CType(objMyPanel.ctlCompressMono, UCtlAdminCombo).InitControl( _
                    CScannerSetting.GetDefineItem(CConst.TypeAdminSetting.ctlCompressMono), _
                    CAdmin.GetCompressMonoItemList, objMyPanel.ToolTip1, objParameterInfo, True)

            CType(objMyPanel.ctlCompressJPEG, UCtlAdminCombo).InitControl( _
                    CScannerSetting.GetDefineItem(CConst.TypeAdminSetting.ctlCompressJPEG), _
                    CAdmin.GetCompressJpegItemList, objMyPanel.ToolTip1, objParameterInfo, True)

            objMyPanel = Nothing
        End Sub


        ''' <summary>
        ''' Maps each of the three setting types to its definition item in
        ''' DefDevicePermanentSetting_Scan, mirroring the data paths in GetDefaultData. Any other
        ''' value returns Nothing.
        ''' </summary>
        Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As CDefineItem
            Dim defDeviceScan As Define.Objects.DevicePermanentSetting.CScan = _
                                                            DefDevicePermanentSetting_Scan
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlTwainLockTime
                    Return defDeviceScan.FunctionInfo.RealTwainDefault.PanelLockTimeOut
                Case CConst.TypeAdminSetting.ctlCompressMono
                    Return defDeviceScan.CompressMono
                Case CConst.TypeAdminSetting.ctlCompressJPEG
                    Return defDeviceScan.CompressJpeg
                Case Else
                    defDeviceScan = Nothing
                    Return Nothing
            End Select
        End Function

    End Class

End Namespace
