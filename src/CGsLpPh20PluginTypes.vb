''' <summary>
''' Types the whole plug-in shares.
''' </summary>
Public Class CGsLpPh20PluginTypes

    ''' <summary>
    ''' The kind of a node in the function tree. The values run from 0 in the order of the tree's
    ''' item table (CParameterInfo.FunctionValueArray and the TreeItem constants); AdminAll, which
    ''' no node has, stands for every admin item at once.
    ''' </summary>
    Public Enum FunctionTreeNodeType
        DeviceInfoRootType
        DeviceSystemType
        DeviceCounterType
        AuthRootType
        AuthAccountType
        AuthUserType
        AddressRootType
        AddressSpeedDialType
        AddressGroupType
        AddressProgramType
        AddressTitleType
        AddressTextType
        AddressPrefixSuffixType
        BoxRootType
        AdminRootType
        AdminOnLineSupportType
        AdminScanType
        AdminFaxRootType
        AdminFaxMultiLineType
        AdminSecurityRootType
        AdminPowerManageRootType
        AdminSleepSettingType
        AdminWeeklySettingType
        AdminOperatingDaySettingType
        AdminNetworkRootType
        AdminDnsType
        AdminRawType
        AdminIpFilterRootType
        AdminIpFilterAdmissionType
        AdminIpFilterRejectionType
        AdminNetWareType
        AdminIppType
        AdminFtpType
        AdminSnmpType
        AdminSmbType
        AdminAppleTalkType
        AdminBonjourType
        AdminLdapType
        AdminLdapServer1Type
        AdminLdapServer2Type
        AdminLdapServer3Type
        AdminLdapServer4Type
        AdminLdapServer5Type
        AdminEMailSmtpType
        AdminEMailPopType
        AdminTcpSocketType
        AdminTimeCompensationType
        AdminAll
    End Enum

    ''' <summary>
    ''' Constants of the plug-in's types.
    ''' </summary>
    Public NotInheritable Class TypeConst
        Private Sub New()
        End Sub
    End Class

End Class
