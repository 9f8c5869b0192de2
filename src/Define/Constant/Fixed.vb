' Defines one class of nested enumerations that give a numeric constant to each settings field,
' grouped by the kind of settings they belong to. No member sets an explicit value, so every enum
' is Integer-based and numbers its members from 0 upward in declaration order. Moving, inserting
' or deleting a member therefore renumbers every member after it in that enum. CATEGORY names 23
' groups, and each of those has a nested enum of the same name further down. GROUP_ABBR, ABBR, the
' AUTH_ and TRACK_ enums, PROGRAM_KEY and ERR_STATUS have no CATEGORY entry. Many enums repeat
' member names with different numbers, so a value only has meaning inside its own enum.
Namespace Define.Constant

    ''' <summary>
    ''' Fixed declares no fields or methods, only nested enums, so its sole role is as a qualifier,
    ''' as in Fixed.SCAN.CompressJpeg or Fixed.CATEGORY.NTP.
    ''' </summary>
    Public Class Fixed

        ''' <summary>
        ''' Values run from SYSTEM = 0 to TCP_SOCKET = 22, for example FAX = 4. This order differs
        ''' from the order in which the matching enums are declared below: the SYSTEM enum, valued 0
        ''' here, is declared near the end of the class. A CATEGORY value therefore tells nothing
        ''' about where its enum sits.
        ''' </summary>
        Public Enum CATEGORY

            ''' <summary>
            ''' An unassigned CATEGORY variable holds 0, which is SYSTEM, so a default value cannot
            ''' be told apart from a deliberate SYSTEM.
            ''' </summary>
            SYSTEM

            ADMIN

            DATE_TIME

            SCAN

            FAX

            POWER

            WEEKLY_TIMER

            WORKING_DAY_SETTING

            MAIL_SEND

            NTP

            TCPIP_GENERAL

            ROW_PORT

            FILTERING

            NETWARE

            IPP

            FTP_CLIENT

            SNMP

            WINDOWS_NETWORK

            APPLE_TALK

            LDAP

            MAIL_RECEIVE

            BONJOUR

            TCP_SOCKET

        End Enum

        ''' <summary>
        ''' Five members valued 0 to 4. AbbrNoList_ArraySize (3) comes directly before
        ''' AbbrNoList_AbbrNo (4), and each _ArraySize member in this class is likewise placed just
        ''' before the fields of its own list.
        ''' </summary>
        Public Enum GROUP_ABBR

            GroupAbbrNo

            Name

            SendGroup

            AbbrNoList_ArraySize

            AbbrNoList_AbbrNo

        End Enum

        ' 書式:記載（定数名、Xpath、前クラス項目順(XXX_Info)、ABBR含め複数回登場の場合は_0か_1を付与）

        Public Enum ABBR

            ''' <summary>
            ''' AbbrNo = 0, and the SendConfiguration_ and FaxConfiguration_ members (4 to 62)
            ''' reappear with the same names and the same order at the end of PROGRAM_KEY, where
            ''' each is exactly 86 higher. For example, SendConfiguration_SendGroup is 4 here and 90
            ''' there. An integer cast between the two enums lands on the wrong member, and adding
            ''' or removing a member ahead of either block changes that offset.
            ''' </summary>
            AbbrNo

            Name

            SearchKey

            WellUse

            SendConfiguration_SendGroup

            SendConfiguration_NotificationMode_Notification

            SendConfiguration_NotificationMode_EmailMode_ToInfo

            SendConfiguration_EmailInfo_SubjectNo

            SendConfiguration_EmailInfo_ContentsNo

            SendConfiguration_AddressInfo_SendMode

            SendConfiguration_AddressInfo_EmailMode_ToInfo

            SendConfiguration_AddressInfo_FtpServerMode_User

            SendConfiguration_AddressInfo_FtpServerMode_Password

            SendConfiguration_AddressInfo_FtpServerMode_Folder

            SendConfiguration_AddressInfo_FtpServerMode_Address

            SendConfiguration_AddressInfo_FtpServerMode_PortNo

            SendConfiguration_AddressInfo_FtpServerMode_Proxy

            SendConfiguration_AddressInfo_FtpServerMode_Anonymous

            SendConfiguration_AddressInfo_FtpServerMode_Passive

            SendConfiguration_AddressInfo_SmbMode_Host

            SendConfiguration_AddressInfo_SmbMode_User

            SendConfiguration_AddressInfo_SmbMode_Password

            SendConfiguration_AddressInfo_SmbMode_Folder

            SendConfiguration_AddressInfo_BoxMode_Name

            SendConfiguration_AddressInfo_BoxMode_BoxID

            SendConfiguration_AddressInfo_FaxMode_PhoneNumber

            SendConfiguration_AddressInfo_IfaxMode_ToInfo

            SendConfiguration_AddressInfo_AbbrNo

            SendConfiguration_AddressInfo_GroupAbbrNo

            ''' <summary>
            ''' The FaxConfiguration_ block starts at 29, right after
            ''' SendConfiguration_AddressInfo_GroupAbbrNo = 28, so the two blocks are numbered as
            ''' one continuous run.
            ''' </summary>
            FaxConfiguration_FaxCommonMode_FaxCapability

            FaxConfiguration_FaxCommonMode_CommLine_AutoInfo

            FaxConfiguration_FaxCommonMode_CommLine_Line

            FaxConfiguration_FaxCommonMode_Overseas

            FaxConfiguration_FaxCommonMode_Ecm

            FaxConfiguration_FaxCommonMode_V34Modem

            FaxConfiguration_FaxCommonMode_InOutSide_Enable

            FaxConfiguration_FaxCommonMode_InOutSide_Side

            FaxConfiguration_FaxCommonMode_NumberOfOriginal

            FaxConfiguration_FaxCommonMode_Check

            FaxConfiguration_FaxSendMode_QuickSend

            FaxConfiguration_FaxSendMode_PasswordSend

            FaxConfiguration_FaxSendMode_PollingSend

            FaxConfiguration_FaxSendMode_FCode

            FaxConfiguration_FaxSendMode_IdSend

            FaxConfiguration_FaxSendMode_Timer_Enable

            FaxConfiguration_FaxSendMode_Timer_TimeAccessValue_Hour

            FaxConfiguration_FaxSendMode_Timer_TimeAccessValue_Minute

            FaxConfiguration_FaxSendMode_TxSUB

            FaxConfiguration_FaxSendMode_TxPWD

            FaxConfiguration_FaxSendMode_TxSEP

            FaxConfiguration_IfaxMode_Capability_IfaxCapability

            ''' <summary>
            ''' The five Resol members are consecutive plain values 51 to 55, not powers of two, and
            ''' the enum has no Flags attribute. Or-ing them gives an unrelated member: 51 Or 52 =
            ''' 55, which is Resol600_600.
            ''' </summary>
            FaxConfiguration_IfaxMode_Capability_ResolutionCapability_Resol200_100

            FaxConfiguration_IfaxMode_Capability_ResolutionCapability_Resol200_200

            FaxConfiguration_IfaxMode_Capability_ResolutionCapability_Resol300_300

            FaxConfiguration_IfaxMode_Capability_ResolutionCapability_Resol400_400

            FaxConfiguration_IfaxMode_Capability_ResolutionCapability_Resol600_600

            FaxConfiguration_IfaxMode_Capability_PaperCapability_FaxOriginalWidthA4

            FaxConfiguration_IfaxMode_Capability_PaperCapability_FaxOriginalWidthB4

            FaxConfiguration_IfaxMode_Capability_PaperCapability_FaxOriginalWidthA3

            ''' <summary>
            ''' Compression_Mh to Compression_Jbig are 59 to 62; Compression_Jbig is the last ABBR
            ''' member.
            ''' </summary>
            FaxConfiguration_IfaxMode_Capability_Compression_Mh

            FaxConfiguration_IfaxMode_Capability_Compression_Mr

            FaxConfiguration_IfaxMode_Capability_Compression_Mmr

            FaxConfiguration_IfaxMode_Capability_Compression_Jbig

        End Enum

        ''' <summary>
        ''' 71 members numbered 0 to 70. FaxID_ID = 0, so it is also what an unassigned FAX variable
        ''' holds.
        ''' </summary>
        Public Enum FAX

            FaxID_ID

            FaxID_Name

            Information_Tti

            Information_Rti

            CircuitParameter_DialType

            CircuitParameter_ReceiveType

            CircuitParameter_NumberOfReceive

            CircuitParameter_NumberOfReDial

            CircuitParameter_IntervalOfReDial

            CircuitParameter_AutoCircuitChange

            CircuitParameter_OuterTelephone_Sound

            CircuitParameter_OuterTelephone_CallTime

            CircuitParameter_AnsweringDevice

            CircuitParameter_CircuitMonitorSound_Enable

            CircuitParameter_CircuitMonitorSound_Volume

            ''' <summary>
            ''' The SendReceiveMode_ members occupy 15 to 32, and the BoxError pair inside them (29
            ''' and 30) nests one level deeper without a list size of its own.
            ''' </summary>
            SendReceiveMode_SendMode

            SendReceiveMode_ReceiveMode

            SendReceiveMode_OutputTray

            SendReceiveMode_PowerSave

            SendReceiveMode_InchPaper

            SendReceiveMode_PaperSelect_Type

            SendReceiveMode_PaperSelect_SizeCode

            SendReceiveMode_MinimumMagnification

            SendReceiveMode_PageSplit

            SendReceiveMode_FeedTray

            SendReceiveMode_DeleteAfterPolling

            SendReceiveMode_Copies

            SendReceiveMode_Refuse

            SendReceiveMode_DuplexPrint

            SendReceiveMode_BoxError_Over4Digit

            SendReceiveMode_BoxError_UnregisteredBox

            SendReceiveMode_AddressCheckDisplay

            SendReceiveMode_ProhibitMultiSend

            Pbx_Enable

            Pbx_OutlineAccessCode

            ''' <summary>
            ''' The Report_ members are the contiguous run 35 to 45, ending with
            ''' Report_ShowSendResult.
            ''' </summary>
            Report_CommunicationList

            Report_Result

            Report_Sequential

            Report_TimerReserve

            Report_Confidential

            Report_Board

            Report_RelayResult

            Report_RelayAccept

            Report_PcFaxError

            Report_Broadcast

            Report_ShowSendResult

            Function_FCode

            Function_NumberDisplay

            Function_NameDisplay

            Function_Bind

            Forwarding_LineType

            Forwarding_To

            Forwarding_Condition

            DialIn_Enable

            DialIn_FaxNo

            DialIn_TelNo

            DialIn_PcFaxNo

            RemoteOn_Enable

            RemoteOn_No

            MemoryReceive_ReceiveOn

            Resend_Enable

            Resend_KeepTime

            CloseReceive_CloseOn

            CloseReceive_Password

            ''' <summary>
            ''' The MultiLinesSetting_ members reuse the suffixes of earlier members but are
            ''' separate constants. CircuitParameter_DialType is 4 while
            ''' MultiLinesSetting_CircuitParameter_DialType is 64; likewise Function_NumberDisplay
            ''' is 47 and MultiLinesSetting_Function_NumberDisplay is 67.
            ''' </summary>
            MultiLinesSetting_CircuitParameter_DialType

            MultiLinesSetting_CircuitParameter_NumberOfReceive

            MultiLinesSetting_CircuitParameter_CircuitMonitorSound_Enable

            MultiLinesSetting_Function_PcFaxSetting

            MultiLinesSetting_Function_NumberDisplay

            MultiLinesSetting_Function_NameDisplay

            MultiLinesSetting_LineSetting_Line2Setting

        End Enum

        ''' <summary>
        ''' PortInfoList_ArraySize = 0 and the PortInfo fields are 1 to 9. The PrintSetting_ members
        ''' (4 to 9) sit one level deeper inside each element. A value names a field of a PortInfo
        ''' element but not which element, so the element position has to travel alongside it.
        ''' </summary>
        Public Enum ROW_PORT

            PortInfoList_ArraySize

            PortInfoList_PortInfo_Index

            PortInfoList_PortInfo_Enable

            PortInfoList_PortInfo_PortNo

            PortInfoList_PortInfo_PrintSetting_Enable

            PortInfoList_PortInfo_PrintSetting_PrintNumber

            PortInfoList_PortInfo_PrintSetting_Duplex

            PortInfoList_PortInfo_PrintSetting_Staple

            PortInfoList_PortInfo_PrintSetting_Punch

            PortInfoList_PortInfo_PrintSetting_Binding

        End Enum

        ''' <summary>
        ''' Three members, 0 to 2. ADMIN.Name is 0 here, whereas GROUP_ABBR.Name, ABBR.Name and
        ''' PROGRAM_KEY.Name are each 1.
        ''' </summary>
        Public Enum ADMIN

            Name

            InternalTelephone

            Address

        End Enum

        ''' <summary>
        ''' Time_Year to Time_TimeZone2_Minute are 0 to 7 here but 14 to 22 in SYSTEM. SYSTEM also
        ''' has Time_Second, which DATE_TIME lacks, so the two sets differ in length as well as in
        ''' numbering.
        ''' </summary>
        Public Enum DATE_TIME

            Time_Year

            Time_Month

            Time_Day

            Time_Hour

            Time_Minute

            Time_TimeZone2_GmtDirection

            Time_TimeZone2_Hour

            Time_TimeZone2_Minute

            ''' <summary>
            ''' SummerTime_Enable = 8 and SummerTime_Value = 9 follow the time fields.
            ''' </summary>
            SummerTime_Enable

            SummerTime_Value

        End Enum

        ''' <summary>
        ''' The four list sizes sit at 0 (ContentInfo), 4 (SubjectInfo), 8 (PrefixInfo) and 11
        ''' (SuffixInfo). The Prefix and Suffix lists carry only an index and a value, while the
        ''' Content and Subject lists also carry a number and an Entry field.
        ''' </summary>
        Public Enum SCAN

            ContentInfoList_ArraySize

            ContentInfoList_ContentInfo_ContentNo

            ContentInfoList_ContentInfo_Entry

            ContentInfoList_ContentInfo_Content

            SubjectInfoList_ArraySize

            SubjectInfoList_SubjectInfo_SubjectNo

            SubjectInfoList_SubjectInfo_Entry

            SubjectInfoList_SubjectInfo_SubjectTitle

            PrefixInfoList_ArraySize

            PrefixInfoList_PrefixInfo_Index

            PrefixInfoList_PrefixInfo_Prefix

            SuffixInfoList_ArraySize

            SuffixInfoList_SuffixInfo_Index

            SuffixInfoList_SuffixInfo_Suffix

            Function_RealTwainDefault_PanelLockTimeOut

            ''' <summary>
            ''' ScanDefault_SendDetailMode_Email_SubjectNo = 15 and _ContentNo = 16 follow the
            ''' lists, then CompressMono = 17 and CompressJpeg = 18 close the enum.
            ''' </summary>
            ScanDefault_SendDetailMode_Email_SubjectNo

            ScanDefault_SendDetailMode_Email_ContentNo

            CompressMono

            CompressJpeg

        End Enum

        ''' <summary>
        ''' Four members, 0 to 3; SleepMode_Enable (1) and SleepMode_Value (2) form the only nested
        ''' pair.
        ''' </summary>
        Public Enum POWER

            LowPower_Value

            SleepMode_Enable

            SleepMode_Value

            SavePowerKey

        End Enum

        ''' <summary>
        ''' Three separate Enable constants exist here. Enable = 0 is top level,
        ''' WeeklyTimerSettingList_WeeklyTimerSetting_Enable = 2 is per element, and
        ''' LunchTime_Enable = 8 applies to the lunch block. OverTime_Enable = 13 is a fourth,
        ''' paired with OverTime_Password = 14.
        ''' </summary>
        Public Enum WEEKLY_TIMER

            Enable

            WeeklyTimerSettingList_ArraySize

            WeeklyTimerSettingList_WeeklyTimerSetting_Enable

            WeeklyTimerSettingList_WeeklyTimerSetting_Week

            ''' <summary>
            ''' The OnTime and OffTime hour and minute fields per element are 4 to 7. LunchTime
            ''' repeats the same four suffixes as 9 to 12, outside the list.
            ''' </summary>
            WeeklyTimerSettingList_WeeklyTimerSetting_OnTime_Hour

            WeeklyTimerSettingList_WeeklyTimerSetting_OnTime_Minute

            WeeklyTimerSettingList_WeeklyTimerSetting_OffTime_Hour

            WeeklyTimerSettingList_WeeklyTimerSetting_OffTime_Minute

            LunchTime_Enable

            LunchTime_OnTime_Hour

            LunchTime_OnTime_Minute

            LunchTime_OffTime_Hour

            LunchTime_OffTime_Minute

            OverTime_Enable

            OverTime_Password

        End Enum

        ''' <summary>
        ''' Year = 0 and Month = 1 are scalar fields, then WorkingDaySettingList_ArraySize = 2
        ''' precedes the per-day fields Day = 3 and Enable = 4.
        ''' </summary>
        Public Enum WORKING_DAY_SETTING

            Year

            Month

            WorkingDaySettingList_ArraySize

            WorkingDaySettingList_WorkingDay_Day

            WorkingDaySettingList_WorkingDay_Enable

        End Enum

        ''' <summary>
        ''' The member declared between PortNo and ReplyTo still takes a value, 4, so ReplyTo is 5
        ''' and the last member BinaryDivision_DivisionSize is 19.
        ''' </summary>
        Public Enum MAIL_SEND

            Enable

            ScanSending

            ServerAddress

            PortNo

            From

            ReplyTo

            ''' <summary>
            ''' UserSslTsl = 6 and SslTslPortNo = 7 here; MAIL_RECEIVE uses the same two names as 7
            ''' and 8.
            ''' </summary>
            UserSslTsl

            SslTslPortNo

            StatusNotify

            TotalCounterNotify

            ''' <summary>
            ''' The Authentication_ members are 10 to 14; the SmtpAuthSetting fields (12 to 14) nest
            ''' one level below Authentication_Type.
            ''' </summary>
            Authentication_Type

            Authentication_PopBeforeSmtpSetting

            Authentication_SmtpAuthSetting_User

            Authentication_SmtpAuthSetting_Password

            Authentication_SmtpAuthSetting_Realm

            TimeOut

            ServerLimit_Enable

            ServerLimit_LimitSize

            BinaryDivision_Enable

            BinaryDivision_DivisionSize

        End Enum

        ''' <summary>
        ''' PortNo has a different value in each enum that declares it: NTP 2, MAIL_SEND 3,
        ''' MAIL_RECEIVE 2, FTP_CLIENT 4 and TCP_SOCKET 1.
        ''' </summary>
        Public Enum NTP

            Enable

            ServerAddress

            PortNo

        End Enum

        ''' <summary>
        ''' The three list sizes are Address_AutoConfigList_ArraySize = 2,
        ''' Dns_DnsSearchDomainList_ArraySize = 13 and Dns_ServerList_ArraySize = 16. The scalar
        ''' fields between them (5 to 12) belong to the Address and Dns levels, not to any list.
        ''' </summary>
        Public Enum TCPIP_GENERAL

            Enable

            Address_IpDefinitionMethod

            Address_AutoConfigList_ArraySize

            Address_AutoConfigList_AutoConfig_Index

            Address_AutoConfigList_AutoConfig_Enable

            Address_IpAddress

            Address_Subnetmask

            Address_Gateway

            Dns_HostName

            Dns_DomainName

            Dns_DnsDomainAutoObtain

            Dns_DnsServerAutoObtain

            Dns_DynamicDnsSetting

            Dns_DnsSearchDomainList_ArraySize

            Dns_DnsSearchDomainList_DnsSearchDomain_Index

            Dns_DnsSearchDomainList_DnsSearchDomain_DomainName

            Dns_ServerList_ArraySize

            ''' <summary>
            ''' Server_Index, Server_Priority and Server_IpAddress are 17 to 19 here.
            ''' WINDOWS_NETWORK has the same three suffixes under Wins_ServerList as 13 to 15.
            ''' </summary>
            Dns_ServerList_Server_Index

            Dns_ServerList_Server_Priority

            Dns_ServerList_Server_IpAddress

        End Enum

        ''' <summary>
        ''' Admission_ (0 to 4) and Rejection_ (5 to 9) have the same shape, so each Rejection
        ''' member is its Admission counterpart plus 5.
        ''' </summary>
        Public Enum FILTERING

            Admission_Enable

            Admission_AddressRangeList_ArraySize

            Admission_AddressRangeList_AddressRange_Index

            Admission_AddressRangeList_AddressRange_StartAddress

            Admission_AddressRangeList_AddressRange_EndAddress

            Rejection_Enable

            Rejection_AddressRangeList_ArraySize

            Rejection_AddressRangeList_AddressRange_Index

            Rejection_AddressRangeList_AddressRange_StartAddress

            Rejection_AddressRangeList_AddressRange_EndAddress

        End Enum

        ''' <summary>
        ''' PServerList_ArraySize = 5 with PServer fields 6 to 13, and NPrinterList_ArraySize = 14
        ''' with NPrinter fields 15 to 17. The three scalar flags before the first list (1 to 4) are
        ''' top-level settings.
        ''' </summary>
        Public Enum NETWARE

            Enable

            FrameType

            PrintMode

            EnableAuthenticationSystem

            EnableIpx

            PServerList_ArraySize

            PServerList_PServer_Index

            PServerList_PServer_Mode

            PServerList_PServer_Name

            PServerList_PServer_Password

            PServerList_PServer_FileServer

            PServerList_PServer_Tree

            PServerList_PServer_Context

            PServerList_PServer_QueueScanRate

            NPrinterList_ArraySize

            NPrinterList_NPrinter_Index

            NPrinterList_NPrinter_Name

            NPrinterList_NPrinter_Number

        End Enum

        ''' <summary>
        ''' The IppAuthentication_ fields are 5 to 9, and OperationList_ArraySize = 10 precedes the
        ''' Operation fields 11 to 13, which close the enum.
        ''' </summary>
        Public Enum IPP

            Enable

            PrinterName

            Location

            Info

            AcceptingJob

            IppAuthentication_Enable

            IppAuthentication_AuthenticationType

            IppAuthentication_UserName

            IppAuthentication_Password

            IppAuthentication_Realm

            OperationList_ArraySize

            OperationList_Operation_Index

            OperationList_Operation_Type

            OperationList_Operation_Enable

        End Enum

        ''' <summary>
        ''' Five members. Proxy_PortNo (2) and PortNo (4) are different constants, the first nested
        ''' under Proxy.
        ''' </summary>
        Public Enum FTP_CLIENT

            Enable

            Proxy_ServerAddress

            Proxy_PortNo

            TimeOut

            PortNo

        End Enum

        ''' <summary>
        ''' CommunityList_ArraySize = 6 with Community fields 7 to 9, and UserList_ArraySize = 14
        ''' with User fields 15 to 18. EnableSnmpV1V2 (1) and EnableSnmpV1 (3) are separate members
        ''' despite the shared prefix.
        ''' </summary>
        Public Enum SNMP

            Enable

            EnableSnmpV1V2

            EnableSnmpV3

            EnableSnmpV1

            UdpPortNo

            WriteCommunityPermission

            CommunityList_ArraySize

            CommunityList_Community_Index

            CommunityList_Community_CommunityName

            CommunityList_Community_AccessRight

            EnableDiscoveryUser

            ReadUserSecurityLevel

            WriteUserSecurityLevel

            ContextName

            UserList_ArraySize

            UserList_User_Index

            UserList_User_UserName

            UserList_User_AuthPassword

            UserList_User_PrivacyPassword

            UserList_User_AccessType

        End Enum

        ''' <summary>
        ''' PrintFunction_SmbPrinterList_ArraySize = 7 with element fields 8 and 9.
        ''' Wins_ServerList_ArraySize = 12 with element fields 13 to 15.
        ''' </summary>
        Public Enum WINDOWS_NETWORK

            WorkGroup

            Host

            Comment

            ScanFunction_Enable

            ScanFunction_NtlmSetting

            ScanFunction_NtlmUserAuthentication

            PrintFunction_Enable

            PrintFunction_SmbPrinterList_ArraySize

            PrintFunction_SmbPrinterList_SmbPrinter_Index

            PrintFunction_SmbPrinterList_SmbPrinter_Name

            Wins_Enable

            Wins_AutoObtainSetting

            Wins_ServerList_ArraySize

            Wins_ServerList_Server_Index

            Wins_ServerList_Server_Priority

            Wins_ServerList_Server_IpAddress

        End Enum

        ''' <summary>
        ''' Three members, 0 to 2; PrinterName = 1 here and also 1 in IPP, which is coincidence of
        ''' order rather than a shared definition.
        ''' </summary>
        Public Enum APPLE_TALK

            Enable

            PrinterName

            Zone_Desired

        End Enum

        ''' <summary>
        ''' Two members, 0 and 1.
        ''' </summary>
        Public Enum BONJOUR

            Enable

            BonjourName

        End Enum

        ''' <summary>
        ''' ServerList_ArraySize = 2 opens the outer list, and
        ''' ServerList_Server_AuthenticationUserList_ArraySize = 21 opens a list nested inside each
        ''' server (fields 22 to 25). ServerList_Server_SearchBase = 26 and MaxResult = 27 belong to
        ''' the outer server again, so the inner list's end is marked only by the name prefix, not
        ''' by a size member.
        ''' </summary>
        Public Enum LDAP

            Enable

            DefaultServer

            ServerList_ArraySize

            ServerList_Server_Index

            ServerList_Server_ServerName

            ServerList_Server_ServerAddress

            ServerList_Server_SslOn

            ServerList_Server_PortNo

            ServerList_Server_SslPortNo

            ServerList_Server_AuthenticationMethod

            ServerList_Server_ServerAuthenticationMethod

            ServerList_Server_Referral

            ServerList_Server_TimeOut

            ''' <summary>
            ''' The eight DefaultSearchCondition_ members are 13 to 20.
            ''' </summary>
            ServerList_Server_DefaultSearchCondition_Name

            ServerList_Server_DefaultSearchCondition_MailAddress

            ServerList_Server_DefaultSearchCondition_FaxNo

            ServerList_Server_DefaultSearchCondition_LastName

            ServerList_Server_DefaultSearchCondition_FirstName

            ServerList_Server_DefaultSearchCondition_CityName

            ServerList_Server_DefaultSearchCondition_Organization

            ServerList_Server_DefaultSearchCondition_OrganizationUnit

            ServerList_Server_AuthenticationUserList_ArraySize

            ServerList_Server_AuthenticationUserList_AuthenticationUser_Index

            ServerList_Server_AuthenticationUserList_AuthenticationUser_User

            ServerList_Server_AuthenticationUserList_AuthenticationUser_Password

            ServerList_Server_AuthenticationUserList_AuthenticationUser_DomainName

            ServerList_Server_SearchBase

            ServerList_Server_MaxResult

        End Enum

        ''' <summary>
        ''' Nine members, 0 to 8. ServerAddress = 1 and PortNo = 2 match NTP's values by position
        ''' only.
        ''' </summary>
        Public Enum MAIL_RECEIVE

            Enable

            ServerAddress

            PortNo

            User

            Password

            TimeOut

            Apop

            UserSslTsl

            SslTslPortNo

        End Enum

        ''' <summary>
        ''' UserSslTsl = 2 and SslPortNo = 3 here. AsciiMode = 4 and AsciiModePortNo = 5 end the
        ''' enum.
        ''' </summary>
        Public Enum TCP_SOCKET

            Enable

            PortNo

            UserSslTsl

            SslPortNo

            AsciiMode

            AsciiModePortNo

        End Enum

        ''' <summary>
        ''' The ActiveDirectoryDomainInfoList size is 10 with element fields 11 to 13. The
        ''' FunctionLimit_ members are 18 to 23, while AUTH_USER_SETTING declares the same six
        ''' suffixes as 7 to 12.
        ''' </summary>
        Public Enum AUTH_SETTING

            CommonMode_LimitAction

            CommonMode_NoAuthPrintOn

            CommonMode_NoAuthPullScanOn

            ''' <summary>
            ''' The AuthMode_ members run from 3 to 23 and include the whole ServerSetting block (7
            ''' to 23); TrackMode_TrackType = 24 is the last member.
            ''' </summary>
            AuthMode_AuthType

            AuthMode_ListOn

            AuthMode_AssignedAuthUser

            AuthMode_PublicUser

            AuthMode_BoxAdmin

            AuthMode_ServerSetting_ServerType

            AuthMode_ServerSetting_DefaultActiveDirectoryDomain

            AuthMode_ServerSetting_ActiveDirectoryDomainInfoList_ArraySize

            AuthMode_ServerSetting_ActiveDirectoryDomainInfoList_ActiveDirectoryDomainInfo_Index

            AuthMode_ServerSetting_ActiveDirectoryDomainInfoList_ActiveDirectoryDomainInfo_Entry

            AuthMode_ServerSetting_ActiveDirectoryDomainInfoList_ActiveDirectoryDomainInfo_ActiveDirectoryDomain

            AuthMode_ServerSetting_NtlmDomain

            AuthMode_ServerSetting_NdsTree

            AuthMode_ServerSetting_NdsContext

            AuthMode_ServerSetting_AuthenticationWithPassword

            AuthMode_ServerSetting_FunctionLimit_EnablePrint

            AuthMode_ServerSetting_FunctionLimit_EnableScan

            AuthMode_ServerSetting_FunctionLimit_EnablePrintSend

            AuthMode_ServerSetting_FunctionLimit_EnableCopy

            AuthMode_ServerSetting_FunctionLimit_EnableFaxSend

            AuthMode_ServerSetting_FunctionLimit_EnableBox

            TrackMode_TrackType

        End Enum

        ''' <summary>
        ''' The limit block TotalPrint_Limit to ColorSend_Limit is 13 to 26 here and 4 to 17 in
        ''' TRACK_SETTING, a constant offset of 9 with names in identical order.
        ''' </summary>
        Public Enum AUTH_USER_SETTING

            AuthNo

            UserType

            Address

            UserName

            Password

            TrackID

            TrackName

            FunctionLimit_EnablePrint

            FunctionLimit_EnableScan

            FunctionLimit_EnablePrintSend

            FunctionLimit_EnableCopy

            FunctionLimit_EnableFaxSend

            FunctionLimit_EnableBox

            ''' <summary>
            ''' TotalPrint lists Limit before LimitOn, whereas BwPrint and ColorPrint give LimitOn,
            ''' Print, Limit, and the Send pairs give Send, LimitOn, Limit. The position of LimitOn
            ''' therefore differs by block.
            ''' </summary>
            TotalPrint_Limit

            TotalPrint_LimitOn

            BwPrint_LimitOn

            BwPrint_Print

            BwPrint_Limit

            ColorPrint_LimitOn

            ColorPrint_Print

            ColorPrint_Limit

            BwSend_Send

            BwSend_LimitOn

            BwSend_Limit

            ColorSend_Send

            ColorSend_LimitOn

            ColorSend_Limit

        End Enum

        ''' <summary>
        ''' AuthNo = 0 and UserType = 1 come first, then five counter lists with sizes at 2, 5, 8,
        ''' 11 and 14. Each list has two fields. The last list uses SizeCode in place of
        ''' CounterType.
        ''' </summary>
        Public Enum AUTH_COUNTER

            AuthNo

            UserType

            ''' <summary>
            ''' Every counter member from TotalCounterList_ArraySize (2) to
            ''' TotalSizeCounterList_TotalSizeCounter_Count (16) has the same value as its namesake
            ''' in TRACK_COUNTER, because both enums put exactly two members ahead of the lists.
            ''' </summary>
            TotalCounterList_ArraySize

            TotalCounterList_TotalCounter_CounterType

            TotalCounterList_TotalCounter_Count

            CopyCounterList_ArraySize

            CopyCounterList_CopyCounter_CounterType

            CopyCounterList_CopyCounter_Count

            PrintCounterList_ArraySize

            PrintCounterList_PrintCounter_CounterType

            PrintCounterList_PrintCounter_Count

            ScanFaxCounterList_ArraySize

            ScanFaxCounterList_ScanFaxCounter_CounterType

            ScanFaxCounterList_ScanFaxCounter_Count

            TotalSizeCounterList_ArraySize

            TotalSizeCounterList_TotalSizeCounter_SizeCode

            TotalSizeCounterList_TotalSizeCounter_Count

        End Enum

        ''' <summary>
        ''' TrackID = 0 through TrackPassword = 3 precede the limit block, which starts at
        ''' TotalPrint_Limit = 4.
        ''' </summary>
        Public Enum TRACK_SETTING

            TrackID

            TrackName

            TrackInfo

            TrackPassword

            TotalPrint_Limit

            TotalPrint_LimitOn

            BwPrint_LimitOn

            BwPrint_Print

            BwPrint_Limit

            ColorPrint_LimitOn

            ColorPrint_Print

            ColorPrint_Limit

            BwSend_Send

            BwSend_LimitOn

            BwSend_Limit

            ColorSend_Send

            ColorSend_LimitOn

            ColorSend_Limit

        End Enum

        ''' <summary>
        ''' TrackType = 0 and TrackID = 1 take the places that AuthNo and UserType hold in
        ''' AUTH_COUNTER. TrackID is 1 here but 0 in TRACK_SETTING.
        ''' </summary>
        Public Enum TRACK_COUNTER

            TrackType

            TrackID

            TotalCounterList_ArraySize

            TotalCounterList_TotalCounter_CounterType

            TotalCounterList_TotalCounter_Count

            CopyCounterList_ArraySize

            CopyCounterList_CopyCounter_CounterType

            CopyCounterList_CopyCounter_Count

            PrintCounterList_ArraySize

            PrintCounterList_PrintCounter_CounterType

            PrintCounterList_PrintCounter_Count

            ScanFaxCounterList_ArraySize

            ScanFaxCounterList_ScanFaxCounter_CounterType

            ScanFaxCounterList_ScanFaxCounter_Count

            TotalSizeCounterList_ArraySize

            TotalSizeCounterList_TotalSizeCounter_SizeCode

            TotalSizeCounterList_TotalSizeCounter_Count

        End Enum

        ''' <summary>
        ''' 149 members numbered 0 to 148. KeyNo to EnableCommunicationSetting are 0 to 3,
        ''' JobCommonConfiguration_ is 4 to 43, ScanConfiguration_ is 44 to 89, and the send and fax
        ''' block shared with ABBR is 90 to 148.
        ''' </summary>
        Public Enum PROGRAM_KEY

            KeyNo

            Name

            EnableScanSetting

            EnableCommunicationSetting

            JobCommonConfiguration_JobInfo_JobType

            JobCommonConfiguration_JobInfo_JobName

            JobCommonConfiguration_JobInfo_BoxID

            JobCommonConfiguration_JobInfo_BoxAttribute_Category

            JobCommonConfiguration_JobInfo_BoxAttribute_Type

            JobCommonConfiguration_JobInfo_BoxAttribute_Attribute

            JobCommonConfiguration_JobInfo_Password

            ''' <summary>
            ''' JobCommonConfiguration_JobInfo_BoxJobIDList_ArraySize = 11 is followed by the single
            ''' element field BoxJobID = 12. The JobInfo fields after it (13 to 17) are back at
            ''' JobInfo level.
            ''' </summary>
            JobCommonConfiguration_JobInfo_BoxJobIDList_ArraySize

            JobCommonConfiguration_JobInfo_BoxJobIDList_BoxJobID

            JobCommonConfiguration_JobInfo_ProofPrint

            JobCommonConfiguration_JobInfo_TrackInfo_TrackName

            JobCommonConfiguration_JobInfo_TrackInfo_TrackPassword

            JobCommonConfiguration_JobInfo_LockJobInfo_LockJobID

            JobCommonConfiguration_JobInfo_LockJobInfo_LockPassword

            JobCommonConfiguration_ColorInfo_AutoInfo

            JobCommonConfiguration_ColorInfo_Mode

            JobCommonConfiguration_ColorInfo_BiColor

            JobCommonConfiguration_ColorInfo_GlossMode

            JobCommonConfiguration_ColorInfo_TextLevel

            JobCommonConfiguration_ColorInfo_MonoColor_Mode

            JobCommonConfiguration_ColorInfo_MonoColor_Color

            JobCommonConfiguration_ColorInfo_BaseColor_Enable

            JobCommonConfiguration_ColorInfo_BaseColor_Color

            JobCommonConfiguration_ImageAdjust_AutoExpo

            JobCommonConfiguration_ImageAdjust_Brightness

            JobCommonConfiguration_ImageAdjust_Contrast

            JobCommonConfiguration_ImageAdjust_Saturation

            JobCommonConfiguration_ImageAdjust_Red

            JobCommonConfiguration_ImageAdjust_Green

            JobCommonConfiguration_ImageAdjust_Blue

            JobCommonConfiguration_ImageAdjust_Hue

            JobCommonConfiguration_ImageAdjust_Density

            JobCommonConfiguration_ImageAdjust_MonochromeDensity

            JobCommonConfiguration_ImageAdjust_BackGroundDensity

            JobCommonConfiguration_ImageAdjust_Sharpness

            ''' <summary>
            ''' The four Balance_ members are 39 to 42, and ImageAdjust_CreateMode = 43 ends the
            ''' JobCommonConfiguration block.
            ''' </summary>
            JobCommonConfiguration_ImageAdjust_Balance_Yellow

            JobCommonConfiguration_ImageAdjust_Balance_Magenta

            JobCommonConfiguration_ImageAdjust_Balance_Cyan

            JobCommonConfiguration_ImageAdjust_Balance_Black

            JobCommonConfiguration_ImageAdjust_CreateMode

            ScanConfiguration_DuplexMode

            ScanConfiguration_CoverAndDuplex

            ScanConfiguration_DividedReading

            ScanConfiguration_TwoUp

            ScanConfiguration_Thick

            ScanConfiguration_Mirror

            ScanConfiguration_NegPosReverse

            ScanConfiguration_NoImageAreaErase

            ScanConfiguration_FullRangeImage

            ScanConfiguration_DoneStamp

            ScanConfiguration_OriginalOrientation_Direction

            ScanConfiguration_OriginalImage_Type

            ScanConfiguration_OriginalSize_AutoInfo

            ScanConfiguration_OriginalSize_SizeCode

            ScanConfiguration_OriginalSize_Dimension_X

            ScanConfiguration_OriginalSize_Dimension_Y

            ScanConfiguration_OriginalSize_FeedDirection

            ScanConfiguration_SpecialOriginModeType

            ScanConfiguration_Resolution_Dpi_X

            ScanConfiguration_Resolution_Dpi_Y

            ScanConfiguration_Resolution_Type

            ScanConfiguration_FileFormat

            ''' <summary>
            ''' The EncipherPdfSetting_ members are 65 to 71, with the AuthorizeSetting fields
            ''' nested at 67 to 71.
            ''' </summary>
            ScanConfiguration_EncipherPdfSetting_EncipherLevel

            ScanConfiguration_EncipherPdfSetting_OpenPassword

            ScanConfiguration_EncipherPdfSetting_AuthorizeSetting_EnableAuthority

            ScanConfiguration_EncipherPdfSetting_AuthorizeSetting_ChangeAuthorizePassword

            ScanConfiguration_EncipherPdfSetting_AuthorizeSetting_PermiｔPrintLevel

            ScanConfiguration_EncipherPdfSetting_AuthorizeSetting_PermitChangeLevel

            ScanConfiguration_EncipherPdfSetting_AuthorizeSetting_ExtractImage

            ScanConfiguration_OutputPageMode

            ScanConfiguration_Zoom_AutoInfo

            ScanConfiguration_Zoom_XYZoom_X

            ScanConfiguration_Zoom_XYZoom_Y

            ScanConfiguration_OriginalErase_FrameErase

            ScanConfiguration_OriginalErase_Center

            ScanConfiguration_OriginalErase_Top

            ScanConfiguration_OriginalErase_Bottom

            ScanConfiguration_OriginalErase_Left

            ScanConfiguration_OriginalErase_Right

            ScanConfiguration_Bind_AutoInfo

            ScanConfiguration_Bind_Direction

            ScanConfiguration_Bind_Value

            ScanConfiguration_BookCopy_Enable

            ScanConfiguration_BookCopy_BookCopyType

            ScanConfiguration_BookCopy_Bind

            ScanConfiguration_CatalogShot

            ''' <summary>
            ''' From here on the names and order match ABBR's SendConfiguration_ and
            ''' FaxConfiguration_ members, each exactly 86 higher than its ABBR namesake.
            ''' </summary>
            SendConfiguration_SendGroup

            SendConfiguration_NotificationMode_Notification

            SendConfiguration_NotificationMode_EmailMode_ToInfo

            SendConfiguration_EmailInfo_SubjectNo

            SendConfiguration_EmailInfo_ContentsNo

            SendConfiguration_AddressInfo_SendMode

            SendConfiguration_AddressInfo_EmailMode_ToInfo

            SendConfiguration_AddressInfo_FtpServerMode_User

            SendConfiguration_AddressInfo_FtpServerMode_Password

            SendConfiguration_AddressInfo_FtpServerMode_Folder

            SendConfiguration_AddressInfo_FtpServerMode_Address

            SendConfiguration_AddressInfo_FtpServerMode_PortNo

            SendConfiguration_AddressInfo_FtpServerMode_Proxy

            SendConfiguration_AddressInfo_FtpServerMode_Anonymous

            SendConfiguration_AddressInfo_FtpServerMode_Passive

            SendConfiguration_AddressInfo_SmbMode_Host

            SendConfiguration_AddressInfo_SmbMode_User

            SendConfiguration_AddressInfo_SmbMode_Password

            SendConfiguration_AddressInfo_SmbMode_Folder

            SendConfiguration_AddressInfo_BoxMode_Name

            SendConfiguration_AddressInfo_BoxMode_BoxID

            SendConfiguration_AddressInfo_FaxMode_PhoneNumber

            SendConfiguration_AddressInfo_IfaxMode_ToInfo

            SendConfiguration_AddressInfo_AbbrNo

            SendConfiguration_AddressInfo_GroupAbbrNo

            FaxConfiguration_FaxCommonMode_FaxCapability

            FaxConfiguration_FaxCommonMode_CommLine_AutoInfo

            FaxConfiguration_FaxCommonMode_CommLine_Line

            FaxConfiguration_FaxCommonMode_Overseas

            FaxConfiguration_FaxCommonMode_Ecm

            FaxConfiguration_FaxCommonMode_V34Modem

            FaxConfiguration_FaxCommonMode_InOutSide_Enable

            FaxConfiguration_FaxCommonMode_InOutSide_Side

            FaxConfiguration_FaxCommonMode_NumberOfOriginal

            FaxConfiguration_FaxCommonMode_Check

            FaxConfiguration_FaxSendMode_QuickSend

            FaxConfiguration_FaxSendMode_PasswordSend

            FaxConfiguration_FaxSendMode_PollingSend

            FaxConfiguration_FaxSendMode_FCode

            FaxConfiguration_FaxSendMode_IdSend

            FaxConfiguration_FaxSendMode_Timer_Enable

            FaxConfiguration_FaxSendMode_Timer_TimeAccessValue_Hour

            FaxConfiguration_FaxSendMode_Timer_TimeAccessValue_Minute

            FaxConfiguration_FaxSendMode_TxSUB

            FaxConfiguration_FaxSendMode_TxPWD

            FaxConfiguration_FaxSendMode_TxSEP

            FaxConfiguration_IfaxMode_Capability_IfaxCapability

            FaxConfiguration_IfaxMode_Capability_ResolutionCapability_Resol200_100

            FaxConfiguration_IfaxMode_Capability_ResolutionCapability_Resol200_200

            FaxConfiguration_IfaxMode_Capability_ResolutionCapability_Resol300_300

            FaxConfiguration_IfaxMode_Capability_ResolutionCapability_Resol400_400

            FaxConfiguration_IfaxMode_Capability_ResolutionCapability_Resol600_600

            FaxConfiguration_IfaxMode_Capability_PaperCapability_FaxOriginalWidthA4

            FaxConfiguration_IfaxMode_Capability_PaperCapability_FaxOriginalWidthB4

            FaxConfiguration_IfaxMode_Capability_PaperCapability_FaxOriginalWidthA3

            FaxConfiguration_IfaxMode_Capability_Compression_Mh

            FaxConfiguration_IfaxMode_Capability_Compression_Mr

            FaxConfiguration_IfaxMode_Capability_Compression_Mmr

            FaxConfiguration_IfaxMode_Capability_Compression_Jbig

        End Enum

        ''' <summary>
        ''' Inside Fixed, VB name lookup is case-insensitive and checks nested types first, so code
        ''' placed in this class that writes System.Something resolves System to this enum rather
        ''' than the framework namespace and needs Global.System instead. SerialNumber = 0, and the
        ''' Time_ members are 14 to 22.
        ''' </summary>
        Public Enum SYSTEM

            SerialNumber

            ''' <summary>
            ''' The GeneralContact_ fields are 1 to 9 and the UserContact_ fields are 10 to 13.
            ''' </summary>
            GeneralContact_SiteName

            GeneralContact_Info

            GeneralContact_ProductHelpUrl

            GeneralContact_CorpUrl

            GeneralContact_SupplyInfo

            GeneralContact_PhoneNumber

            GeneralContact_EmailAddress

            GeneralContact_UtilityLink

            GeneralContact_OnlineHelpUrl

            UserContact_Contact

            UserContact_Name

            UserContact_Location

            UserContact_InternalNumber

            Time_Year

            Time_Month

            Time_Day

            Time_Hour

            Time_Minute

            Time_Second

            Time_TimeZone2_GmtDirection

            Time_TimeZone2_Hour

            Time_TimeZone2_Minute

        End Enum

        ''' <summary>
        ''' Thirteen members, 0 to 12. An unassigned ERR_STATUS variable holds 0, which is
        ''' Necessary, so a default cannot be told apart from that status.
        ''' </summary>
        Public Enum ERR_STATUS

            Necessary

            MinLength

            MaxLength

            MinValue

            MaxValue

            Type

            Numeric

            EnumValue

            FormatPattern

            ''' <summary>
            ''' System here is 9 and is a constant of this enum only. It shares its name,
            ''' case-insensitively, with the SYSTEM enum and with CATEGORY.SYSTEM (0), but is
            ''' unrelated to either.
            ''' </summary>
            System

            ''' <summary>
            ''' TRACK_NAME_WORD = 10 and USER_NAME_WORD = 11 follow System, and Duplicat = 12 is the
            ''' last member.
            ''' </summary>
            TRACK_NAME_WORD

            USER_NAME_WORD

            Duplicat

        End Enum

    End Class

End Namespace
