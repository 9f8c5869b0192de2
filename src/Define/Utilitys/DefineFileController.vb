' Works out the plugin's Define and WSDL folder paths and copies WSDL files for a device into the
' WSDL folder. All state is Shared, so Init must run before any path property is read, because the
' properties only join the stored fields. SetWSDLFile stores the host address and then calls
' setSdkToWSDLFile once for each listed WSDL name. Each call asks CWsdlController for a source
' folder, checks the file parses as a service description, and copies it over any existing copy.
' Each name succeeds or fails on its own, and failures are silently skipped.
Imports System.IO
Imports DRADEVIO.bt.psa.v2.SdkLib.ComSequence
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Schema.Constant.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Schema.Constant
Imports System.Web.Services.Description
Namespace Define.Utilitys
Public Class DefineFileController

    Private Shared myDataFolderPath As String
    Private Shared myHostAddress As String
    Private Shared myMarketArea As String

    Private Const DEFINE_FOLDER_NAME As String = "Define"
    Private Const WSDL_FOLDER_NAME As String = "WSDL"

    Private Shared myPluginFolderName As String

    ''' <summary>
    ''' 初期化処理
    ''' </summary>
    ''' <param name="strDataFolderPath"></param>
    ''' <param name="strMarketArea"></param>
    ''' <remarks></remarks>
    Public Shared Sub Init(ByVal strDataFolderPath As String, ByVal strMarketArea As String)
        myDataFolderPath = strDataFolderPath
        myMarketArea = strMarketArea

        ' プラグインのフォルダ名を取得する
        Dim currentAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim codebaseStr As String = currentAssembly.CodeBase
        Dim pluginNameArray() As String = codebaseStr.Split("/"c)
        Dim pluginDllName As String = pluginNameArray(pluginNameArray.GetUpperBound(0))
        Dim pluginName() As String = pluginDllName.Split("."c)
        myPluginFolderName = pluginName(0)

    End Sub

    ''Defineフォルダ
    ''Defineフォルダパス
    Public Shared ReadOnly Property DefineFolderPath As String
        Get
            ' No separator is inserted after myDataFolderPath, so it must already end with "\";
            ' for example, "C:\Data\" with plugin "Foo" gives "C:\Data\Define\Foo".
            Return myDataFolderPath & DEFINE_FOLDER_NAME & "\" & myPluginFolderName
        End Get
    End Property

    ''マーケットごとに必要なファイルの取得するフォルダパス
    Public Shared ReadOnly Property DefineMarketAreaFolderPath As String
        Get
            ' Gives one subfolder per market area under the plugin's Define folder, named exactly
            ' as passed to Init.
            Return DefineFolderPath & "\" & myMarketArea
        End Get
    End Property

    ''WSDLフォルダ
    ''WSDLフォルダパス
    Public Shared ReadOnly Property WSDLFolderPath As String
        Get
            Return DefineFolderPath & "\" & WSDL_FOLDER_NAME
        End Get
    End Property

    ''' <summary>
    ''' The host address has to be stored first, because setSdkToWSDLFile reads myHostAddress
    ''' instead of taking it as an argument.
    ''' </summary>
    Public Shared Sub SetWSDLFile(ByVal strHostAddress As String)
        myHostAddress = strHostAddress

        Dim wsdlFileName As SDKWSDLFileName = SDKConst.WSDLFileName
        '機器に記載のWSDLファイル名に基づいて一時ファイルを取得する
        '取得した一時ファイルをWSDLフォルダにコピーする
        setSdkToWSDLFile(wsdlFileName.SET_AUTH_PERMANENT_SETTING)
        setSdkToWSDLFile(wsdlFileName.SET_TRACK_SETTING)
        setSdkToWSDLFile(wsdlFileName.SET_TRACK_COUNTER_KM)
        setSdkToWSDLFile(wsdlFileName.SET_AUTH_USER_SETTING)
        setSdkToWSDLFile(wsdlFileName.SET_USER_COUNTER_KM)
        setSdkToWSDLFile(wsdlFileName.REGIST_ABBR)
        setSdkToWSDLFile(wsdlFileName.REGIST_GROUP_ABBR)
        setSdkToWSDLFile(wsdlFileName.REGIST_PROGRAM_KEY)

        '' DeviceInfoDetail
        setSdkToWSDLFile(wsdlFileName.SET_DEVICE_GENERAL)
        setSdkToWSDLFile(wsdlFileName.SET_NETWORK_SETTING_APPLE_TALK)
        setSdkToWSDLFile(wsdlFileName.SET_NETWORK_SETTING_BONJOUR)
        setSdkToWSDLFile(wsdlFileName.SET_NETWORK_SETTING_FILTERING)
        setSdkToWSDLFile(wsdlFileName.SET_NETWORK_SETTING_FTP_CLIENT)
        setSdkToWSDLFile(wsdlFileName.SET_NETWORK_SETTING_IPP)
        setSdkToWSDLFile(wsdlFileName.SET_NETWORK_SETTING_LDAP)
        setSdkToWSDLFile(wsdlFileName.SET_NETWORK_SETTING_MAIL_RECEIVE)
        setSdkToWSDLFile(wsdlFileName.SET_NETWORK_SETTING_MAIL_SEND)
        setSdkToWSDLFile(wsdlFileName.SET_NETWORK_SETTING_NETWARE)
        setSdkToWSDLFile(wsdlFileName.SET_NETWORK_SETTING_NTP)
        setSdkToWSDLFile(wsdlFileName.SET_NETWORK_SETTING_RAW_PORT)
        setSdkToWSDLFile(wsdlFileName.SET_NETWORK_SETTING_SNMP)
        setSdkToWSDLFile(wsdlFileName.SET_NETWORK_SETTING_TCP_SOCKET)
        setSdkToWSDLFile(wsdlFileName.SET_NETWORK_SETTING_TCPIP_GENERAL)
        setSdkToWSDLFile(wsdlFileName.SET_NETWORK_SETTING_WINDOWS_NETWORK)

        '' DevicePermanentSetting
        setSdkToWSDLFile(wsdlFileName.SET_ALERT_SETTING)
        setSdkToWSDLFile(wsdlFileName.SET_ADMIN_PERMANENT_SETTING)
        setSdkToWSDLFile(wsdlFileName.SET_SYSTEM_SETTING)
        setSdkToWSDLFile(wsdlFileName.SET_DATE_TIME_SETTING)
        setSdkToWSDLFile(wsdlFileName.SET_SCAN_SETTING)
        setSdkToWSDLFile(wsdlFileName.SET_FAX_SETTING)
        setSdkToWSDLFile(wsdlFileName.SET_SECURITY_SETTING)
        setSdkToWSDLFile(wsdlFileName.SET_POWER_SETTING)
        setSdkToWSDLFile(wsdlFileName.SET_WEEKLY_TIMER_SETTING)

        '' WorkingDaySetting
        setSdkToWSDLFile(wsdlFileName.SET_WORKING_DAY_SETTING)

        ' Clearing the local only drops this method's reference to the name set.
        wsdlFileName = Nothing

    End Sub

    Private Shared Sub setSdkToWSDLFile(ByVal strWSDLFileName As String)

        ' Any exception from the folder lookup, the parse or the copy is swallowed, so the WSDL
        ' folder can end up with only some of the files.
        Try
            '機器に記載のWSDLファイル名に基づいて一時ファイルを取得する
            '取得した一時ファイルをWSDLフォルダにコピーする
            Dim serviceDesc As ServiceDescription
            Dim myParentFolderPathBuff As String = ""
            ' A False result skips this name; otherwise myParentFolderPathBuff is expected to hold
            ' the source folder after the call.
            If CWsdlController.GetWsdlInfFolder(myDataFolderPath, myHostAddress, strWSDLFileName, myParentFolderPathBuff) = False Then
                Exit Sub
            End If
            ' Parsing here means only a file that reads as a service description reaches the copy;
            ' unreadable XML throws into the Catch.
            serviceDesc = ServiceDescription.Read(myParentFolderPathBuff & "\" & strWSDLFileName)

            If serviceDesc Is Nothing Then
                Exit Sub
            End If
            ' Overwrite is True, so a stale copy is replaced; if the WSDL folder does not exist,
            ' File.Copy throws and the file is skipped.
            System.IO.File.Copy(myParentFolderPathBuff & "\" & strWSDLFileName, WSDLFolderPath & "\" & strWSDLFileName, True)
        Catch ex As Exception
            'スキーマファイルの取得処理に失敗しても、例外は発生させずに無視とする
        End Try

    End Sub

End Class
End Namespace
