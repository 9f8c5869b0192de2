' Holds the icon image-list positions used for each node of the settings display, one Integer
' constant per setting or information category. Each constant's value is the icon's index in that
' image list. The values are not assigned in declaration order, and related entries are not always
' adjacent: LDAP is 47 while its child node is 25, and the SMTP and POP settings take 48 and 49
' rather than following Email at 26. Changing a value switches which icon a node shows, so any
' change must match the image list's order.
Namespace GUI.Common
''' <summary>
''' 設定表示起動時に使用するアイコンイメージリストのインデックス定数クラス
''' </summary>
''' <remarks></remarks>
Public Class CIconImageIndex

    ''' <summary>装置情報のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_DEVICE_INFO As Integer = 0
    ''' <summary>システム設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_SYSTEM_INFO As Integer = 1
    ''' <summary>カウンタ情報のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_COUNTER_INFO As Integer = 2

    ''' <summary>管理者情報のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_ADMIN_INFO As Integer = 3

    ''' <summary>装置管理設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_DEVICE_MANAGE_SETTING As Integer = 4
    ''' <summary>時刻設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_TIME_SETTING As Integer = 5
    ''' <summary>スキャン設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_SCAN_SETTING As Integer = 6
    ''' <summary>FAX設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_FAX_SETTING As Integer = 7

    ''' <summary>Ifax情報のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_IFAX_SETTING As Integer = 8

    ''' <summary>セキュリティ情報のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_SECURITY_INFO As Integer = 9
    ''' <summary>プログラムロック設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_PROGRAM_LOCK_SETTING As Integer = 10
    ''' <summary>セキュリティ設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_SECURITY_SETTING As Integer = 11

    ''' <summary>省電力管理情報のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_POWER_MANAGE_INFO As Integer = 12
    ''' <summary>スリープ設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_SLEEP_SETTING As Integer = 13
    ''' <summary>週間タイマー設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_WEEKLY_TIMER_SETTING As Integer = 14
    '''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''' <summary>稼働日設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_RUNNING_DATE_SETTING As Integer = 15
    '''''''''''''''''''''''''''''''''''''''''''''''''''''


    ''' <summary>ネットワーク情報のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_NETWORK_INFO As Integer = 16
    ''' <summary>TCP/IP設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_TCPIP_SETTING As Integer = 17
    ''' <summary>IPアドレス設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_IP_ADDRESS_SETTING As Integer = 18
    ''' <summary>NetWare設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_NETWARE_SETTING As Integer = 19
    ''' <summary>IPP設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_IPP_SETTING As Integer = 20
    ''' <summary>FTP設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_FTP_SETTING As Integer = 21
    ''' <summary>SNMP設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_SNMP_SETTING As Integer = 22
    ''' <summary>SMB設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_SMB_SETTING As Integer = 23
    ''' <summary>Apple Talk設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_APPLE_TALK_SETTING As Integer = 24
    ''' <summary>LDAP設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_LDAP_SETTING As Integer = 47
    ''' <summary>Email設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_EMAIL_SETTING As Integer = 26
    ''' <summary>無線LAN設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_WIRELESS_LAN As Integer = 27

    ''' <summary>認証設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_AUTH_SETTING As Integer = 28
    ''' <summary>Track設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_TRACK_SETTING As Integer = 29
    ''' <summary>ユーザー設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_USER_SETTING As Integer = 30

    ''' <summary>アドレス情報のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_ADDRESS_INFO As Integer = 31
    ''' <summary>アドレス設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_ADDRESS_SETTING As Integer = 32
    ''' <summary>グループ設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_GROUP_SETTING As Integer = 33
    ''' <summary>プログラムキー設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_PROGRAMKEY_SETTING As Integer = 34

    ''' <summary>タイトル設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_TITLE_SETTING As Integer = 35
    ''' <summary>文字列設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_TEXT_SETTING As Integer = 36
    ''' <summary>プレフィックス設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_PREFIX_SETTING As Integer = 37


    ''' <summary>ボックス情報のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_BOX_INFO As Integer = 38

    '-------------------------------------------------------------------
    ' リモートサポート
    ''' <summary>リモートサポート情報のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_ONLINE_SUPPORT As Integer = 39

    ' FAX Broadcast
    ''' <summary>FAX Multi情報のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_FAX_MULTI_SETTING As Integer = 41

    ' DNS
    ''' <summary>DNS設定のアイコンイメージインデックス</summary>
    ''' <remarks></remarks>
    Public Const IMAGE_INDEX_DNS_SETTING As Integer = 42

    ' Rawポート
    Public Const IMAGE_INDEX_RAWPORT_SETTING As Integer = 43

    ' IPアドレスフィルタリング
    Public Const IMAGE_INDEX_IP_FILTER_SETTING As Integer = 50
    ' IPアドレスフィルタリング
    Public Const IMAGE_INDEX_IP_FILTER_ENABLE_SETTING As Integer = 44
    ' IPアドレスフィルタリング
    Public Const IMAGE_INDEX_IP_FILTER_DISABLE_SETTING As Integer = 45

    ''' <summary>
    ''' Bonjour takes index 46, after the IP filtering entries at 44 and 45.
    ''' </summary>
    Public Const IMAGE_INDEX_BONJOUR_SETTING As Integer = 46

    ''' <summary>
    ''' The LDAP child node reuses 25, the slot between Apple Talk (24) and Email (26), while the
    ''' LDAP parent uses 47.
    ''' </summary>
    Public Const IMAGE_INDEX_LDAP_CHILD_SETTING As Integer = 25
    '-------------------------------------------------------------------


    Public Const IMAGE_INDEX_EMAIL_SMTP_SETTING As Integer = 48
    ''' <summary>
    ''' POP takes 49, next to SMTP at 48; index 50 belongs to the IP filtering parent declared
    ''' above.
    ''' </summary>
    Public Const IMAGE_INDEX_EMAIL_POP_SETTING As Integer = 49
End Class
End Namespace
