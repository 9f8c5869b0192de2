' Holds the operation names, as strings, for each settings call the program can send. Every
' constant here has a same-named member in SDKConst.SDKMethodNo. All but the user-auth entry also
' have a same-named file name in SDKWSDLFileName, so the lists line up by constant identifier.
Namespace Define.Schema.Constant.Parameter
''' <summary>
''' メソッド名を管理するクラス
''' </summary>
''' <remarks></remarks>
Public Class SDKMethodName
    Public Const SET_AUTH_PERMANENT_SETTING As String = "Set_AuthPermanent_Setting"
    Public Const SET_TRACK_SETTING As String = "Set_Track_Setting"
    Public Const SET_TRACK_COUNTER_KM As String = "Set_Track_Counter_KM"
    ''' <summary>
    ''' The matching constant in SDKWSDLFileName is SET_AUTH_USER_SETTING, with the words in the
    ''' other order. A lookup keyed on this identifier text therefore finds no file name for this
    ''' entry.
    ''' </summary>
    Public Const SET_USER_AUTH_SETTING As String = "Set_UserAuth_Setting"
    Public Const SET_USER_COUNTER_KM As String = "Set_User_Counter_KM"
    Public Const REGIST_ABBR As String = "Regist_Abbr"
    Public Const REGIST_GROUP_ABBR As String = "Regist_GroupAbbr"
    Public Const REGIST_PROGRAM_KEY As String = "Regist_ProgramKey"
    Public Const SET_DEVICE_GENERAL As String = "Set_Device_General"
    Public Const SET_ALERT_SETTING As String = "Set_Alert_Setting"
    Public Const SET_ADMIN_PERMANENT_SETTING As String = "Set_AdminPermanent_Setting"
    Public Const SET_SYSTEM_SETTING As String = "Set_System_Setting"
    Public Const SET_DATE_TIME_SETTING As String = "Set_DateTime_Setting"
    Public Const SET_SCAN_SETTING As String = "Set_Scan_Setting"
    Public Const SET_FAX_SETTING As String = "Set_Fax_Setting"
    Public Const SET_POWER_SETTING As String = "Set_Power_Setting"
    Public Const SET_WEEKLY_TIMER_SETTING As String = "Set_WeeklyTimer_Setting"
    Public Const SET_WORKING_DAY_SETTING As String = "Set_WorkingDay_Setting"
    ''' <summary>
    ''' Every network entry shares the Set_Network_Setting name and differs only in the part in
    ''' parentheses, e.g. Set_Network_Setting(Ntp) for the time-server area. The parentheses and
    ''' letter case are part of the value.
    ''' </summary>
    Public Const SET_NETWORK_SETTING_MAIL_SEND As String = "Set_Network_Setting(MailSend)"
    Public Const SET_NETWORK_SETTING_NTP As String = "Set_Network_Setting(Ntp)"
    Public Const SET_NETWORK_SETTING_TCPIP_GENERAL As String = "Set_Network_Setting(TcpipGeneral)"
    Public Const SET_NETWORK_SETTING_RAW_PORT As String = "Set_Network_Setting(RawPort)"
    Public Const SET_NETWORK_SETTING_FILTERING As String = "Set_Network_Setting(Filtering)"
    ''' <summary>
    ''' Written NetWare here but Netware in the matching WSDL file name, so neither string can be
    ''' built from the other by plain text rules.
    ''' </summary>
    Public Const SET_NETWORK_SETTING_NETWARE As String = "Set_Network_Setting(NetWare)"
    Public Const SET_NETWORK_SETTING_IPP As String = "Set_Network_Setting(Ipp)"
    Public Const SET_NETWORK_SETTING_FTP_CLIENT As String = "Set_Network_Setting(FtpClient)"
    Public Const SET_NETWORK_SETTING_SNMP As String = "Set_Network_Setting(Snmp)"
    Public Const SET_NETWORK_SETTING_WINDOWS_NETWORK As String = "Set_Network_Setting(WindowsNetwork)"
    Public Const SET_NETWORK_SETTING_APPLE_TALK As String = "Set_Network_Setting(AppleTalk)"
    Public Const SET_NETWORK_SETTING_LDAP As String = "Set_Network_Setting(Ldap)"
    Public Const SET_NETWORK_SETTING_MAIL_RECEIVE As String = "Set_Network_Setting(MailReceive)"
    Public Const SET_NETWORK_SETTING_BONJOUR As String = "Set_Network_Setting(Bonjour)"
    Public Const SET_NETWORK_SETTING_TCP_SOCKET As String = "Set_Network_Setting(TcpSocket)"
End Class
End Namespace
