' Gathers the call numbering and access to the call-name and WSDL-name constants in one place.
' SDKMethodNo members carry the same identifiers as SDKMethodName, so a number, a name and a file
' line up through the identifier.
Namespace Define.Schema.Constant
''' <summary>
''' メソッド名とwsdlファイル名を持つクラス
''' </summary>
''' <remarks></remarks>
Public Class SDKConst
    ''' <summary>
    ''' メソッドNo番号を蓄積
    ''' この番号は、SDKコネクターフレーム側でSDKMethodNoに従い順番で追加される。
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum SDKMethodNo
        ''' <summary>
        ''' Members take implicit values from 0 upward in declaration order.
        ''' SET_AUTH_PERMANENT_SETTING is 0, SET_NETWORK_SETTING_NTP is 19 and
        ''' SET_NETWORK_SETTING_TCP_SOCKET is 32, and inserting a member shifts every number after
        ''' it.
        ''' </summary>
        SET_AUTH_PERMANENT_SETTING
        SET_TRACK_SETTING
        SET_TRACK_COUNTER_KM
        SET_USER_AUTH_SETTING
        SET_USER_COUNTER_KM
        REGIST_ABBR
        REGIST_GROUP_ABBR
        REGIST_PROGRAM_KEY
        SET_DEVICE_GENERAL
        SET_ALERT_SETTING
        SET_ADMIN_PERMANENT_SETTING
        SET_SYSTEM_SETTING
        SET_DATE_TIME_SETTING
        SET_SCAN_SETTING
        SET_FAX_SETTING
        SET_POWER_SETTING
        SET_WEEKLY_TIMER_SETTING
        SET_WORKING_DAY_SETTING
        SET_NETWORK_SETTING_MAIL_SEND
        SET_NETWORK_SETTING_NTP
        SET_NETWORK_SETTING_TCPIP_GENERAL
        SET_NETWORK_SETTING_RAW_PORT
        SET_NETWORK_SETTING_FILTERING
        SET_NETWORK_SETTING_NETWARE
        SET_NETWORK_SETTING_IPP
        SET_NETWORK_SETTING_FTP_CLIENT
        SET_NETWORK_SETTING_SNMP
        SET_NETWORK_SETTING_WINDOWS_NETWORK
        SET_NETWORK_SETTING_APPLE_TALK
        SET_NETWORK_SETTING_LDAP
        SET_NETWORK_SETTING_MAIL_RECEIVE
        SET_NETWORK_SETTING_BONJOUR
        SET_NETWORK_SETTING_TCP_SOCKET
    End Enum
    ''' <summary>
    ''' Typed with the constant classes so their Const members can be reached as
    ''' SDKConst.MethodName.X or SDKConst.WSDLFileName.X.
    ''' </summary>
    Public Shared MethodName As Parameter.SDKMethodName
    Public Shared WSDLFileName As Parameter.SDKWSDLFileName
End Class
End Namespace
