' Maps each DNS admin-setting type to the matching child input of an MfpDnsSetting user control,
' so shared admin-setting code can read, show, default, initialize and save DNS fields without
' knowing that control's layout. Every public method casts the passed control and then switches on
' the setting type. GetDisplayData and GetDisplayValue read the child's value or text, GetControl
' returns the child, GetDefaultData reads the matching value from a device admin setting, and
' VisibleTargetPanel shows the child. InitControl feeds each child its definition items from
' GetDefineItem. The domain-name and search-domain types have no child of their own; their data
' travels through the host-name control.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl
Imports DRADEVIO.bt.psa.v2.DataObject.Device


Namespace GUI.MdiChild.AdminSetting.Common.Process.Network
    ''' <summary>
    ''' Holds only shared members and no state of its own; the passed control carries all data
    ''' between calls.
    ''' </summary>
    Public Class CDnsSetting
#Region "Convert Type"

        ''' <summary>Convert control to MfpDnsSetting</summary>
        Private Shared Function GetControlType(ByVal objControl As System.Windows.Forms.Control) As MfpDnsSetting
            ' CType throws InvalidCastException when the control is not an MfpDnsSetting. A
            ' Nothing argument comes back as Nothing, so callers then fail at the first member
            ' access.
            Return CType(objControl, MfpDnsSetting)
        End Function

#End Region

#Region "Get Data / Value / Control"

        ''' <summary>
        ''' Returns the child's GetValue result for the given type. Unmatched types, including
        ''' domain name and the three search domains, leave the empty string. Pairs with
        ''' GetDisplayValue, which reads GetText from the same child.
        ''' </summary>
        Public Shared Function GetDisplayData(ByVal objControl As System.Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting) As String
            Dim strReturn As String = ""
            Dim ctlSetting As MfpDnsSetting = GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlDnsHostName
                    strReturn = ctlSetting.ctlDnsHostName.GetValue()
                Case CConst.TypeAdminSetting.ctlDnsDomainAutoObtain
                    strReturn = ctlSetting.ctlDnsDomainAutoObtain.GetValue()
                ' Domain name and search domains are edited inside ctlDnsHostName, so these types
                ' yield the empty string here and do nothing in the sibling methods.
                Case CConst.TypeAdminSetting.ctlDnsDomainName

                Case CConst.TypeAdminSetting.ctlDnsSearchDomainName1

                Case CConst.TypeAdminSetting.ctlDnsSearchDomainName2

                Case CConst.TypeAdminSetting.ctlDnsSearchDomainName3

                Case CConst.TypeAdminSetting.ctlDnsServerAutoObtain
                    strReturn = ctlSetting.ctlDnsServerAutoObtain.GetValue()
                Case CConst.TypeAdminSetting.ctlDNSServerSetting1
                    strReturn = ctlSetting.ctlDNSServerSetting1.GetValue()
                Case CConst.TypeAdminSetting.ctlDNSServerSetting2
                    strReturn = ctlSetting.ctlDNSServerSetting2.GetValue()
                Case CConst.TypeAdminSetting.ctlDNSServerSetting3
                    strReturn = ctlSetting.ctlDNSServerSetting3.GetValue()
                Case CConst.TypeAdminSetting.ctlDynamicDnsSetting
                    strReturn = ctlSetting.ctlDynamicDnsSetting.GetValue()
            End Select
            ' Only drops the local reference; the control itself is not changed.
            ctlSetting = Nothing
            Return strReturn
        End Function

        ''' <summary>
        ''' Same mapping as GetDisplayData, but returns each child's GetText instead of GetValue.
        ''' Unmatched types, including domain name and search domains, give the empty string.
        ''' </summary>
        Public Shared Function GetDisplayValue(ByVal objControl As System.Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting) As String
            Dim strReturn As String = ""
            Dim ctlSetting As MfpDnsSetting = GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlDnsHostName
                    strReturn = ctlSetting.ctlDnsHostName.GetText()
                Case CConst.TypeAdminSetting.ctlDnsDomainAutoObtain
                    strReturn = ctlSetting.ctlDnsDomainAutoObtain.GetText()
                Case CConst.TypeAdminSetting.ctlDnsDomainName

                Case CConst.TypeAdminSetting.ctlDnsSearchDomainName1

                Case CConst.TypeAdminSetting.ctlDnsSearchDomainName2

                Case CConst.TypeAdminSetting.ctlDnsSearchDomainName3

                Case CConst.TypeAdminSetting.ctlDnsServerAutoObtain
                    strReturn = ctlSetting.ctlDnsServerAutoObtain.GetText()
                Case CConst.TypeAdminSetting.ctlDNSServerSetting1
                    strReturn = ctlSetting.ctlDNSServerSetting1.GetText()
                Case CConst.TypeAdminSetting.ctlDNSServerSetting2
                    strReturn = ctlSetting.ctlDNSServerSetting2.GetText()
                Case CConst.TypeAdminSetting.ctlDNSServerSetting3
                    strReturn = ctlSetting.ctlDNSServerSetting3.GetText()
                Case CConst.TypeAdminSetting.ctlDynamicDnsSetting
                    strReturn = ctlSetting.ctlDynamicDnsSetting.GetText()
            End Select
            ctlSetting = Nothing
            Return strReturn
        End Function

        ''' <summary>
        ''' Returns the child control for the type. Domain name, the search domains and any other
        ''' type fall through to Nothing, so callers must check the result before using it.
        ''' </summary>
        Public Shared Function GetControl(ByVal objControl As System.Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting) As System.Windows.Forms.Control
            Dim ctlSetting As MfpDnsSetting = GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlDnsHostName
                    Return ctlSetting.ctlDnsHostName
                Case CConst.TypeAdminSetting.ctlDnsDomainAutoObtain
                    Return ctlSetting.ctlDnsDomainAutoObtain
                Case CConst.TypeAdminSetting.ctlDnsDomainName

                Case CConst.TypeAdminSetting.ctlDnsSearchDomainName1

                Case CConst.TypeAdminSetting.ctlDnsSearchDomainName2

                Case CConst.TypeAdminSetting.ctlDnsSearchDomainName3

                Case CConst.TypeAdminSetting.ctlDnsServerAutoObtain
                    Return ctlSetting.ctlDnsServerAutoObtain
                Case CConst.TypeAdminSetting.ctlDNSServerSetting1
                    Return ctlSetting.ctlDNSServerSetting1
                Case CConst.TypeAdminSetting.ctlDNSServerSetting2
                    Return ctlSetting.ctlDNSServerSetting2
                Case CConst.TypeAdminSetting.ctlDNSServerSetting3
                    Return ctlSetting.ctlDNSServerSetting3
                Case CConst.TypeAdminSetting.ctlDynamicDnsSetting
                    Return ctlSetting.ctlDynamicDnsSetting
            End Select
            ctlSetting = Nothing
            Return Nothing
        End Function

        ''' <summary>
        ''' Reads the value for the type from the Dns part of the given device admin setting rather
        ''' than from the GUI. Server and search-domain entries are taken by position: setting 1
        ''' reads index 0 and setting 3 reads index 2, so the lists are expected to hold at least
        ''' three entries.
        ''' </summary>
        Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting, ByVal enmType As CConst.TypeAdminSetting, ByVal objControl As System.Windows.Forms.Control) As String
            Dim strReturn As String = ""
            ' Member access throws NullReferenceException if the admin setting, its
            ' NetworkSetting, TcpipGeneral or Dns is Nothing, whatever type is requested.
            Dim data As DataObject.Device.AdminSetting.Network.Parameter.CDns = objOriginalDeviceAdminSetting.NetworkSetting.TcpipGeneral.Dns
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlDnsHostName
                    ' The host-name child combines host, domain and the first three search domains
                    ' into one string through CreateValueList, which is why the domain cases below
                    ' are left empty.
                    strReturn = GetControlType(objControl).ctlDnsHostName.CreateValueList(data.HostName, data.DomainName, data.DnsSearchDomainList.Item(0).DomainName, data.DnsSearchDomainList.Item(1).DomainName, data.DnsSearchDomainList.Item(2).DomainName)
                Case CConst.TypeAdminSetting.ctlDnsDomainAutoObtain
                    ' Flag values are returned as their ToString text so every case fits the
                    ' String return type.
                    strReturn = data.IsDnsDomainAutoObtain.ToString()
                Case CConst.TypeAdminSetting.ctlDnsDomainName

                Case CConst.TypeAdminSetting.ctlDnsSearchDomainName1

                Case CConst.TypeAdminSetting.ctlDnsSearchDomainName2

                Case CConst.TypeAdminSetting.ctlDnsSearchDomainName3

                Case CConst.TypeAdminSetting.ctlDnsServerAutoObtain
                    strReturn = data.IsDnsServerAutoObtain.ToString()
                Case CConst.TypeAdminSetting.ctlDNSServerSetting1
                    strReturn = data.DNSServerList.Item(0).IpAddress
                Case CConst.TypeAdminSetting.ctlDNSServerSetting2
                    strReturn = data.DNSServerList.Item(1).IpAddress
                Case CConst.TypeAdminSetting.ctlDNSServerSetting3
                    strReturn = data.DNSServerList.Item(2).IpAddress
                Case CConst.TypeAdminSetting.ctlDynamicDnsSetting
                    strReturn = data.IsDynamicDnsSetting.ToString()
            End Select
            data = Nothing
            Return strReturn
        End Function

        ''' <summary>
        ''' Only sets the matching child visible and never hides anything, so hiding other children
        ''' is left to the caller. Domain and search-domain types change nothing.
        ''' </summary>
        Public Shared Sub VisibleTargetPanel(ByVal objControl As System.Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting)
            Dim ctlSetting As MfpDnsSetting = GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlDnsHostName
                    ctlSetting.ctlDnsHostName.Visible = True
                Case CConst.TypeAdminSetting.ctlDnsDomainAutoObtain
                    ctlSetting.ctlDnsDomainAutoObtain.Visible = True
                Case CConst.TypeAdminSetting.ctlDnsDomainName

                Case CConst.TypeAdminSetting.ctlDnsSearchDomainName1

                Case CConst.TypeAdminSetting.ctlDnsSearchDomainName2

                Case CConst.TypeAdminSetting.ctlDnsSearchDomainName3

                Case CConst.TypeAdminSetting.ctlDnsServerAutoObtain
                    ctlSetting.ctlDnsServerAutoObtain.Visible = True
                Case CConst.TypeAdminSetting.ctlDNSServerSetting1
                    ctlSetting.ctlDNSServerSetting1.Visible = True
                Case CConst.TypeAdminSetting.ctlDNSServerSetting2
                    ctlSetting.ctlDNSServerSetting2.Visible = True
                Case CConst.TypeAdminSetting.ctlDNSServerSetting3
                    ctlSetting.ctlDNSServerSetting3.Visible = True
                Case CConst.TypeAdminSetting.ctlDynamicDnsSetting
                    ctlSetting.ctlDynamicDnsSetting.Visible = True
            End Select
            ctlSetting = Nothing
        End Sub

