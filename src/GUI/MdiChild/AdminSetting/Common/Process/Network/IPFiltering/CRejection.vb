' Connects the admin-setting type enum to the child controls of an MfpRejectionSetting panel,
' which has one enable check box and five IP address range controls. Callers pass the panel as a
' plain Control together with a TypeAdminSetting value, and each method casts the panel and picks
' the matching child with a Select Case. The methods read a child's stored value or its shown
' text, return the child itself, make it visible, or copy the whole panel into a
' CDeviceAdminSetting. InitControl sets up every child from the filtering definitions and the
' shared ToolTip1. GetDefaultData builds a range's value from the device's original settings
' through that range control's own CreateValueList.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.IPFiltering
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Namespace GUI.MdiChild.AdminSetting.Common.Process.Network.IPFiltering
Public Class CRejection
    ''' <summary>
    ''' CType throws InvalidCastException when the control is not an MfpRejectionSetting, so every
    ''' public method here that touches the panel needs the rejection panel itself and not its
    ''' parent or one of its children.
    ''' </summary>
    Private Shared Function GetControlType(ByVal objControl As System.Windows.Forms.Control) As MfpRejectionSetting
        Return CType(objControl, MfpRejectionSetting)
    End Function
    ''' <summary>
    ''' Returns the selected child's GetValue result. Any enum value other than the enable and the
    ''' five range cases skips the Select and returns an empty string, not Nothing.
    ''' </summary>
    Public Shared Function GetDisplayData(ByVal objControl As System.Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting) As String
        Dim strRet As String = ""
        With GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlIPFilteringRejectionEnable
                strRet = .ctlIPFilteringRejectionEnable.GetValue

            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange1
                    strRet = .ctlIPFilteringRejectionRange1.GetValue
            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange2
                    strRet = .ctlIPFilteringRejectionRange2.GetValue
            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange3
                    strRet = .ctlIPFilteringRejectionRange3.GetValue
            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange4
                    strRet = .ctlIPFilteringRejectionRange4.GetValue
            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange5
                    strRet = .ctlIPFilteringRejectionRange5.GetValue
            End Select
        End With
        Return strRet
    End Function
    ''' <summary>
    ''' Uses the same mapping as GetDisplayData but calls GetText instead of GetValue. Unhandled
    ''' types also give an empty string.
    ''' </summary>
    Public Shared Function GetDisplayValue(ByVal objControl As System.Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting) As String
        Dim strRet As String = ""
        With GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlIPFilteringRejectionEnable
                strRet = .ctlIPFilteringRejectionEnable.GetText

            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange1
                strRet = .ctlIPFilteringRejectionRange1.GetText
            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange2
                strRet = .ctlIPFilteringRejectionRange2.GetText
            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange3
                strRet = .ctlIPFilteringRejectionRange3.GetText
            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange4
                strRet = .ctlIPFilteringRejectionRange4.GetText
            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange5
                strRet = .ctlIPFilteringRejectionRange5.GetText
            End Select
        End With
        Return strRet
    End Function
    ''' <summary>
    ''' Returns the child control that matches enmType. Any other type falls through to Nothing, so
    ''' callers that use the result must handle a null reference.
    ''' </summary>
    Public Shared Function GetControl(ByVal objControl As System.Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting) As System.Windows.Forms.Control
        With GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlIPFilteringRejectionEnable
				Return .ctlIPFilteringRejectionEnable
			Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange1
				Return .ctlIPFilteringRejectionRange1
			Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange2
				Return .ctlIPFilteringRejectionRange2
			Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange3
				Return .ctlIPFilteringRejectionRange3
			Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange4
				Return .ctlIPFilteringRejectionRange4
			Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange5
				Return .ctlIPFilteringRejectionRange5

			End Select
        End With
        Return Nothing
    End Function
    ''' <summary>
    ''' Reads from the original device settings instead of the GUI. objControl is still needed,
    ''' because each range's string comes from the matching range control's CreateValueList. The
    ''' default string therefore depends on how that control lays out a start and end pair.
    ''' </summary>
    Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As CDeviceAdminSetting, ByVal enmType As CConst.TypeAdminSetting, ByVal objControl As System.Windows.Forms.Control) As String
        Dim strRet As String = ""
        Dim objRejectionSetting As MfpRejectionSetting = CType(objControl, MfpRejectionSetting)
        With objOriginalDeviceAdminSetting.NetworkSetting.IPFiltering.Rejection
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlIPFilteringRejectionEnable
                ' The enable default is the ToString of the stored IsEnable, not a value read from
                ' the check box.
                strRet = .IsEnable.ToString

            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange1
                    ' Rejection items are looked up by a string index that matches the range
                    ' number, so Range1 uses "1" and Range5 uses "5". GetItemByIndex is called
                    ' once for the start address and once for the end address.
                    strRet = objRejectionSetting.ctlIPFilteringRejectionRange1.CreateValueList(.GetItemByIndex("1").StartAddress, .GetItemByIndex("1").EndAddress)
            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange2
                    strRet = objRejectionSetting.ctlIPFilteringRejectionRange2.CreateValueList(.GetItemByIndex("2").StartAddress, .GetItemByIndex("2").EndAddress)
            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange3
                    strRet = objRejectionSetting.ctlIPFilteringRejectionRange3.CreateValueList(.GetItemByIndex("3").StartAddress, .GetItemByIndex("3").EndAddress)
            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange4
                    strRet = objRejectionSetting.ctlIPFilteringRejectionRange4.CreateValueList(.GetItemByIndex("4").StartAddress, .GetItemByIndex("4").EndAddress)
            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange5
                    strRet = objRejectionSetting.ctlIPFilteringRejectionRange5.CreateValueList(.GetItemByIndex("5").StartAddress, .GetItemByIndex("5").EndAddress)
            End Select
        End With
        Return strRet
    End Function
    ''' <summary>
    ''' Only sets Visible to True for the chosen child. This method never hides any control, so
    ''' hiding the others is left to the caller.
    ''' </summary>
    Public Shared Sub VisibleTargetPanel(ByVal objControl As System.Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting)
        With GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlIPFilteringRejectionEnable
                .ctlIPFilteringRejectionEnable.Visible = True

            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange1
                    .ctlIPFilteringRejectionRange1.Visible = True
            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange2
                    .ctlIPFilteringRejectionRange2.Visible = True
            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange3
                    .ctlIPFilteringRejectionRange3.Visible = True
            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange4
                    .ctlIPFilteringRejectionRange4.Visible = True
            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange5
                    .ctlIPFilteringRejectionRange5.Visible = True
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Hands the whole panel's values to the control's own GUIToObject. The setting object passed
    ''' ByRef goes on as it is and is not looked at here.
    ''' </summary>
    Public Shared Sub GUIToObject(ByVal objControl As System.Windows.Forms.Control, ByRef objDeviceAdminSetting As CDeviceAdminSetting)
        GetControlType(objControl).GUIToObject(objDeviceAdminSetting)
    End Sub
    ''' <summary>
    ''' Sets up all six children in one call, whatever setting type the caller is working with.
    ''' Every child gets the same objParameterInfo and the panel's ToolTip1.
    ''' </summary>
    Public Shared Sub InitControl(ByVal objControl As System.Windows.Forms.Control, ByVal objParameterInfo As CParameterInfo)
        With GetControlType(objControl)
            ' The enable check box takes its on and off captions from the parameter info instead
            ' of from a definition item.
            Dim objUCtlAdminCheck As UCtlAdminCheck = .ctlIPFilteringRejectionEnable
            objUCtlAdminCheck.InitControl(objParameterInfo.OnMessage, objParameterInfo.OffMessage, .ToolTip1, objParameterInfo, True)


            ' Each range control gets the start-address definition (blnFrom True), then the
            ' end-address definition (False), and uses the IpAddress input type. GetDefineItem
            ' returns the same pair for every range number, so the five ranges share identical
            ' definitions.
            Dim objAdminRange1 As UCtlAdminIpRangeSetting = .ctlIPFilteringRejectionRange1
            objAdminRange1.InitControl(
                GetDefineItem(CConst.TypeAdminSetting.ctlIPFilteringRejectionRange1, True),
                GetDefineItem(CConst.TypeAdminSetting.ctlIPFilteringRejectionRange1, False),
                PsaInputText.ControlType.IpAddress, .ToolTip1, objParameterInfo, True)
            Dim objAdminRange2 As UCtlAdminIpRangeSetting = .ctlIPFilteringRejectionRange2
            objAdminRange2.InitControl(
                GetDefineItem(CConst.TypeAdminSetting.ctlIPFilteringRejectionRange2, True),
                GetDefineItem(CConst.TypeAdminSetting.ctlIPFilteringRejectionRange2, False),
                PsaInputText.ControlType.IpAddress, .ToolTip1, objParameterInfo, True)
            Dim objAdminRange3 As UCtlAdminIpRangeSetting = .ctlIPFilteringRejectionRange3
            objAdminRange3.InitControl(
                GetDefineItem(CConst.TypeAdminSetting.ctlIPFilteringRejectionRange3, True),
                GetDefineItem(CConst.TypeAdminSetting.ctlIPFilteringRejectionRange3, False),
                PsaInputText.ControlType.IpAddress, .ToolTip1, objParameterInfo, True)
            Dim objAdminRange4 As UCtlAdminIpRangeSetting = .ctlIPFilteringRejectionRange4
            objAdminRange4.InitControl(
                GetDefineItem(CConst.TypeAdminSetting.ctlIPFilteringRejectionRange4, True),
                GetDefineItem(CConst.TypeAdminSetting.ctlIPFilteringRejectionRange4, False),
                PsaInputText.ControlType.IpAddress, .ToolTip1, objParameterInfo, True)
            Dim objAdminRange5 As UCtlAdminIpRangeSetting = .ctlIPFilteringRejectionRange5
            objAdminRange5.InitControl(
                GetDefineItem(CConst.TypeAdminSetting.ctlIPFilteringRejectionRange5, True),
                GetDefineItem(CConst.TypeAdminSetting.ctlIPFilteringRejectionRange5, False),
                PsaInputText.ControlType.IpAddress, .ToolTip1, objParameterInfo, True)

        End With
    End Sub
    ''' <summary>
    ''' Looks up definition items in DefDeviceInfoDetail_Filtering.Rejection. blnFrom only matters
    ''' for the range cases, and the enable case ignores it.
    ''' </summary>
    Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting, Optional ByVal blnFrom As Boolean = True) As Define.Objects.Defines.Parameter.CDefineItem
        With DefDeviceInfoDetail_Filtering.Rejection
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlIPFilteringRejectionEnable
                Return .Enable

            ' All five range types fall into one case because the definitions hold a single
            ' AddressRange entry, not one entry per range.
            Case CConst.TypeAdminSetting.ctlIPFilteringRejectionRange1, _
                     CConst.TypeAdminSetting.ctlIPFilteringRejectionRange2, _
                     CConst.TypeAdminSetting.ctlIPFilteringRejectionRange3, _
                     CConst.TypeAdminSetting.ctlIPFilteringRejectionRange4, _
                     CConst.TypeAdminSetting.ctlIPFilteringRejectionRange5
                    ' For example, GetDefineItem(ctlIPFilteringRejectionRange3, False) skips this
                    ' branch and returns AddressRange.EndAddress, exactly as it would for Range1.
                    If blnFrom = True Then
                        Return .AddressRangeList.AddressRange.StartAddress
                    Else
                        Return .AddressRangeList.AddressRange.EndAddress
                    End If
            End Select
        End With
        ' Reached only for types that are neither the enable nor a range.
        Return Nothing
    End Function
End Class
End Namespace
