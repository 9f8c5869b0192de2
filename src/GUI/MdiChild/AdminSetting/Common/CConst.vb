Option Explicit On
Imports System.Windows.Forms

Namespace GUI.MdiChild.AdminSetting.Common

  ''' <summary> 定数定義クラス </summary>
  Public Class CConst

#Region "グリッド用定数"

    ''' <summary> 列位置定数 </summary>
#Region "側面の幅"
    ''' <summary>
    ''' This is a width, unlike the COLUMN_ constants that follow, which are zero-based grid
    ''' positions from Status at 0 to Result at 3.
    ''' </summary>
    Public Const SCROLLBAR_WIDTH As Integer = 22
#End Region

    ''' <summary> Statusの列位置定数 </summary>
    Public Const COLUMN_STATUS As Integer = 0

    ''' <summary> Itemの列位置定数 </summary>
    Public Const COLUMN_ITEM As Integer = 1

    ''' <summary> Valueの列位置定数 </summary>
    Public Const COLUMN_VALUE As Integer = 2

    ''' <summary> Resultの列位置定数 </summary>
    Public Const COLUMN_RESULT As Integer = 3

    ''' <summary> 変更があった場合 Trueを設定 </summary>
    Public Const IsReadOnly As Boolean = True

    ''' <summary> 変更があった場合 Falseを設定 </summary>
    Public Const NotIsReadOnly As Boolean = False

    ''' <summary> 有効の場合 Trueを設定 </summary>
    Public Const DoControlEnable As Boolean = True

    ''' <summary> 無効の場合 Falseを設定 </summary>
    Public Const DoNotControlEnable As Boolean = False

    ''' <summary> データ表示する場合 Trueを設定 </summary>
    Public Const DoDispValueOnSpread As Boolean = True

    ''' <summary> データ表示しない場合 Falseを設定 </summary>
    Public Const DoNotDispValueOnSpread As Boolean = False

#End Region

