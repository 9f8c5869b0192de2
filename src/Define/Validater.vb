' Loads validation definitions for device settings and checks setting objects against them, with
' all definitions and error values held in shared state. Each area's Init method reads a named
' WSDL through CDescriptionDataInfo and keeps its schema entries in mySchemas. It then walks a
' fresh definition object by reflection, attaches the matching schema element to each CDefineItem,
' and applies tab-separated lines from a text file in the market-area folder. Init is meant to run
' once, first, to set up DefineFileController. The Execute and Executes overloads hand an object
' and the loaded definition to that area's validator, turning any exception into False with
' ErrorStatus set to System.
Namespace Define
    ''' <summary>
    ''' Every member is Shared, so one set of definitions and one error state serve the whole
    ''' application domain. A later Init call or error assignment is seen by every caller.
    ''' </summary>
    Public Class Validater

#Region "■■明示的宣言■■"
        '------------------------------------------------
        ' 全体での共有
        '------------------------------------------------

        '■個別群■
        ''' <summary>Schemaオブジェクト群</summary>
        Private Shared mySchemas As New ArrayList
        ''' <summary>PSDAファイルオブジェクト</summary>
        Private Shared myPsdaFilePath As String
        ''' <summary>エラー内容</summary>
        Private Shared myErrorStatus As Constant.Fixed.ERR_STATUS
        ''' <summary>エラー項目全体(Run_Execute_Valid_DefaultValue/Range/Format)[「エラー属性・エラー内容」＋［パラメータのサイズ分］の場合]</summary>
        Private Shared myErrorFormatPatternValue As String
        ''' <summary>エラー配列位置(Format_Pattern_GetValues時[「エラー属性・エラー内容」＋［パラメータのサイズ］の場合]</summary>
        Private Shared myErrorArrayPoint As Integer

        '■個別群(objectクラスの場合「複数の値・エラー属性・エラー内容」が必要)■
        '▽Enum群
        Private Shared myErrorItem_AUTH_SETTING As Constant.Fixed.AUTH_SETTING
        ''' <summary>
        ''' Like the AUTH_SETTING field above it, each of these enum fields is written only through
        ''' its ErrorItem_ property setter within this class. Nothing here clears them, so each
        ''' keeps the last value assigned until someone assigns it again.
        ''' </summary>
        Private Shared myErrorItem_TRACK_SETTING As Constant.Fixed.TRACK_SETTING
        Private Shared myErrorItem_TRACK_COUNTER As Constant.Fixed.TRACK_COUNTER
        Private Shared myErrorItem_AUTH_USER_SETTING As Constant.Fixed.AUTH_USER_SETTING
        Private Shared myErrorItem_AUTH_COUNTER As Constant.Fixed.AUTH_COUNTER
        Private Shared myErrorItem_ABBR As Constant.Fixed.ABBR
        Private Shared myErrorItem_GROUP_ABBR As Constant.Fixed.GROUP_ABBR
        Private Shared myErrorItem_Scan As Constant.Fixed.SCAN
        Private Shared myErrorItem_System As Constant.Fixed.SYSTEM

        ''' <summary>エラーリスト(objectクラス)</summary>
        Private Shared myErrorLists As New ArrayList

        ''' <summary>
        ''' Each definition starts as an empty instance from its initializer, with no schema element
        ''' or file data applied. The matching Init method swaps in a new, loaded instance, so a
        ''' validation call made before that Init receives this empty one.
        ''' </summary>
        Private Shared myDefAuthSetting As New Objects.Auth.CAuthSetting()
        Private Shared myDefTrackSetting As New Objects.Auth.CTrackSetting()
        Private Shared myDefTrackCounter As New Objects.Auth.CTrackCounter()
        Private Shared myDefAuthUserSetting As New Objects.Auth.CAuthUserSetting()
        Private Shared myDefAuthCounter As New Objects.Auth.CAuthCounter()
        Private Shared myDefAbbr As New Objects.Address.CAbbr()
        Private Shared myDefGroupAbbr As New Objects.Address.CGroupAbbr()
        Private Shared myDefProgramKey As New Objects.Address.CProgramKey()
        ''' <summary>
        ''' The DeviceInfoDetail definitions from here down to WindowsNetwork are loaded by methods
        ''' named InitDevicePermanentSetting_ followed by the area, for example
        ''' InitDevicePermanentSetting_AppleTalk. They are checked through the Executes overloads.
        ''' </summary>
        Private Shared myDefAppleTalk As New Objects.DeviceInfoDetail.CAppleTalk()
        Private Shared myDefBonjour As New Objects.DeviceInfoDetail.CBonjour()
        Private Shared myDefFiltering As New Objects.DeviceInfoDetail.CFiltering()
        Private Shared myDefFtpClient As New Objects.DeviceInfoDetail.CFtpClient()
        Private Shared myDefIpp As New Objects.DeviceInfoDetail.CIpp()
        Private Shared myDefLdap As New Objects.DeviceInfoDetail.CLdap()
        Private Shared myDefMailReceive As New Objects.DeviceInfoDetail.CMailReceive()
        Private Shared myDefMailSend As New Objects.DeviceInfoDetail.CMailSend()
        Private Shared myDefNetWare As New Objects.DeviceInfoDetail.CNetWare()
        Private Shared myDefNtp As New Objects.DeviceInfoDetail.CNtp()
        Private Shared myDefRawPort As New Objects.DeviceInfoDetail.CRawPort()
        Private Shared myDefSnmp As New Objects.DeviceInfoDetail.CSnmp()
        Private Shared myDefSystem As New Objects.DeviceInfoDetail.CSystem()
        Private Shared myDefTcpipGeneral As New Objects.DeviceInfoDetail.CTcpipGeneral()
        Private Shared myDefTcpSocket As New Objects.DeviceInfoDetail.CTcpSocket()
        Private Shared myDefWindowsNetwork As New Objects.DeviceInfoDetail.CWindowsNetwork()
        ''' <summary>
        ''' These permanent-setting definitions are loaded from SetDevicePermanentSetting_ WSDL
        ''' files. The exception is WorkingDayInf, which reads SetWorkingDaySetting.wsdl.
        ''' </summary>
        Private Shared myDefAdmin As New Objects.DevicePermanentSetting.CAdmin()
        Private Shared myDefDateTime As New Objects.DevicePermanentSetting.CDateTime()
        Private Shared myDefFax As New Objects.DevicePermanentSetting.CFax()
        Private Shared myDefPower As New Objects.DevicePermanentSetting.CPower()
        Private Shared myDefScan As New Objects.DevicePermanentSetting.CScan()
        Private Shared myDefWeeklyTimer As New Objects.DevicePermanentSetting.CWeeklyTimer()
        Private Shared myDefWorkingDayInf As New Objects.DevicePermanentSetting.CWorkingDayInf()

        '------------------------------------------------
        ' 定義オブジェクトの参照
        '------------------------------------------------
        Public Shared ReadOnly Property DefAuth_AuthSetting() As Objects.Auth.CAuthSetting
            Get
                ' Returns the field as it is at call time, not a snapshot. Each Init method
                ' assigns a new instance to the field, so a reference a caller obtained earlier
                ' from this or any other Def property keeps pointing at the older object and does
                ' not see a reload.
                Return myDefAuthSetting
            End Get
        End Property

        Public Shared ReadOnly Property DefAuth_TrackSetting() As Objects.Auth.CTrackSetting
            Get
                Return myDefTrackSetting
            End Get
        End Property

        Public Shared ReadOnly Property DefAuth_TrackCounter() As Objects.Auth.CTrackCounter
            Get
                Return myDefTrackCounter
            End Get
        End Property

        Public Shared ReadOnly Property DefAuth_AuthUserSetting() As Objects.Auth.CAuthUserSetting
            Get
                Return myDefAuthUserSetting
            End Get
        End Property

        Public Shared ReadOnly Property DefAuth_AuthCounter() As Objects.Auth.CAuthCounter
            Get
                Return myDefAuthCounter
            End Get
        End Property

        Public Shared ReadOnly Property DefAddress_Abbr() As Objects.Address.CAbbr
            Get
                Return myDefAbbr
            End Get
        End Property

        Public Shared ReadOnly Property DefAddress_GroupAbbr() As Objects.Address.CGroupAbbr
            Get
                Return myDefGroupAbbr
            End Get
        End Property

        Public Shared ReadOnly Property DefAddress_ProgramKey() As Objects.Address.CProgramKey
            Get
                Return myDefProgramKey
            End Get
        End Property

        Public Shared ReadOnly Property DefDeviceInfoDetail_AppleTalk() As Objects.DeviceInfoDetail.CAppleTalk
            Get
                Return myDefAppleTalk
            End Get
        End Property

        Public Shared ReadOnly Property DefDeviceInfoDetail_Bonjour() As Objects.DeviceInfoDetail.CBonjour
            Get
                Return myDefBonjour
            End Get
        End Property

        Public Shared ReadOnly Property DefDeviceInfoDetail_Filtering() As Objects.DeviceInfoDetail.CFiltering
            Get
                Return myDefFiltering
            End Get
        End Property

        Public Shared ReadOnly Property DefDeviceInfoDetail_FtpClient() As Objects.DeviceInfoDetail.CFtpClient
            Get
                Return myDefFtpClient
            End Get
        End Property

        Public Shared ReadOnly Property DefDeviceInfoDetail_Ipp() As Objects.DeviceInfoDetail.CIpp
            Get
                Return myDefIpp
            End Get
        End Property

        Public Shared ReadOnly Property DefDeviceInfoDetail_Ldap() As Objects.DeviceInfoDetail.CLdap
            Get
                Return myDefLdap
            End Get
        End Property

        Public Shared ReadOnly Property DefDeviceInfoDetail_MailReceive() As Objects.DeviceInfoDetail.CMailReceive
            Get
                Return myDefMailReceive
            End Get
        End Property

        Public Shared ReadOnly Property DefDeviceInfoDetail_MailSend() As Objects.DeviceInfoDetail.CMailSend
            Get
                Return myDefMailSend
            End Get
        End Property

        Public Shared ReadOnly Property DefDeviceInfoDetail_NetWare() As Objects.DeviceInfoDetail.CNetWare
            Get
                Return myDefNetWare
            End Get
        End Property

        Public Shared ReadOnly Property DefDeviceInfoDetail_Ntp() As Objects.DeviceInfoDetail.CNtp
            Get
                Return myDefNtp
            End Get
        End Property

        Public Shared ReadOnly Property DefDeviceInfoDetail_RawPort() As Objects.DeviceInfoDetail.CRawPort
            Get
                Return myDefRawPort
            End Get
        End Property

        Public Shared ReadOnly Property DefDeviceInfoDetail_Snmp() As Objects.DeviceInfoDetail.CSnmp
            Get
                Return myDefSnmp
            End Get
        End Property

        Public Shared ReadOnly Property DefDeviceInfoDetail_System() As Objects.DeviceInfoDetail.CSystem
            Get
                Return myDefSystem
            End Get
        End Property

        Public Shared ReadOnly Property DefDeviceInfoDetail_TcpipGeneral() As Objects.DeviceInfoDetail.CTcpipGeneral
            Get
                Return myDefTcpipGeneral
            End Get
        End Property

        Public Shared ReadOnly Property DefDeviceInfoDetail_TcpSocket() As Objects.DeviceInfoDetail.CTcpSocket
            Get
                Return myDefTcpSocket
            End Get
        End Property

        Public Shared ReadOnly Property DefDeviceInfoDetail_WindowsNetwork() As Objects.DeviceInfoDetail.CWindowsNetwork
            Get
                Return myDefWindowsNetwork
            End Get
        End Property

        Public Shared ReadOnly Property DefDevicePermanentSetting_Admin() As Objects.DevicePermanentSetting.CAdmin
            Get
                Return myDefAdmin
            End Get
        End Property

        Public Shared ReadOnly Property DefDevicePermanentSetting_DateTime() As Objects.DevicePermanentSetting.CDateTime
            Get
                Return myDefDateTime
            End Get
        End Property

        Public Shared ReadOnly Property DefDevicePermanentSetting_Fax() As Objects.DevicePermanentSetting.CFax
            Get
                Return myDefFax
            End Get
        End Property

        Public Shared ReadOnly Property DefDevicePermanentSetting_Power() As Objects.DevicePermanentSetting.CPower
            Get
                Return myDefPower
            End Get
        End Property

        Public Shared ReadOnly Property DefDevicePermanentSetting_Scan() As Objects.DevicePermanentSetting.CScan
            Get
                Return myDefScan
            End Get
        End Property

        Public Shared ReadOnly Property DefDevicePermanentSetting_WeeklyTimer() As Objects.DevicePermanentSetting.CWeeklyTimer
            Get
                Return myDefWeeklyTimer
            End Get
        End Property

        Public Shared ReadOnly Property DefDevicePermanentSetting_WorkingDay() As Objects.DevicePermanentSetting.CWorkingDayInf
            Get
                Return myDefWorkingDayInf
            End Get
        End Property

        '------------------------------------------------
        ' エラー情報
        '------------------------------------------------
        Public Shared Property ErrorStatus() As Constant.Fixed.ERR_STATUS
            Get
                ' Each Execute and Executes overload, and ExecuteDomainName, writes System here
                ' when its validator throws. Nothing in this class resets the value before a
                ' check, so a caller that reads it after a False must allow for a value left from
                ' an earlier call or set elsewhere.
                Return myErrorStatus
            End Get
            Set(ByVal value As Constant.Fixed.ERR_STATUS)
                myErrorStatus = value
            End Set
        End Property

        Public Shared Property ErrorFormatPatternValue() As String
            Get
                ' Plain storage with no checks. Within this class the value is only read back by
                ' this getter, so its content is whatever the last outside assignment left.
                Return myErrorFormatPatternValue
            End Get
            Set(ByVal value As String)
                myErrorFormatPatternValue = value
            End Set
        End Property

        Public Shared Property ErrorArrayPoint() As Integer
            Get
                ' Like ErrorFormatPatternValue, this is an unchecked shared integer that this
                ' class itself never sets or interprets; any range comes from the code that
                ' assigns it.
                Return myErrorArrayPoint
            End Get
            Set(ByVal value As Integer)
                myErrorArrayPoint = value
            End Set
        End Property

        Public Shared Property ErrorLists() As ArrayList
            Get
                ' Returns the live shared list, not a copy, so callers that add to it or clear it
                ' change what every other caller sees. The setter replaces the list reference
                ' outright, including with Nothing, which later readers would then receive.
                Return myErrorLists
            End Get
            Set(ByVal value As ArrayList)
                myErrorLists = value
            End Set
        End Property

        ''' <summary>
        ''' Pure accessor over the shared enum field. Nothing in this class maps the value back to a
        ''' definition item or checks it against the enum's members.
        ''' </summary>
        Public Shared Property ErrorItem_AUTH_SETTING() As Constant.Fixed.AUTH_SETTING
            Get
                Return myErrorItem_AUTH_SETTING
            End Get
            Set(ByVal value As Constant.Fixed.AUTH_SETTING)
                myErrorItem_AUTH_SETTING = value
            End Set
        End Property

        Public Shared Property ErrorItem_TRACK_SETTING() As Constant.Fixed.TRACK_SETTING
            Get
                Return myErrorItem_TRACK_SETTING
            End Get
            Set(ByVal value As Constant.Fixed.TRACK_SETTING)
                myErrorItem_TRACK_SETTING = value
            End Set
        End Property

        Public Shared Property ErrorItem_TRACK_COUNTER() As Constant.Fixed.TRACK_COUNTER
            Get
                Return myErrorItem_TRACK_COUNTER
            End Get
            Set(ByVal value As Constant.Fixed.TRACK_COUNTER)
                myErrorItem_TRACK_COUNTER = value
            End Set
        End Property

        Public Shared Property ErrorItem_AUTH_USER_SETTING() As Constant.Fixed.AUTH_USER_SETTING
            Get
                Return myErrorItem_AUTH_USER_SETTING
            End Get
            Set(ByVal value As Constant.Fixed.AUTH_USER_SETTING)
                myErrorItem_AUTH_USER_SETTING = value
            End Set
        End Property

        Public Shared Property ErrorItem_AUTH_COUNTER() As Constant.Fixed.AUTH_COUNTER
            Get
                Return myErrorItem_AUTH_COUNTER
            End Get
            Set(ByVal value As Constant.Fixed.AUTH_COUNTER)
                myErrorItem_AUTH_COUNTER = value
            End Set
        End Property

        Public Shared Property ErrorItem_ABBR() As Constant.Fixed.ABBR
            Get
                Return myErrorItem_ABBR
            End Get
            Set(ByVal value As Constant.Fixed.ABBR)
                myErrorItem_ABBR = value
            End Set
        End Property

        Public Shared Property ErrorItem_GROUP_ABBR() As Constant.Fixed.GROUP_ABBR
            Get
                Return myErrorItem_GROUP_ABBR
            End Get
            Set(ByVal value As Constant.Fixed.GROUP_ABBR)
                myErrorItem_GROUP_ABBR = value
            End Set
        End Property

        Public Shared Property ErrorItem_SCAN() As Constant.Fixed.SCAN
            Get
                Return myErrorItem_Scan
            End Get
            Set(ByVal value As Constant.Fixed.SCAN)
                myErrorItem_Scan = value
            End Set
        End Property

        Public Shared Property ErrorItem_SYSTEM() As Constant.Fixed.SYSTEM
            Get
                Return myErrorItem_System
            End Get
            Set(ByVal value As Constant.Fixed.SYSTEM)
                myErrorItem_System = value
            End Set
        End Property

        ''' <summary>
        ''' 各種定義ファイル格納フォルダパスを設定(メソッド呼出し後1度のみコールされる)
        ''' </summary>
        ''' <param name="strDataFolderPath">Systemフォルダパス(/data)格納フォルダパス</param>
        ''' <param name="strMarketArea">市場情報</param>
        ''' <remarks>メソッド呼出し後1度のみコールされる</remarks>
        Public Shared Sub Init(ByVal strDataFolderPath As String, _
                ByVal strMarketArea As String, _
                ByVal blnIsLocalFileManagement As Boolean, _
                ByVal strHostAddress As String)
            ' WSDLファイルの設定
            Utilitys.DefineFileController.Init(strDataFolderPath, strMarketArea)
            ' DefineFileController.Init above receives the data folder and market area.
            ' setFileToObjects later reads DefineFileController.DefineMarketAreaFolderPath, and
            ' the remarks ask for this method to run once, so call it before any Init* loader. The
            ' WSDL site is set only when files are not managed locally; with local management
            ' strHostAddress is ignored.
            If blnIsLocalFileManagement = False Then
                ' 端末ファイル参照時はWSDLファイル配信サイト情報を設定
                Utilitys.DefineFileController.SetWSDLFile(strHostAddress)
            End If
        End Sub
        ''' <summary>
        ''' 初期設定($Auth_AuthSetting)
        ''' </summary>
        Public Shared Sub InitAuth_AuthSetting()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo

            ' CDescriptionDataInfo is given a bare WSDL file name and locates the file itself. The
            ' same five steps repeat in every loader below, differing only in WSDL name, root name
            ' and text file name.
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDevicePermanentSetting_Authentication.wsdl")

            ' Replaces the shared mySchemas, which setSchemaToObjects reads through searchElement,
            ' so this lookup must come before setSchemaToObjects. Entries left by the previous
            ' loader are discarded. The name given here is not part of the keys setSchemaToObjects
            ' searches with.
            mySchemas = objDescriptionDataInfo.SearchSehemas("AuthSetting")

            ' A new object is built instead of reloading the old one, so no item state from an
            ' earlier load carries over. References already obtained from DefAuth_AuthSetting
            ' still point at the old object.
            myDefAuthSetting = New Objects.Auth.CAuthSetting()
            ' Called without a prefix, so schema keys are property paths without the root name.
            ' For example, an item under a property mapped to Sub is looked up as Sub.Item.
            setSchemaToObjects(myDefAuthSetting)
            ' Here the root name is the prefix, so lines in AuthSetting.txt must begin with keys
            ' such as AuthSetting.Sub.Item. A line whose key matches no item is skipped without
            ' error.
            setFileToObjects(myDefAuthSetting, "AuthSetting", "AuthSetting.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($Auth_TrackSetting)
        ''' </summary>
        Public Shared Sub InitAuth_TrackSetting()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetTrackSetting.wsdl")
            ' The root name is Track rather than TrackSetting, and the same string prefixes the
            ' keys in Track.txt.
            mySchemas = objDescriptionDataInfo.SearchSehemas("Track")

            myDefTrackSetting = New Objects.Auth.CTrackSetting()
            setSchemaToObjects(myDefTrackSetting)
            setFileToObjects(myDefTrackSetting, "Track", "Track.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($Auth_TrackCounter)
        ''' </summary>
        Public Shared Sub InitAuth_TrackCounter()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetTrackCounter.wsdl")
            ' Schema elements and file keys are both matched by converted property name. Renaming
            ' a property in the definition class therefore has to be mirrored in the WSDL element
            ' names and in the keys of TrackCounter.txt; the same holds for every loader.
            mySchemas = objDescriptionDataInfo.SearchSehemas("TrackCounter")

            myDefTrackCounter = New Objects.Auth.CTrackCounter()
            setSchemaToObjects(myDefTrackCounter)
            setFileToObjects(myDefTrackCounter, "TrackCounter", "TrackCounter.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($Auth_AuthUserSetting)
        ''' </summary>
        Public Shared Sub InitAuth_AuthUserSetting()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetUserAuthSetting.wsdl")
            ' The WSDL is SetUserAuthSetting.wsdl while the root and text file use
            ' AuthUserSetting. Only the root string ties the schema search and the file keys
            ' together.
            mySchemas = objDescriptionDataInfo.SearchSehemas("AuthUserSetting")

            myDefAuthUserSetting = New Objects.Auth.CAuthUserSetting()
            setSchemaToObjects(myDefAuthUserSetting)
            setFileToObjects(myDefAuthUserSetting, "AuthUserSetting", "AuthUserSetting.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($Auth_AuthCounter)
        ''' </summary>
        Public Shared Sub InitAuth_AuthCounter()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetAuthCounter.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("AuthCounter")

            myDefAuthCounter = New Objects.Auth.CAuthCounter()
            setSchemaToObjects(myDefAuthCounter)
            setFileToObjects(myDefAuthCounter, "AuthCounter", "AuthCounter.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($Address_Abbr)
        ''' </summary>
        Public Shared Sub InitAddress_Abbr()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetAbbr.wsdl")
            ' The Auth and Address definitions are used only by Execute overloads, plus
            ' ExecuteDomainName for AuthSetting, never by Executes.
            mySchemas = objDescriptionDataInfo.SearchSehemas("Abbr")

            myDefAbbr = New Objects.Address.CAbbr()
            setSchemaToObjects(myDefAbbr)
            setFileToObjects(myDefAbbr, "Abbr", "Abbr.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($Address_GroupAbbr)
        ''' </summary>
        Public Shared Sub InitAddress_GroupAbbr()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetGroupAbbr.wsdl")
            ' The root here is the request type name TypeAppReqSetGroupAbbr, and the file step
            ' reuses it. Keys in GroupAbbr.txt therefore begin with TypeAppReqSetGroupAbbr. rather
            ' than GroupAbbr.
            mySchemas = objDescriptionDataInfo.SearchSehemas("TypeAppReqSetGroupAbbr")

            myDefGroupAbbr = New Objects.Address.CGroupAbbr()
            setSchemaToObjects(myDefGroupAbbr)
            setFileToObjects(myDefGroupAbbr, "TypeAppReqSetGroupAbbr", "GroupAbbr.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($Address_ProgramKey)
        ''' </summary>
        Public Shared Sub InitAddress_ProgramKey()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            ' The WSDL name carries the suffix _ProgramKey, while the root and file name are plain
            ' ProgramKey.
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetProgramKey_ProgramKey.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("ProgramKey")

            myDefProgramKey = New Objects.Address.CProgramKey()
            setSchemaToObjects(myDefProgramKey)
            setFileToObjects(myDefProgramKey, "ProgramKey", "ProgramKey.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DeviceInfoDetail_AppleTalk)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_AppleTalk()
            ' Although named InitDevicePermanentSetting_AppleTalk, this loads the DeviceInfoDetail
            ' WSDL into myDefAppleTalk, which the Executes overload for the AppleTalk network
            ' object uses. The loaders through WindowsNetwork follow the same naming.
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDeviceInfoDetail_AppleTalk.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("AppleTalk")

            myDefAppleTalk = New Objects.DeviceInfoDetail.CAppleTalk()
            setSchemaToObjects(myDefAppleTalk)
            setFileToObjects(myDefAppleTalk, "AppleTalk", "AppleTalk.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DeviceInfoDetail_Bonjour)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_Bonjour()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDeviceInfoDetail_Bonjour.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("Bonjour")

            myDefBonjour = New Objects.DeviceInfoDetail.CBonjour()
            setSchemaToObjects(myDefBonjour)
            setFileToObjects(myDefBonjour, "Bonjour", "Bonjour.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DeviceInfoDetail_Filtering)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_Filtering()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDeviceInfoDetail_Filtering.wsdl")
            ' The Filtering definition loaded here is what Executes applies to a CIPFiltering
            ' object.
            mySchemas = objDescriptionDataInfo.SearchSehemas("Filtering")

            myDefFiltering = New Objects.DeviceInfoDetail.CFiltering()
            setSchemaToObjects(myDefFiltering)
            setFileToObjects(myDefFiltering, "Filtering", "Filtering.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DeviceInfoDetail_FtpClient)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_FtpClient()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDeviceInfoDetail_FtpClient.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("FtpClient")

            myDefFtpClient = New Objects.DeviceInfoDetail.CFtpClient()
            setSchemaToObjects(myDefFtpClient)
            setFileToObjects(myDefFtpClient, "FtpClient", "FtpClient.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DeviceInfoDetail_Ipp)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_Ipp()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDeviceInfoDetail_Ipp.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("Ipp")

            myDefIpp = New Objects.DeviceInfoDetail.CIpp()
            setSchemaToObjects(myDefIpp)
            setFileToObjects(myDefIpp, "Ipp", "Ipp.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DeviceInfoDetail_Ldap)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_Ldap()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDeviceInfoDetail_Ldap.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("Ldap")

            myDefLdap = New Objects.DeviceInfoDetail.CLdap()
            setSchemaToObjects(myDefLdap)
            setFileToObjects(myDefLdap, "Ldap", "Ldap.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DeviceInfoDetail_MailReceive)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_MailReceive()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDeviceInfoDetail_MailReceive.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("MailReceive")

            myDefMailReceive = New Objects.DeviceInfoDetail.CMailReceive()
            setSchemaToObjects(myDefMailReceive)
            setFileToObjects(myDefMailReceive, "MailReceive", "MailReceive.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DeviceInfoDetail_MailSend)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_MailSend()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDeviceInfoDetail_MailSend.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("MailSend")

            myDefMailSend = New Objects.DeviceInfoDetail.CMailSend()
            setSchemaToObjects(myDefMailSend)
            setFileToObjects(myDefMailSend, "MailSend", "MailSend.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DeviceInfoDetail_NetWare)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_NetWare()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            ' The WSDL name is spelled Netware while the root and text file use NetWare.
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDeviceInfoDetail_Netware.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("NetWare")

            myDefNetWare = New Objects.DeviceInfoDetail.CNetWare()
            setSchemaToObjects(myDefNetWare)
            setFileToObjects(myDefNetWare, "NetWare", "NetWare.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DeviceInfoDetail_Ntp)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_Ntp()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDeviceInfoDetail_Ntp.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("Ntp")

            myDefNtp = New Objects.DeviceInfoDetail.CNtp()
            setSchemaToObjects(myDefNtp)
            setFileToObjects(myDefNtp, "Ntp", "Ntp.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DeviceInfoDetail_RawPort)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_RawPort()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDeviceInfoDetail_RawPort.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("RawPort")

            myDefRawPort = New Objects.DeviceInfoDetail.CRawPort()
            setSchemaToObjects(myDefRawPort)
            setFileToObjects(myDefRawPort, "RawPort", "RawPort.txt")
        End Sub


        ''' <summary>
        ''' 初期設定($DeviceInfoDetail_Snmp)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_Snmp()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDeviceInfoDetail_Snmp.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("Snmp")

            myDefSnmp = New Objects.DeviceInfoDetail.CSnmp()
            setSchemaToObjects(myDefSnmp)
            setFileToObjects(myDefSnmp, "Snmp", "Snmp.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DeviceInfoDetail_System)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_System()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDeviceInfoDetail_System.wsdl")
            ' The root is System, but the text file is System(Info).txt. This definition is used
            ' by Executes for CDeviceGeneralInfo through SystemInfo.Valids.
            mySchemas = objDescriptionDataInfo.SearchSehemas("System")

            myDefSystem = New Objects.DeviceInfoDetail.CSystem()
            setSchemaToObjects(myDefSystem)
            setFileToObjects(myDefSystem, "System", "System(Info).txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DeviceInfoDetail_TcpipGeneral)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_TcpipGeneral()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDeviceInfoDetail_TcpipGeneral.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("TcpipGeneral")

            myDefTcpipGeneral = New Objects.DeviceInfoDetail.CTcpipGeneral()
            setSchemaToObjects(myDefTcpipGeneral)
            setFileToObjects(myDefTcpipGeneral, "TcpipGeneral", "TcpipGeneral.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DeviceInfoDetail_TcpSocket)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_TcpSocket()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDeviceInfoDetail_TcpSocket.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("TcpSocket")

            ' The TcpSocket definition loaded here is the only one whose validator also receives
            ' the device object, through the two-argument Executes overload.
            myDefTcpSocket = New Objects.DeviceInfoDetail.CTcpSocket()
            setSchemaToObjects(myDefTcpSocket)
            setFileToObjects(myDefTcpSocket, "TcpSocket", "TcpSocket.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DeviceInfoDetail_WindowsNetwork)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_WindowsNetwork()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDeviceInfoDetail_WindowsNetwork.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("WindowsNetwork")

            myDefWindowsNetwork = New Objects.DeviceInfoDetail.CWindowsNetwork()
            setSchemaToObjects(myDefWindowsNetwork)
            setFileToObjects(myDefWindowsNetwork, "WindowsNetwork", "WindowsNetwork.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DevicePermanentSetting_Admin)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_Admin()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDevicePermanentSetting_Admin.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("Admin")

            myDefAdmin = New Objects.DevicePermanentSetting.CAdmin()
            setSchemaToObjects(myDefAdmin)
            setFileToObjects(myDefAdmin, "Admin", "Admin.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DevicePermanentSetting_DateTime)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_DateTime()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDevicePermanentSetting_DateTime.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("DateTime")

            myDefDateTime = New Objects.DevicePermanentSetting.CDateTime()
            setSchemaToObjects(myDefDateTime)
            setFileToObjects(myDefDateTime, "DateTime", "DateTime.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DevicePermanentSetting_Fax)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_Fax()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDevicePermanentSetting_Fax.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("Fax")

            myDefFax = New Objects.DevicePermanentSetting.CFax()
            setSchemaToObjects(myDefFax)
            setFileToObjects(myDefFax, "Fax", "Fax.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DevicePermanentSetting_Power)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_Power()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDevicePermanentSetting_Power.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("Power")

            myDefPower = New Objects.DevicePermanentSetting.CPower()
            setSchemaToObjects(myDefPower)
            setFileToObjects(myDefPower, "Power", "Power.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DevicePermanentSetting_Scan)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_Scan()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDevicePermanentSetting_Scan.wsdl")
            ' myDefScan feeds two checks: Execute calls Scan.Valid and Executes calls Scan.Valids,
            ' both with this definition.
            mySchemas = objDescriptionDataInfo.SearchSehemas("Scan")

            myDefScan = New Objects.DevicePermanentSetting.CScan()
            setSchemaToObjects(myDefScan)
            setFileToObjects(myDefScan, "Scan", "Scan.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DevicePermanentSetting_WeeklyTimer)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_WeeklyTimer()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetDevicePermanentSetting_WeeklyTimer.wsdl")
            mySchemas = objDescriptionDataInfo.SearchSehemas("WeeklyTimer")

            myDefWeeklyTimer = New Objects.DevicePermanentSetting.CWeeklyTimer()
            setSchemaToObjects(myDefWeeklyTimer)
            setFileToObjects(myDefWeeklyTimer, "WeeklyTimer", "WeeklyTimer.txt")
        End Sub

        ''' <summary>
        ''' 初期設定($DevicePermanentSetting_WorkingDayInf)
        ''' </summary>
        Public Shared Sub InitDevicePermanentSetting_WorkingDayInf()
            Dim objDescriptionDataInfo As Define.Schema.Info.CDescriptionDataInfo
            objDescriptionDataInfo = New Schema.Info.CDescriptionDataInfo("SetWorkingDaySetting.wsdl")
            ' As with GroupAbbr, the root is a request type name, TypeAppReqSetWorkingDaySetting,
            ' reused as the file prefix, so WorkingDaySetting.txt keys begin with it.
            mySchemas = objDescriptionDataInfo.SearchSehemas("TypeAppReqSetWorkingDaySetting")

            myDefWorkingDayInf = New Objects.DevicePermanentSetting.CWorkingDayInf()
            setSchemaToObjects(myDefWorkingDayInf)
            setFileToObjects(myDefWorkingDayInf, "TypeAppReqSetWorkingDaySetting", "WorkingDaySetting.txt")
        End Sub

        ''' <summary>
        ''' 正当性チェック($Auth_AuthSetting)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Execute(ByVal objCheckObject As DataObject.Device.UserAuth.CAuthSetting) As Boolean
            ' The Try catches every exception from the validator, drops the exception object, and
            ' records only that one occurred in ErrorStatus. A False return therefore covers both
            ' a rejected object and a failure. ErrorStatus equal to System marks the failure path
            ' here, bearing in mind it is not cleared first.
            Try
                ' myDefAuthSetting is read at call time, so the check uses whatever
                ' InitAuth_AuthSetting last loaded, or the empty initial instance if that loader
                ' never ran.
                Return Valid.UserAuth.AuthSetting.Valid(objCheckObject, myDefAuthSetting)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Checks one domain name string against the same AuthSetting definition instead of a whole
        ''' object, with the same catch-to-System handling as the Execute overloads.
        ''' </summary>
        Public Shared Function ExecuteDomainName(ByVal strDomainName As String) As Boolean
            Try
                Return Valid.UserAuth.AuthSetting.ValidDomainName(strDomainName, myDefAuthSetting)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($Auth_TrackSetting)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Execute(ByVal objAuthSetting As DataObject.Device.UserAuth.CAuthSetting, ByVal objCheckObject As DataObject.Device.UserAuth.Parameter.CTrackSetting) As Boolean
            Try
                ' The auth setting is passed alongside the track setting as a second input to the
                ' validator; only the track definition is handed over as a definition.
                Return Valid.UserAuth.TrackSetting.Valid(objAuthSetting, objCheckObject, myDefTrackSetting)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($Auth_TrackCounter)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Execute(ByVal objCheckObject As DataObject.Device.UserAuth.Parameter.CTrackCounter) _
                As Boolean
            Try
                Return Valid.UserAuth.TrackCounter.Valid(objCheckObject, myDefTrackCounter)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($Auth_AuthUserSetting)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Execute(ByVal objCheckObject As DataObject.Device.UserAuth.Parameter.CAuthUserSetting) _
                As Boolean
            Try
                Return Valid.UserAuth.AuthUserSetting.Valid(objCheckObject, myDefAuthUserSetting)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($Auth_AuthCounter)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Execute(ByVal objCheckObject As DataObject.Device.UserAuth.Parameter.CAuthCounter) _
                As Boolean
            Try
                Return Valid.UserAuth.AuthCounter.Valid(objCheckObject, myDefAuthCounter)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($Address_Abbr)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Execute(ByVal objCheckObject As DataObject.Device.Address.CAbbr) As Boolean
            Try
                Return Valid.Address.Abbr.Valid(objCheckObject, myDefAbbr)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($Address_GroupAbbr)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Execute(ByVal objCheckObject As DataObject.Device.Address.CGroupAbbr) As Boolean
            Try
                Return Valid.Address.GroupAbbr.Valid(objCheckObject, myDefGroupAbbr)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($Address_ProgramKey)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Execute(ByVal objCheckObject As DataObject.Device.Address.CProgramKey) As Boolean
            Try
                Return Valid.Address.ProgramKey.Valid(objCheckObject, myDefProgramKey)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($DeviceInfoDetail_Scan)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Execute(ByVal objCheckObject As DataObject.Device.AdminSetting.Permanent.CScan) _
                As Boolean
            ' Execute and Executes both accept CScan and both use myDefScan, but this one calls
            ' Scan.Valid while the Executes overload calls Scan.Valids. Which name the caller uses
            ' decides the check.
            Try
                Return Valid.DevicePermanentSetting.Scan.Valid(objCheckObject, myDefScan)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($ObjectList_Network_AppleTalk)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CAppleTalk) As Boolean
            ' The Executes overloads mirror Execute but call each validator's Valids method. The
            ' argument's declared type selects the overload, so a new setting type needs its own
            ' overload and its own loaded definition.
            Try
                Return Valid.DeviceInfoDetail.AppleTalk.Valids(objCheckObject, myDefAppleTalk)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($ObjectList_Network_Bonjour)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CBonjour) As Boolean
            Try
                Return Valid.DeviceInfoDetail.Bonjour.Valids(objCheckObject, myDefBonjour)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($ObjectList_Network_Filtering)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CIPFiltering) As Boolean
            Try
                Return Valid.DeviceInfoDetail.Filtering.Valids(objCheckObject, myDefFiltering)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($ObjectList_Network_FtpClient)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CFtpClient) As Boolean
            Try
                Return Valid.DeviceInfoDetail.FtpClient.Valids(objCheckObject, myDefFtpClient)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($ObjectList_Network_Ipp)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CIpp) As Boolean
            Try
                Return Valid.DeviceInfoDetail.Ipp.Valids(objCheckObject, myDefIpp)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($ObjectList_Network_Ldap)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CLdap) As Boolean
            Try
                Return Valid.DeviceInfoDetail.Ldap.Valids(objCheckObject, myDefLdap)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($ObjectList_Network_MailReceive)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CMailReceive) As Boolean
            Try
                Return Valid.DeviceInfoDetail.MailReceive.Valids(objCheckObject, myDefMailReceive)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($ObjectList_Network_MailSend)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CMailSend) As Boolean
            Try
                Return Valid.DeviceInfoDetail.MailSend.Valids(objCheckObject, myDefMailSend)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($ObjectList_Network_NetWare)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CNetWare) As Boolean
            Try
                Return Valid.DeviceInfoDetail.NetWare.Valids(objCheckObject, myDefNetWare)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($ObjectList_Network_Ntp)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CNtp) As Boolean
            Try
                Return Valid.DeviceInfoDetail.Ntp.Valids(objCheckObject, myDefNtp)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($ObjectList_Network_RawPort)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CRawPort) As Boolean
            Try
                Return Valid.DeviceInfoDetail.RawPort.Valids(objCheckObject, myDefRawPort)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($ObjectList_Network_Snmp)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CSnmp) As Boolean
            Try
                Return Valid.DeviceInfoDetail.Snmp.Valids(objCheckObject, myDefSnmp)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($ObjectList_Detail_DeviceGeneralInfo)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.DetailInfo.CDeviceGeneralInfo) As Boolean
            Try
                ' The general info object is checked by SystemInfo.Valids against the definition
                ' that InitDevicePermanentSetting_System loaded from System(Info).txt.
                Return Valid.DeviceInfoDetail.SystemInfo.Valids(objCheckObject, myDefSystem)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($ObjectList_Network_TcpipGeneral)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CTcpipGeneral) As Boolean
            Try
                Return Valid.DeviceInfoDetail.TcpipGeneral.Valids(objCheckObject, myDefTcpipGeneral)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($ObjectList_Network_TcpSocket)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CTcpSocket, _
            ByVal objDeviceInfo As DataObject.CDevice) As Boolean
            Try
                ' Device info goes in as the third argument, after the definition. This is the
                ' only overload in this class that forwards a device object.
                Return Valid.DeviceInfoDetail.TcpSocket.Valids(objCheckObject, myDefTcpSocket, objDeviceInfo)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($ObjectList_Network_WindowsNetwork)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CWindowsNetwork) As Boolean
            Try
                Return Valid.DeviceInfoDetail.WindowsNetwork.Valids(objCheckObject, myDefWindowsNetwork)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($DevicePermanentSetting_Admin)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Permanent.CAdmin) As Boolean
            Try
                Return Valid.DevicePermanentSetting.Admin.Valids(objCheckObject, myDefAdmin)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($DevicePermanentSetting_DateTime)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Permanent.CDateTimeSetting) As Boolean
            Try
                ' A CDateTimeSetting is checked against the definition loaded by
                ' InitDevicePermanentSetting_DateTime.
                Return Valid.DevicePermanentSetting.DateTime.Valids(objCheckObject, myDefDateTime)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($DevicePermanentSetting_Fax)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Permanent.CPermanentFax) As Boolean
            Try
                ' A CPermanentFax is checked against the Fax definition loaded from
                ' SetDevicePermanentSetting_Fax.wsdl and Fax.txt.
                Return Valid.DevicePermanentSetting.Fax.Valids(objCheckObject, myDefFax)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($DevicePermanentSetting_Power)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Permanent.CPower) As Boolean
            Try
                Return Valid.DevicePermanentSetting.Power.Valids(objCheckObject, myDefPower)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($DevicePermanentSetting_Scan)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Permanent.CScan) As Boolean
            Try
                Return Valid.DevicePermanentSetting.Scan.Valids(objCheckObject, myDefScan)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($DevicePermanentSetting_WeeklyTimer)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Permanent.CWeeklyTimer) As Boolean
            Try
                Return Valid.DevicePermanentSetting.WeeklyTimer.Valids(objCheckObject, myDefWeeklyTimer)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 正当性チェック($DevicePermanentSetting_WorkingDayInf)
        ''' </summary>
        ''' <param name="objCheckObject">正当性チェックを行うオブジェクト</param>
        ''' <returns>正当性チェック結果</returns>
        Public Shared Function Executes(ByVal objCheckObject As DataObject.Device.AdminSetting.Permanent.CWorkingDaySetting) As Boolean
            Try
                ' A CWorkingDaySetting is checked against the definition from
                ' InitDevicePermanentSetting_WorkingDayInf, whose file keys start with
                ' TypeAppReqSetWorkingDaySetting.
                Return Valid.DevicePermanentSetting.WorkingDayInf.Valids(objCheckObject, myDefWorkingDayInf)
            Catch exp As Exception
                myErrorStatus = Constant.Fixed.ERR_STATUS.System
                Return False
            End Try
        End Function
#End Region

        ''' <summary>
        ''' オブジェクトクラスに各種定義ファイルの定義を設定(※function)
        ''' </summary>
        ''' <param name="strSimpleClass">クラスパス文字列</param>
        ''' <param name="strFileName">ファイル名称</param>
        ''' <param name="objClass">設定対象の定義オブジェクト⇒直接設定される為コレクションインデックスが</param>
        ''' <remarks>クラス名="CAuthSetting", ファイル名スタック="AuthSetting.txt"</remarks>
        Private Shared Sub setFileToObjects(ByVal objClass As Object, ByVal strSimpleClass As String, ByVal strFileName As String)
            ' Reads every line of the named file from the market-area folder. For each line it
            ' finds the definition item named by the first field and passes all fields to that
            ' item. Changes are made in place on items objClass already owns, so nothing is
            ' returned, and an empty file leaves every item as setSchemaToObjects left it.
            Dim objFile As ArrayList
            Dim strValues() As String
            Dim objDefineItem As Objects.Defines.Parameter.CDefineItem
            Dim i As Integer

            ' ファイル配下全項目を読み込む
            objFile = Utilitys.FileReader.getLine(Utilitys.DefineFileController.DefineMarketAreaFolderPath & "\" & strFileName)
            ' 項目毎に設定
            For i = 0 To objFile.Count - 1
                ' Splits on tab only, so a line 'Abbr.Sub.Item<TAB>1<TAB>9' yields three fields
                ' with the key first. A blank line yields a single empty field, which never
                ' matches, because every searched path starts with the non-empty root prefix and a
                ' dot.
                strValues = CStr(objFile.Item(i)).Split(CType(vbTab, Char))
                If (strValues IsNot Nothing) Then
                    ' Each line starts a fresh reflection walk from the top of objClass, so load
                    ' time grows with lines times properties. The first item in property order
                    ' whose path equals the key is the one updated.
                    objDefineItem = searchDefineItem(objClass, strSimpleClass, strValues(0))
                    If (objDefineItem IsNot Nothing) Then
                        ' The full array, key included, goes to SetItems, so the data fields start
                        ' at index 1 of that array. A key repeated on several lines calls SetItems
                        ' once per line, and what a repeat does is up to SetItems.
                        objDefineItem.SetItems(strValues)
                    End If
                End If
            Next i
        End Sub

        ''' <summary>
        ''' インデックスを指定して定義項目の値を取得します(※function)
        ''' </summary>
        ''' <param name="objClass">定義オブジェクト</param>
        ''' <param name="strSimpleClass">クラスパス文字列(※最初の呼び出し時は必ず与えない事, メソッド内にて設定されます)</param>
        ''' <param name="strSearchSimpleName">インデックス</param>
        ''' <returns>定義項目</returns>
        Private Shared Function searchDefineItem(ByVal objClass As Object, ByVal strSimpleClass As String, ByVal strSearchSimpleName As String) _
                       As Objects.Defines.Parameter.CDefineItem
            ' Depth-first reflection search. Each public property name is converted through
            ' NamingConverter.openAPIToPSDA and joined to the path so far with a dot. A property
            ' whose type is named CDefineItem is compared with the key, and any other property is
            ' searched into. The first match in property order is returned, otherwise Nothing.
            Dim objMyProperty() As Reflection.PropertyInfo
            Dim objMyField() As Reflection.FieldInfo
            Dim i As Integer
            Dim strName As String
            Dim objClassTemp As Objects.Defines.Parameter.CDefineItem

            ' GetProperties with no binding flags returns public instance and static properties.
            ' Only these are walked, so public fields never form part of a key path.
            With objClass.GetType
                objMyProperty = .GetProperties
                objMyField = .GetFields
            End With

            ' A dot is appended only to a non-empty prefix. The top call with 'Track' compares
            ' 'Track.' plus a name, and nested calls receive paths such as 'Track.Sub' that become
            ' 'Track.Sub.' here.
            If (strSimpleClass <> "") Then
                strSimpleClass = strSimpleClass & "."
            End If
            For i = 0 To objMyProperty.Length - 1
                strName = Utilitys.NamingConverter.openAPIToPSDA(objMyProperty(i).Name)
                ' Matching is on the declared property type's simple name. A type called
                ' CDefineItem in any namespace counts as an item, while a property declared with a
                ' differently named subclass is searched into instead.
                Select Case objMyProperty(i).PropertyType.Name
                    Case "CDefineItem"
                        ' With prefix 'Track.' and a property that openAPIToPSDA maps to 'Mode',
                        ' the text compared is 'Track.Mode'. VB string equality here is
                        ' case-sensitive unless the project uses Option Compare Text.
                        If (strSimpleClass & strName = strSearchSimpleName) Then
                            Return CType(objMyProperty(i).GetValue(objClass, Nothing), Objects.Defines.Parameter.CDefineItem)
                        End If
                    Case Else
                        ' Every property that isn't an item is descended into, whatever its type,
                        ' extending the path; for example, 'Track.' plus 'Sub' gives 'Track.Sub'.
                        ' The value read must not be Nothing, since the recursive call starts with
                        ' GetType on it. Any exception propagates out through the Init method.
                        objClassTemp = searchDefineItem(objMyProperty(i).GetValue(objClass, Nothing), strSimpleClass & strName, strSearchSimpleName)
                        If (objClassTemp IsNot Nothing) Then
                            Return objClassTemp
                        End If
                End Select
            Next i
            ' No item on this object or below it matched, so setFileToObjects skips the line.
            Return Nothing
        End Function

        ''' <summary>
        ''' オブジェクトクラスに定義Schemaの定義を設定(※function)
        ''' </summary>
        ''' <param name="objClass">設定対象の定義オブジェクト⇒直接設定される為コレクションインデックスが</param>
        ''' <param name="strSimpleClass">クラスパス文字列(※最初の呼び出し時は必ず与えない事, メソッド内にて設定されます)</param>
        Private Shared Sub setSchemaToObjects(ByVal objClass As Object, _
               Optional ByVal strSimpleClass As String = "")
            ' Same reflection walk as searchDefineItem, but it visits every CDefineItem instead of
            ' stopping at one. Each item's dotted path is looked up in the shared mySchemas, and
            ' the element found, or Nothing if none matches, is handed to the item through
            ' SetElement.
            Dim objMyProperty() As Reflection.PropertyInfo
            Dim objMyField() As Reflection.FieldInfo
            Dim i As Integer
            Dim strName As String
            Dim objElement As Schema.Info.Parameter.CElement

            With objClass.GetType
                objMyProperty = .GetProperties
                objMyField = .GetFields
            End With

            ' The Init methods call this without a prefix, so a top-level item is looked up by its
            ' bare converted name, such as 'Item', and a nested one as 'Sub.Item'. Unlike the file
            ' keys, these paths carry no root name.
            If (strSimpleClass <> "") Then
                strSimpleClass = strSimpleClass & "."
            End If
            For i = 0 To objMyProperty.Length - 1
                strName = Utilitys.NamingConverter.openAPIToPSDA(objMyProperty(i).Name)
                Select Case objMyProperty(i).PropertyType.Name
                    Case "CDefineItem"
                        ' The search always restarts at the top of mySchemas with an empty prefix
                        ' and the full path as key. The property nesting must therefore mirror the
                        ' schema's element nesting, and mySchemas must still hold the list the
                        ' current Init loaded.
                        objElement = searchElement(mySchemas, "", strSimpleClass & strName)
                        ' The item is fetched from its property and changed in place; a
                        ' CDefineItem property that returns Nothing would fail at this call, so
                        ' definition classes must construct their items. An unmatched path still
                        ' calls SetElement, passing Nothing.
                        CType(objMyProperty(i).GetValue(objClass, Nothing), Objects.Defines.Parameter.CDefineItem).SetElement(objElement)
                    Case Else
                        ' Nested objects are recursed into with the path extended by the converted
                        ' property name, such as 'Sub', so their items are looked up as
                        ' 'Sub.Item'.
                        setSchemaToObjects(objMyProperty(i).GetValue(objClass, Nothing), strSimpleClass & strName)
                End Select
            Next i
        End Sub

        ''' <summary>
        ''' スキーマから項目を検索してElementを返却する(※function)
        ''' </summary>
        ''' <param name="objSchemas">Schemas</param>
        ''' <param name="strSimpleClass">クラスパス文字列(※最初の呼び出し時は必ず与えない事, メソッド内にて設定されます)</param>
        ''' <param name="strSearchClass">検索キー</param>
        ''' <returns>スキーマ要素オブジェクト</returns>
        Private Shared Function searchElement(ByVal objSchemas As ArrayList, _
            ByVal strSimpleClass As String, ByVal strSearchClass As String) _
            As Schema.Info.Parameter.CElement
            ' Depth-first search of a schema tree that returns the first leaf CElement whose
            ' dotted name path equals strSearchClass. Element names add a path segment, complex
            ' types add none, and entries of any other type are passed over.
            Dim objElement As Schema.Info.Parameter.CElement
            Dim objElementBuf As Schema.Info.Parameter.CElement
            Dim i As Integer
            Dim strTypeName As String

            ' A Nothing or empty list ends this branch with no match. At the top level, that
            ' leaves every item of the current definition without an element.
            If (objSchemas Is Nothing OrElse objSchemas.Count < 1) Then
                Return Nothing
            End If
            If (strSimpleClass <> "") Then
                ' Adds a dot only if the prefix doesn't already end with one. For 'Sub',
                ' LastIndexOf gives -1, and -1 + 1 = 0 differs from the length 3, so it becomes
                ' 'Sub.'. For 'Sub.', 3 + 1 = 4 equals the length, so it is left alone.
                If (Not (strSimpleClass.LastIndexOf("."c) + 1 = strSimpleClass.Length)) Then
                    strSimpleClass = strSimpleClass & "."
                End If
            End If
            For i = 0 To objSchemas.Count - 1
                ' Dispatch is on the runtime type's simple name, so subclasses of CElement or
                ' CComplexType with other names fall through and are ignored.
                strTypeName = CType(objSchemas.Item(i), Object).GetType.Name
                Select Case strTypeName
                    Case "CElement"
                        objElement = CType(objSchemas.Item(i), Schema.Info.Parameter.CElement)
                        ' An element is a leaf only when its own Schemas list is empty, and that
                        ' list must not be Nothing, since Count is read on it directly. An element
                        ' with children is never returned itself, only searched through.
                        If (objElement.Schemas.Count < 1) Then
                            If (strSimpleClass & objElement.SchemaElement.Name = strSearchClass) Then
                                Return objElement
                            End If
                        Else
                            ' Example: mySchemas holds a complex type containing element Sub,
                            ' which holds leaf Item. Searching for 'Sub.Item', the complex type
                            ' passes prefix '' down, Sub recurses with 'Sub', normalized to
                            ' 'Sub.', and Item then matches as 'Sub.Item'.
                            objElementBuf = searchElement(objElement.Schemas, strSimpleClass & objElement.SchemaElement.Name, strSearchClass)
                            If (objElementBuf IsNot Nothing) Then
                                Return objElementBuf
                            End If
                        End If
                    Case "CComplexType"
                        ' A complex type is transparent: its children are searched with the
                        ' unchanged prefix, so it contributes no name to the path.
                        objElementBuf = searchElement(CType(objSchemas.Item(i), Schema.Info.Parameter.CComplexType).Schemas, strSimpleClass, strSearchClass)
                        If (objElementBuf IsNot Nothing) Then
                            Return objElementBuf
                        End If
                End Select
            Next i
            ' Nothing here means no leaf on this branch matched. The caller moves on to the next
            ' sibling, or, at the top, setSchemaToObjects passes Nothing to SetElement.
            Return Nothing
        End Function

    End Class
End Namespace
