' Checks the general TCP/IP setting against a definition object of the same shape, covering the
' enable flag, the address block and the DNS block. Each rejected field adds an error to the
' shared Validater.ErrorLists, which is cleared at entry. The three lists follow one pattern. A
' Nothing list counts as size "0". Otherwise the element count is checked against ArraySize first,
' and elements are checked one by one only if that passes. Per-element failures set
' Validater.ErrorArrayPoint to the element's zero-based position before the error is recorded.
Option Explicit On

Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail

Namespace Define.Valid.DeviceInfoDetail
Public Class TcpipGeneral
    Inherits Check.CommonCheck

    ''' <summary>
    ''' TcpipGeneral Valid
    ''' </summary>
    ''' <param name="objCheckObject">Ë®≠ÂÆö„Åó„Åü„ÅÑÂÄ§„ÇíÊåÅ„Å£„ÅüÂÄ§„Ç™„Éñ„Ç∏„Çß„ÇØ„Éà</param>
    ''' <param name="objDefObject">„Éá„Éï„Ç©„É´„ÉàÂÄ§„ÇíÊåÅ„Å£„ÅüÂÄ§„Ç™„Éñ„Ç∏„Çß„ÇØ„Éà</param>
    ''' <returns>Valid OK:True NG:False</returns>
    ''' <remarks>ÂÄ§„ÅåÊ≠£„Åó„ÅÑÂ†¥Âêà„ÅØTrue</remarks>
    Public Shared Function Valids(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CTcpipGeneral, _
                                  ByVal objDefObject As Objects.DeviceInfoDetail.CTcpipGeneral) As Boolean

        'Valid Initialization
        Validater.ErrorLists.Clear()

        ' Every check runs whatever failed before it, so the error list can hold entries from the
        ' address, DNS and list sections together.
        With objCheckObject

            'TCP/IP General
            '‚ë†TCP/IP setting
            If chkDefineItem(.Enable, objDefObject.Enable) = False Then
                setErrorItem(Constant.Fixed.TCPIP_GENERAL.Enable)
            End If

            ' The definition object's Address, each list and each element template are
            ' dereferenced directly, so they must not be Nothing, or these lookups throw.
            With .Address
                '‚ë°IP address
                '‚ë°-1IP address
                '‚ë°-1-1Definition method
                If chkDefineItem(.IpDefinitionMethod, objDefObject.Address.IpDefinitionMethod) = False Then
                    setErrorItem(Constant.Fixed.TCPIP_GENERAL.Address_IpDefinitionMethod)
                End If
                '‚ë°-1-2AutoConfig
                If .AutoConfigList Is Nothing Then
                    '‚ë†ÈÖçÂàó„ÅÆ‰ª∂Êï∞ÊåáÂÆö
                    If chkDefineItem("0", objDefObject.Address.AutoConfigList.ArraySize) = False Then
                        ' A missing list goes through the same size check as an empty one, using
                        ' the literal "0".
                        setErrorItem(Constant.Fixed.TCPIP_GENERAL.Address_AutoConfigList_ArraySize)
                    End If

                Else

                    ' The count is passed as text and checked like any other item; for example,
                    ' three entries become "3".
                    Dim iCount As Integer = .AutoConfigList.Count
                    '‚ë†ÈÖçÂàó„ÅÆ‰ª∂Êï∞ÊåáÂÆö
                    If chkDefineItem(iCount.ToString, objDefObject.Address.AutoConfigList.ArraySize) = False Then
                        setErrorItem(Constant.Fixed.TCPIP_GENERAL.Address_AutoConfigList_ArraySize)
                    Else
                        ' A rejected count records a single ArraySize error and skips every
                        ' element check for this list.
                        For iloop1 As Integer = 0 To .AutoConfigList.Count - 1
                            Dim objtargetobj As Parameter.CAutoConfig : objtargetobj = .AutoConfigList(iloop1)
                            ' Every element is compared with the one AutoConfig template in the
                            ' definition, so all entries share the same Index and Enable rules.
                            If chkDefineItem(objtargetobj.Index, objDefObject.Address.AutoConfigList.AutoConfig.Index) = False Then
                                ' Setting ErrorArrayPoint first means setErrorItem runs while it
                                ' holds this element's position, for example 1 for the second
                                ' entry.
                                Validater.ErrorArrayPoint = iloop1
                                setErrorItem(Constant.Fixed.TCPIP_GENERAL.Address_AutoConfigList_AutoConfig_Index)
                            End If
                            If chkDefineItem(objtargetobj.Enable, objDefObject.Address.AutoConfigList.AutoConfig.Enable) = False Then
                                Validater.ErrorArrayPoint = iloop1
                                setErrorItem(Constant.Fixed.TCPIP_GENERAL.Address_AutoConfigList_AutoConfig_Enable)
                            End If
                            objtargetobj = Nothing
                        Next
                    End If
                End If
                '‚ë°-2IP address
                If chkDefineItem(.IpAddress, objDefObject.Address.IpAddress) = False Then
                    ' IpAddress, Subnetmask and Gateway are checked whatever IpDefinitionMethod
                    ' holds, because nothing in the address block is gated on it.
                    setErrorItem(Constant.Fixed.TCPIP_GENERAL.Address_IpAddress)
                End If
                '‚ë°-3Subnet mask
                If chkDefineItem(.Subnetmask, objDefObject.Address.Subnetmask) = False Then
                    setErrorItem(Constant.Fixed.TCPIP_GENERAL.Address_Subnetmask)
                End If
                '‚ë°-4Default gateway
                If chkDefineItem(.Gateway, objDefObject.Address.Gateway) = False Then
                    setErrorItem(Constant.Fixed.TCPIP_GENERAL.Address_Gateway)
                End If
            End With
            '‚ë°DNS
            With .Dns
                '‚ë°-5Host name
                If chkDefineItem(.HostName, objDefObject.Dns.HostName) = False Then
                    ' The DNS fields are checked independently. None is skipped because of the
                    ' auto-obtain or dynamic DNS values.
                    setErrorItem(Constant.Fixed.TCPIP_GENERAL.Dns_HostName)
                End If
                '‚ë°-6Default domain name
                If chkDefineItem(.DomainName, objDefObject.Dns.DomainName) = False Then
                    setErrorItem(Constant.Fixed.TCPIP_GENERAL.Dns_DomainName)
                End If
                '‚ë°-7DNS Domain name obtain method
                If chkDefineItem(.DnsDomainAutoObtain, objDefObject.Dns.DnsDomainAutoObtain) = False Then
                    setErrorItem(Constant.Fixed.TCPIP_GENERAL.Dns_DnsDomainAutoObtain)
                End If
                '‚ë°-8DNS server address obtain method
                If chkDefineItem(.DnsServerAutoObtain, objDefObject.Dns.DnsServerAutoObtain) = False Then
                    setErrorItem(Constant.Fixed.TCPIP_GENERAL.Dns_DnsServerAutoObtain)
                End If
                '‚ë°-9Use dynamic DNS
                If chkDefineItem(.DynamicDnsSetting, objDefObject.Dns.DynamicDnsSetting) = False Then
                    setErrorItem(Constant.Fixed.TCPIP_GENERAL.Dns_DynamicDnsSetting)
                End If
                '‚ë°-10DNS domain search list
                If .DnsSearchDomainList Is Nothing Then
                    '‚ë†ÈÖçÂàó„ÅÆ‰ª∂Êï∞ÊåáÂÆö
                    If chkDefineItem("0", objDefObject.Dns.DnsSearchDomainList.ArraySize) = False Then
                        setErrorItem(Constant.Fixed.TCPIP_GENERAL.Dns_DnsSearchDomainList_ArraySize)
                    End If
                Else
                    ' This follows the same pattern as AutoConfigList, and each search domain is
                    ' checked only on its DomainName.
                    Dim iCount As Integer = .DnsSearchDomainList.Count
                    '‚ë†ÈÖçÂàó„ÅÆ‰ª∂Êï∞ÊåáÂÆö
                    If chkDefineItem(iCount.ToString, objDefObject.Dns.DnsSearchDomainList.ArraySize) = False Then
                        setErrorItem(Constant.Fixed.TCPIP_GENERAL.Dns_DnsSearchDomainList_ArraySize)
                    Else
                        For iloop1 As Integer = 0 To .DnsSearchDomainList.Count - 1
                            Dim objtargetobj As Parameter.CDnsSearchDomain : objtargetobj = .DnsSearchDomainList(iloop1)
                            'DNSÈÖçÂàó„ÅÆPRIORITY
                            If chkDefineItem(objtargetobj.DomainName, objDefObject.Dns.DnsSearchDomainList.DnsSearchDomain.DomainName) = False Then
                                Validater.ErrorArrayPoint = iloop1
                                setErrorItem(Constant.Fixed.TCPIP_GENERAL.Dns_DnsSearchDomainList_DnsSearchDomain_DomainName)
                            End If
                            objtargetobj = Nothing
                        Next
                    End If
                End If
                '‚ë°-11DNS server list
                If .DNSServerList Is Nothing Then
                    '‚ë†ÈÖçÂàó„ÅÆ‰ª∂Êï∞ÊåáÂÆö
                    If chkDefineItem("0", objDefObject.Dns.ServerList.ArraySize) = False Then
                        ' On the data side the list is named DNSServerList, while the definition
                        ' uses ServerList with a Server element template.
                        setErrorItem(Constant.Fixed.TCPIP_GENERAL.Dns_ServerList_ArraySize)
                    End If
                Else
                    Dim iCount As Integer = .DNSServerList.Count
                    '‚ë†ÈÖçÂàó„ÅÆ‰ª∂Êï∞ÊåáÂÆö
                    If chkDefineItem(iCount.ToString, objDefObject.Dns.ServerList.ArraySize) = False Then
                        setErrorItem(Constant.Fixed.TCPIP_GENERAL.Dns_ServerList_ArraySize)
                    Else
                        For iloop1 As Integer = 0 To .DNSServerList.Count - 1
                            Dim objtargetobj As Parameter.CDnsServer : objtargetobj = .DNSServerList(iloop1)
                            'DNSÈÖçÂàó„ÅÆPRIORITY
                            If chkDefineItem(objtargetobj.Priority, objDefObject.Dns.ServerList.Server.Priority) = False Then
                                ' Priority and IpAddress are checked separately, so one bad server
                                ' can add two errors tagged with the same index.
                                Validater.ErrorArrayPoint = iloop1
                                setErrorItem(Constant.Fixed.TCPIP_GENERAL.Dns_ServerList_Server_Priority)
                            End If
                            If chkDefineItem(objtargetobj.IpAddress, objDefObject.Dns.ServerList.Server.IpAddress) = False Then
                                Validater.ErrorArrayPoint = iloop1
                                setErrorItem(Constant.Fixed.TCPIP_GENERAL.Dns_ServerList_Server_IpAddress)
                            End If
                            objtargetobj = Nothing
                        Next
                    End If
                End If
            End With

            'chkDefineKey„ÇíÂüã„ÇÅ„Çã
        End With

        ' The result is True only if no check since the Clear at entry recorded an error.
        If Validater.ErrorLists.Count > 0 Then
            Return False
        End If
        Return True

    End Function

End Class

End Namespace
