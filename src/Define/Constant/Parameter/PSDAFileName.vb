' Fixed file names, one for each PSDA settings or registration file. Each is a bare name with a
' .txt extension and no directory part, and no two of the 31 values repeat. Names starting with
' SET_ cover authentication, counters, device, admin, date, scan, fax, power, timer, working-day
' and network settings. The three starting with REGIST_ name the Abbr, GroupAbbr and ProgramKey
' files, which match the record classes CAbbr, CGroupAbbr and CProgramKey.
Namespace Define.Constant.Parameter
    ''' <summary>
    ''' Every member is a Const, so its value is compiled into each caller, and another assembly
    ''' using these names must be rebuilt before it sees a changed value. A name such as
    ''' System(Info).txt has parentheses that need escaping if it is used inside a regular
    ''' expression.
    ''' </summary>
    Public Class PSDAFileName
        '機能：PSDAファイル名を表す定数クラス

        '暗証番号ファイル
        Public Const SET_AUTH_PERMANENT_SETTING As String = "AuthSetting.txt"
        'IDカウンターファイル
        Public Const SET_TRACK_SETTING As String = "Track.txt"
        'トラックカウンタファイル
        Public Const SET_TRACK_COUNTER_KM As String = "TrackCounter.txt"
        'ユーザーデータファイル 
        Public Const SET_AUTH_USER_SETTING As String = "AuthUserSetting.txt"
        'ICカウンターファイル
        Public Const SET_USER_COUNTER_KM As String = "AuthCounter.txt"
        '短縮番号ファイル
        Public Const REGIST_ABBR As String = "Abbr.txt"
        '短縮グループファイル
        Public Const REGIST_GROUP_ABBR As String = "GroupAbbr.txt"
        'プログラムキーファイル
        Public Const REGIST_PROGRAM_KEY As String = "ProgramKey.txt"
        'システム設定（装置一般）ファイル
        Public Const SET_DEVICE_GENERAL As String = "System(Info).txt"
        '管理者設定ファイル
        Public Const SET_ADMIN_PERMANENT_SETTING As String = "Admin.txt"
        '日付（時刻）設定ファイル
        Public Const SET_DATE_TIME_SETTING As String = "DateTime.txt"
        'スキャナー設定ファイル
        Public Const SET_SCAN_SETTING As String = "Scan.txt"
        'FAX設定ファイル
        Public Const SET_FAX_SETTING As String = "Fax.txt"
        '省電力設定ファイル
        Public Const SET_POWER_SETTING As String = "Power.txt"
        '曜日タイマー設定ファイル
        Public Const SET_WEEKLY_TIMER_SETTING As String = "WeeklyTimer.txt"
        '就業時間設定ファイル
        Public Const SET_WORKING_DAY_SETTING As String = "WorkingDaySetting.txt"
        'ネットワーク設定（メール送信）ファイル
        Public Const SET_NETWORK_SETTING_MAIL_SEND As String = "MailSend.txt"
        'ネットワーク設定（SNTP(NTP)）ファイル
        Public Const SET_NETWORK_SETTING_NTP As String = "Ntp.txt"
        'ネットワーク設定（TCP/IP一般）ファイル
        Public Const SET_NETWORK_SETTING_TCPIP_GENERAL As String = "TcpipGeneral.txt"
        'ネットワーク設定（RAWポート）ファイル
        Public Const SET_NETWORK_SETTING_RAW_PORT As String = "RawPort.txt"
        'ネットワーク設定（フィルタリング）ファイル
        Public Const SET_NETWORK_SETTING_FILTERING As String = "Filtering.txt"
        'ネットワーク設定（NetWare）ファイル
        Public Const SET_NETWORK_SETTING_NETWARE As String = "NetWare.txt"
        'ネットワーク設定（IPP）ファイル
        Public Const SET_NETWORK_SETTING_IPP As String = "Ipp.txt"
        'ネットワーク設定（FTPクライアント）ファイル
        Public Const SET_NETWORK_SETTING_FTP_CLIENT As String = "FtpClient.txt"
        'ネットワーク設定（SNMP）
        Public Const SET_NETWORK_SETTING_SNMP As String = "Snmp.txt"
        'ネットワーク設定（WindowsRAWネットワーク）ファイル 
        Public Const SET_NETWORK_SETTING_WINDOWS_NETWORK As String = "WindowsNetwork.txt"
        'ネットワーク設定（AppleTalk）ファイル
        Public Const SET_NETWORK_SETTING_APPLE_TALK As String = "AppleTalk.txt"
        'ネットワーク設定（LDAP）ファイル
        Public Const SET_NETWORK_SETTING_LDAP As String = "Ldap.txt"
        'ネットワーク設定（メール受信）ファイル
        Public Const SET_NETWORK_SETTING_MAIL_RECEIVE As String = "MailReceive.txt"
        'ネットワーク設定（Bonjour）ファイル
        Public Const SET_NETWORK_SETTING_BONJOUR As String = "Bonjour.txt"
        'ネットワーク設定（TCP Socket）ファイル
        Public Const SET_NETWORK_SETTING_TCP_SOCKET As String = "TcpSocket.txt"

    End Class
End Namespace