#Region "パラメタ制御コントロール用定数"
    ''' <summary> パラメタ制御コントロールテーブル 変更可能項目 </summary>

    Public Enum TypeAdminSetting
      ' Admin Setting
      ctlDeviceName = 0       ' 本体名
      ''' <summary>
      ''' Only ctlDeviceName has an explicit value. Each later member is one more than the one
      ''' before it, so ctlSerialNumber is 1 and ctlOnlineURL is 11. Inserting, removing or
      ''' reordering a member renumbers every member after it, and any stored or compared number
      ''' shifts with it.
      ''' </summary>
      ctlSerialNumber         ' 製造番号
      ctlLocation             ' 設置場所
      ctlAdminName            ' 管理者名前
      ctlAdminPhone           ' 管理者電話番号
      ctlAdminEmail           ' 管理者Email
      ctlSiteName             ' 組織名
      ctlSiteInfo             ' 部署名
      ctlProductURL           ' URL
      ctlCorpURL              ' URL
      ctlSupplyInfo           ' 情報
      ctlOnlineURL            ' オンラインURL

      ' Other Detail
      ctlTwainLockTime        ' TWAIN Lock Time
      ''' <summary>
      ''' Group headings and blank lines do not restart the numbering. ctlTwainLockTime above is 12,
      ''' this member is 13 and ctlCompressJPEG is 14.
      ''' </summary>
      ctlCompressMono         ' Compress Mono
      ctlCompressJPEG         ' Compress JPEG

      ' Fax Function
      ctlFaxID                ' FAX ID
      ''' <summary>
      ''' ctlFaxID above is 15, so this member is 16, and the fax members end with ctlSoundEnable2nd
      ''' at 34.
      ''' </summary>
      ctlFaxIdName            ' FAX ID NAME
      ctlTtiInfo              ' TTIの設定情報
      ctlRtiInfo              ' RTIの設定情報
      ctlDialType             ' ダイヤルタイプ
      ctlReceiveType          ' 受信タイプ
      ctlNumberOfReceive      ' 受信回数
      ctlNumberOfRedial       ' リダイヤル回数
      ctlIntervalOfRedial     ' リダイヤル間隔
      ctlAutoCircuitChange    ' 自動回線変更
      ctlOuterTelSound        ' 外付け電話発信音検出
      ctlOuterTelCallTime     ' 外付け電話コール時間
      ctlAnsweringDevice      ' 留守番電話装置
      ctlSoundEnable          ' サウンド
      ctlSoundVolume          ' 音量
      ctlFaxIDMulti           ' FAX　IDリスト
      ctlLine2Setting         ' 回線２設定
      ctlDialType2nd          ' ダイヤルタイプ（2nd）
      ctlNumberOfReceive2nd   ' 受信回数（2nd）
      ctlSoundEnable2nd       ' サウンド（2nd）

      ' Admin Security
      ctlSecurityLevel        ' セキュリティレベル
      ctlHDDOverWrite         ' ONのとき「上書き消去方式」　（PH40から実装）
      ctlTempOverWrite        ' ONのとき「日に１回一時ファイルを削除」
      ctlAdminSettingLevel    ' OFFのとき「一般ユーザーによる設定を承認」
      ctlPasswordAgreement    ' パスワードを含む設定情報の取扱いに合意する

      ' Power Save
      ctlLowPowerSetting      ' 画面表示：低電力になるまでの時間
      ctlSleepModeSetting     ' スリープモード：スリープモードになるまでの時間
      ctlWeeklyTimerSetting   ' １週間の時間設定
      ctlWorkingDaySetting    ' 稼動日設定
      ctlSavePowerKey         ' 省電力キー
      ctlLowPowerValue        ' 画面表示：低電力の設定値
      ctlSleepMode            ' スリープモード
      ctlWeeklyTimerEnable    ' １週間の時間設定有効
      ''' <summary>
      ''' The weekday members run from Monday to Sunday in consecutive values. Keep this order if a
      ''' day offset from ctlWeeklyTimerMon is used.
      ''' </summary>
      ctlWeeklyTimerMon       ' 月曜日
      ctlWeeklyTimerTue       ' 火曜日
      ctlWeeklyTimerWed       ' 水曜日
      ctlWeeklyTimerThu       ' 木曜日
      ctlWeeklyTimerFri       ' 金曜日
      ctlWeeklyTimerSat       ' 土曜日
      ctlWeeklyTimerSun       ' 日曜日
      ctlWeeklyTimerLunchTimeOff ' 昼休み消灯
      ctlWeeklyTimerOverTime  ' 残業延長時間
      ctlWeeklyTimerOverTimePassword ' パスワード：残業延長
      ctlWorkingDaySettingYear    ' 年
      ctlWorkingDaySettingMonth   ' 月
      ctlWorkingDaySettingDay     ' 日
      ctlWorkingDaySettingEnable  ' 不能日

      ' TCP/IP
      ctlIpDefinitionMethod      ' IPアドレス定義方法
      ctlIpAddress      ' 　IPアドレス
      ctlSubnetmask     ' 　サブネットマスク
      ctlGateway        ' 　デフォルトゲートウェイ
      ctlAutoConfig     ' 　IPv6 /IPv6 Auto Config Enable
      ctlDnsHostName          ' ホスト名
      ctlDnsDomainAutoObtain  ' 　ドメイン名自動取得
      ctlDnsDomainName        ' 　ドメイン
      ctlDnsSearchDomainName1 ' 　ドメイン１　DNS名前解決時に使用するドメイン
      ctlDnsSearchDomainName2 ' 　ドメイン２　DNS名前解決時に使用するドメイン
      ctlDnsSearchDomainName3 ' 　ドメイン３　DNS名前解決時に使用するドメイン
      ctlDnsServerAutoObtain  ' 　DNSサーバーアドレス自動取得
      ''' <summary>
      ''' The three DNS server members are consecutive, with the primary server first.
      ''' </summary>
      ctlDNSServerSetting1    ' 　プライマリDNSサーバーIPアドレス
      ctlDNSServerSetting2    ' 　セカンドDNSサーバーIPアドレス
      ctlDNSServerSetting3    ' 　サードDNSサーバーIPアドレス
      ctlDynamicDnsSetting    ' 　DynamicDNS
      ''' <summary>
      ''' ctlRawPort1 to ctlRawPort6 are consecutive values. An offset of 0 to 5 from ctlRawPort1
      ''' reaches each port only while nothing is placed between them.
      ''' </summary>
      ctlRawPort1             ' 　RAWポート番号１
      ctlRawPort2             ' 　RAWポート番号２
      ctlRawPort3             ' 　RAWポート番号３
      ctlRawPort4             ' 　RAWポート番号４
      ctlRawPort5             ' 　RAWポート番号５
      ctlRawPort6             ' 　RAWポート番号６

      'TCP/IP IP Filtering
      ctlIPFiltering                    ' IP filtering
      ctlIPFilteringAdmissionEnable     ' アドレス範囲を設定し指定されたアドレスのみ接続を許可する
      ''' <summary>
      ''' The five admission ranges are consecutive, and so are the five rejection ranges below.
      ''' Keep each set together and in order so that an offset from Range1 still lands on the
      ''' matching address.
      ''' </summary>
      ctlIPFilteringAdmissionRange1  ' アドレス1
      ctlIPFilteringAdmissionRange2  ' アドレス2
      ctlIPFilteringAdmissionRange3  ' アドレス3
      ctlIPFilteringAdmissionRange4  ' アドレス4
      ctlIPFilteringAdmissionRange5  ' アドレス5
      ctlIPFilteringRejectionEnable     ' アドレス範囲を設定し指定されたアドレスからの接続は拒否する
      ctlIPFilteringRejectionRange1  ' アドレス1
      ctlIPFilteringRejectionRange2  ' アドレス2
      ctlIPFilteringRejectionRange3  ' アドレス3
      ctlIPFilteringRejectionRange4  ' アドレス4
      ctlIPFilteringRejectionRange5  ' アドレス5


      'TCP/IP IPX Protocol
      ctlIPXSettingEnable     ' IPX protocol enable/disable
      ctlNetworkSettingFrameType         ' Network Frame Type
      ctlUserAuthenticationSetting       ' User Authentication Setting

      ' TCP/IP Protocol
      ctlNetWarePrintMode
      ctlPServerServerName
      ctlPServerPassword
      ctlPServerQueueScanRate
      ctlPServerMode
      ctlPServerFileServer
      ctlPServerNdsContext
      ctlPServerNdsTree
      ctlNPrinterPrinterName
      ctlNPrinterPrinterNo

      ''' <summary>
      ''' The blank line above only separates the IPP items. ctlIppSetting is one more than
      ''' ctlNPrinterPrinterNo.
      ''' </summary>
      ctlIppSetting
      ctlIppAcceptingJob
      ctlIppPrintJob
      ctlIppJobEnable
      ctlIppJobCancel
      ctlIppJobAttribute
      ctlIppJobOperation
      ctlIppPrinterAttribute
      ctlIppPrinterName
      ctlIppLocation
      ctlIppInfo
      ''' <summary>
      ''' ctlIppPrinterUri1 to ctlIppPrinterUri8 form one consecutive run of eight values, so the
      ''' same offset rule applies to them.
      ''' </summary>
      ctlIppPrinterUri1
      ctlIppPrinterUri2
      ctlIppPrinterUri3
      ctlIppPrinterUri4
      ctlIppPrinterUri5
      ctlIppPrinterUri6
      ctlIppPrinterUri7
      ctlIppPrinterUri8
      ctlIppAuthSetting

      ' Others
      ctlProxyServerAddress
      ctlProxyPortNo
      ctlFtpSending
      ctlFtpPortNo
      ctlFtpTimeOut
      ctlFtpServer
      ctlSnmpEnable
      ctlSnmpV1V2
      ctlSnmpV3
      ctlSnmpV1
      ctlSnmpUdpPortNo
      ctlSnmpWriteCommunityPermission
      ctlSnmpReadCommunityName
      ctlSnmpWriteCommunityName
      ctlSnmpContextName
      ctlSnmpDiscoveryUser
      ctlSnmpDiscoveryUserName
      ctlSnmpReadUserSecurityLevel
      ctlSnmpReadUserName
      ctlSnmpReadAuthPassword
      ctlSnmpReadPrivacyPassword
      ctlSnmpWriteUserSecurityLevel
      ctlSnmpWriteUserName
      ctlSnmpWriteAuthPassword
      ctlSnmpWritePrivacyPassword

      ' Microsoft
      ctlPrintFunctionEnable
      ctlNetBiosName
      ctlPrintServiceName
      ctlWorkGroup
      ctlWinsEnable
      ctlWinsAutoObtainSetting
      ctlPrimaryWinsServerIpAddress
      ctlSecondaryWinsServerIpAddress
      ctlSmbSendingEnable
      ctlNtlmUserAuth
      ctlNtlmSetting

      ' Apple Talk
      ctlAppleTalkEnable
      ctlAppleTalkPrinterName
      ctlAppleTalkZone
      ctlBonjourEnable
      ctlBonjourName

      ' LDAP クライアント
      ctlLdapEnable
      ctlLdapDefaultServer       ' ディレクトリサービス登録に使用
      ctlLdapServerName
      ctlLdapServerAddress
      ctlLdapPortNo
      ctlLdapSslOn
      ctlLdapSslPortNo
      ctlLdapSearchBase
      ctlLdapMaxResult
      ctlLdapAuthSetting
      ctlLdapServerAuthMethod
      ctlLdapReferral
      ctlLdapTimeOut

      ' Mail
      ctlMailSendEnable               ' メール送信
      ctlMailSendScanSending          ' スキャンイメージ添付
      ctlMailSendStatusNotify         ' ステータス通知
      ctlMailSendTotalCounterNotify   ' トータルカウンタ通知
      ctlMailSendServerAddress        ' メール送信サーバーアドレス
      ctlMailSendPortNo               ' メール送信サーバーポート番号
      ctlMailSendUserSslTsl           ' SSL/TSLの使用
      ctlMailSendSslTslPortNo         ' SSLポート/TSLポート番号
      ctlMailSendTimeOut              ' タイムアウト
      ctlMailSendServerLimit
      ctlMailSendFrom                 ' 差出人
      ctlMailSendAuthSetting
      ctlMailSendBinaryDivision       ' バイナリ分割
      ctlMailReceiveEnable            ' メール受信
      ctlMailReceiveServerAddress     ' メール受信サーバーアドレス
      ctlMailReceivePortNo            ' メール受信サーバーポート番号
      ctlMailReceiveUserSslTsl        ' SSL/TSLの使用
      ctlMailReceiveSslTslPortNo      ' SSLポート/TSLポート番号
      ctlMailReceiveUserName          ' User 名前
      ctlMailReceivePassword          ' Password
      ctlMailReceiveApop              ' APOP認証
      ctlMailReceiveTimeOut           ' タイムアウト

      ' TCP Socket
      ctlTcpSocketEnable              ' TCP Socket enable/disable
      ctlTcpSocketPortNo              ' TCP Socket port no
      ctlTcpSocketUserSslTsl          ' SSL/TSL の使用
      ctlTcpSocketSslPortNo           ' SSL/TSL ポート番号
      ctlTcpSocketAsciiMode           ' Ascii モード
      ctlTcpSocketAsciiModePortNo     ' アスキーモードポート番号

      ' SNTP
      ctlNtpEnable                    ' SNTP enable/disable
      ctlNtpServerAddress             ' SNTP server address
      ctlNtpPortNo                    ' SNTP port no

      ''' <summary>
      ''' These two members have no group heading but still continue the count after ctlNtpPortNo.
      ''' Adding new members after them is the only change that leaves every existing value as it
      ''' is.
      ''' </summary>
      ctlOpenAPIPortNo
      ctlOpenAPISSLPortNo
    End Enum

#End Region

  End Class

End Namespace
