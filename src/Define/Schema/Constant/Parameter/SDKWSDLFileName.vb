' Maps each settings call to the WSDL file describing it, using the same identifiers as
' SDKMethodName. For example, SET_FAX_SETTING gives SetDevicePermanentSetting_Fax.wsdl for the
' Set_Fax_Setting call. File names follow the service grouping rather than the call names.
' Permanent settings use SetDevicePermanentSetting_, while network settings and the general device
' call use SetDeviceInfoDetail_.
Namespace Define.Schema.Constant.Parameter
''' <summary>
''' WSDLファイル名を管理するクラス
''' </summary>
''' <remarks></remarks>
Public Class SDKWSDLFileName
    Public Const SET_AUTH_PERMANENT_SETTING As String = "SetDevicePermanentSetting_Authentication.wsdl"
    Public Const SET_TRACK_SETTING As String = "SetTrackSetting.wsdl"
    Public Const SET_TRACK_COUNTER_KM As String = "SetTrackCounter.wsdl"
    ''' <summary>
    ''' Named SET_AUTH_USER_SETTING, with the words in the other order from
    ''' SDKMethodName.SET_USER_AUTH_SETTING and SDKConst.SDKMethodNo.SET_USER_AUTH_SETTING. It
    ''' cannot be reached through the same identifier as those two.
    ''' </summary>
    Public Const SET_AUTH_USER_SETTING As String = "SetUserAuthSetting.wsdl"
    ''' <summary>
    ''' The user counter call uses SetAuthCounter.wsdl while the track counter uses
    ''' SetTrackCounter.wsdl. The _KM suffix of the constant appears in neither file name.
    ''' </summary>
    Public Const SET_USER_COUNTER_KM As String = "SetAuthCounter.wsdl"
    Public Const REGIST_ABBR As String = "SetAbbr.wsdl"
    Public Const REGIST_GROUP_ABBR As String = "SetGroupAbbr.wsdl"
    Public Const REGIST_PROGRAM_KEY As String = "SetProgramKey_ProgramKey.wsdl"
    ''' <summary>
    ''' The general device call is served by the System part of the device-info service, not by the
    ''' permanent-settings file used by SET_SYSTEM_SETTING.
    ''' </summary>
    Public Const SET_DEVICE_GENERAL As String = "SetDeviceInfoDetail_System.wsdl"
    Public Const SET_ALERT_SETTING As String = "SetDevicePermanentSetting_Alert.wsdl"
    Public Const SET_ADMIN_PERMANENT_SETTING As String = "SetDevicePermanentSetting_Admin.wsdl"
    Public Const SET_SYSTEM_SETTING As String = "SetDevicePermanentSetting_System.wsdl"
    Public Const SET_DATE_TIME_SETTING As String = "SetDevicePermanentSetting_DateTime.wsdl"
    Public Const SET_SCAN_SETTING As String = "SetDevicePermanentSetting_Scan.wsdl"
    Public Const SET_FAX_SETTING As String = "SetDevicePermanentSetting_Fax.wsdl"
    Public Const SET_SECURITY_SETTING As String = "SetDevicePermanentSetting_Security.wsdl"
    Public Const SET_POWER_SETTING As String = "SetDevicePermanentSetting_Power.wsdl"
    Public Const SET_WEEKLY_TIMER_SETTING As String = "SetDevicePermanentSetting_WeeklyTimer.wsdl"
    Public Const SET_WORKING_DAY_SETTING As String = "SetWorkingDaySetting.wsdl"
    Public Const SET_NETWORK_SETTING_MAIL_SEND As String = "SetDeviceInfoDetail_MailSend.wsdl"
    Public Const SET_NETWORK_SETTING_NTP As String = "SetDeviceInfoDetail_Ntp.wsdl"
    Public Const SET_NETWORK_SETTING_TCPIP_GENERAL As String = "SetDeviceInfoDetail_TcpipGeneral.wsdl"
    Public Const SET_NETWORK_SETTING_RAW_PORT As String = "SetDeviceInfoDetail_RawPort.wsdl"
    Public Const SET_NETWORK_SETTING_FILTERING As String = "SetDeviceInfoDetail_Filtering.wsdl"
    Public Const SET_NETWORK_SETTING_NETWARE As String = "SetDeviceInfoDetail_Netware.wsdl"
    Public Const SET_NETWORK_SETTING_IPP As String = "SetDeviceInfoDetail_Ipp.wsdl"
    Public Const SET_NETWORK_SETTING_FTP_CLIENT As String = "SetDeviceInfoDetail_FtpClient.wsdl"
    Public Const SET_NETWORK_SETTING_SNMP As String = "SetDeviceInfoDetail_Snmp.wsdl"
    Public Const SET_NETWORK_SETTING_WINDOWS_NETWORK As String = "SetDeviceInfoDetail_WindowsNetwork.wsdl"
    Public Const SET_NETWORK_SETTING_APPLE_TALK As String = "SetDeviceInfoDetail_AppleTalk.wsdl"
    Public Const SET_NETWORK_SETTING_LDAP As String = "SetDeviceInfoDetail_Ldap.wsdl"
    Public Const SET_NETWORK_SETTING_MAIL_RECEIVE As String = "SetDeviceInfoDetail_MailReceive.wsdl"
    Public Const SET_NETWORK_SETTING_BONJOUR As String = "SetDeviceInfoDetail_Bonjour.wsdl"
    Public Const SET_NETWORK_SETTING_TCP_SOCKET As String = "SetDeviceInfoDetail_TcpSocket.wsdl"
End Class
End Namespace