#End Region

#Region "GUI To Object"

        ''' <summary>
        ''' Ignores any setting type and delegates entirely to the control's own GUIToObject, which
        ''' receives the caller's setting object by reference.
        ''' </summary>
        Public Shared Sub GUIToObject(ByVal objControl As System.Windows.Forms.Control, ByRef objDeviceAdminSetting As CDeviceAdminSetting)
            GetControlType(objControl).GUIToObject(objDeviceAdminSetting)
        End Sub

#End Region

#Region "Initialize Screen"

        ''' <summary>
        ''' Sets up every child in one pass; all of them share the control's ToolTip1 and the same
        ''' parameter info. The host-name child receives five definition items (host, domain, search
        ''' domains 1 to 3) because it edits all of them.
        ''' </summary>
        Public Shared Sub InitControl(ByVal objControl As System.Windows.Forms.Control, ByVal objParameterInfo As CParameterInfo)
            Dim ctlSetting As MfpDnsSetting = GetControlType(objControl)
            ctlSetting.ctlDnsHostName.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlDnsHostName), GetDefineItem(CConst.TypeAdminSetting.ctlDnsDomainName), GetDefineItem(CConst.TypeAdminSetting.ctlDnsSearchDomainName1), _
                    GetDefineItem(CConst.TypeAdminSetting.ctlDnsSearchDomainName2), GetDefineItem(CConst.TypeAdminSetting.ctlDnsSearchDomainName3), ctlSetting.ToolTip1, objParameterInfo, True)
            ' The three on/off children get the manage-on and manage-off messages from the
            ' parameter info instead of a definition item.
            ctlSetting.ctlDnsDomainAutoObtain.InitControl(objParameterInfo.ManageOnMessage, objParameterInfo.ManageOffMessage, ctlSetting.ToolTip1, objParameterInfo, True)
            ctlSetting.ctlDnsServerAutoObtain.InitControl(objParameterInfo.ManageOnMessage, objParameterInfo.ManageOffMessage, ctlSetting.ToolTip1, objParameterInfo, True)
            ' The server fields use the IpAddress input type. Each gets its own GetDefineItem
            ' call, though GetDefineItem returns the same server definition for all three.
            ctlSetting.ctlDNSServerSetting1.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlDNSServerSetting1), GUI.UserComponent.PsaInputText.ControlType.IpAddress, ctlSetting.ToolTip1, objParameterInfo, False, True)
            ctlSetting.ctlDNSServerSetting2.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlDNSServerSetting2), GUI.UserComponent.PsaInputText.ControlType.IpAddress, ctlSetting.ToolTip1, objParameterInfo, False, True)
            ctlSetting.ctlDNSServerSetting3.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlDNSServerSetting3), GUI.UserComponent.PsaInputText.ControlType.IpAddress, ctlSetting.ToolTip1, objParameterInfo, False, True)
            ctlSetting.ctlDynamicDnsSetting.InitControl(objParameterInfo.ManageOnMessage, objParameterInfo.ManageOffMessage, ctlSetting.ToolTip1, objParameterInfo, True)
            ctlSetting = Nothing
        End Sub

#End Region

#Region "Get Define Info"

        ''' <summary>
        ''' Looks up the definition item for a type in Validater's Dns definition. The three
        ''' search-domain types share one DomainName definition and the three server types share one
        ''' IpAddress definition, so every slot gets the same rules. For example,
        ''' ctlDNSServerSetting2 and ctlDNSServerSetting3 both return ServerList.Server.IpAddress.
        ''' </summary>
        Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As CDefineItem
            Dim objDefine As Objects.DeviceInfoDetail.Parameter.TcpipGeneral.CDns = Validater.DefDeviceInfoDetail_TcpipGeneral.Dns
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlDnsHostName
                    Return objDefine.HostName
                Case CConst.TypeAdminSetting.ctlDnsDomainAutoObtain
                    Return objDefine.DnsDomainAutoObtain
                Case CConst.TypeAdminSetting.ctlDnsDomainName
                    Return objDefine.DomainName
                Case CConst.TypeAdminSetting.ctlDnsSearchDomainName1
                    Return objDefine.DnsSearchDomainList.DnsSearchDomain.DomainName
                Case CConst.TypeAdminSetting.ctlDnsSearchDomainName2
                    Return objDefine.DnsSearchDomainList.DnsSearchDomain.DomainName
                Case CConst.TypeAdminSetting.ctlDnsSearchDomainName3
                    Return objDefine.DnsSearchDomainList.DnsSearchDomain.DomainName
                Case CConst.TypeAdminSetting.ctlDnsServerAutoObtain
                    Return objDefine.DnsServerAutoObtain
                Case CConst.TypeAdminSetting.ctlDNSServerSetting1
                    Return objDefine.ServerList.Server.IpAddress
                Case CConst.TypeAdminSetting.ctlDNSServerSetting2
                    Return objDefine.ServerList.Server.IpAddress
                Case CConst.TypeAdminSetting.ctlDNSServerSetting3
                    Return objDefine.ServerList.Server.IpAddress
                Case CConst.TypeAdminSetting.ctlDynamicDnsSetting
                    Return objDefine.DynamicDnsSetting
                ' Unknown types return Nothing. InitControl only asks for listed types, so it
                ' never receives Nothing from this method.
                Case Else
                    objDefine = Nothing
                    Return Nothing
            End Select
        End Function
#End Region

    End Class
End Namespace
