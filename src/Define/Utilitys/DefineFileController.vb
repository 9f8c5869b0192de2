Imports System.IO
Imports DRADEVIO.bt.psa.v2.SdkLib.ComSequence
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Schema.Constant.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Schema.Constant
Imports System.Web.Services.Description
Namespace Define.Utilitys
''' <summary>
''' Shared state only. Init must run before any path property is read, and SetWSDLFile stores the
''' host used by every copy that follows.
''' </summary>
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
        ' CodeBase is a URI with "/" separators, so its last segment is the DLL file name.
        Dim codebaseStr As String = currentAssembly.CodeBase
        Dim pluginNameArray() As String = codebaseStr.Split("/"c)
        Dim pluginDllName As String = pluginNameArray(pluginNameArray.GetUpperBound(0))
        ' Only the text before the first dot is kept: "Foo.Bar.dll" gives the folder name "Foo".
        Dim pluginName() As String = pluginDllName.Split("."c)
        myPluginFolderName = pluginName(0)

    End Sub

    ''Defineフォルダ
    ''Defineフォルダパス
    Public Shared ReadOnly Property DefineFolderPath As String
        Get
            ' No separator is added after the data folder, so it must end with "\". "C:\Data\"
            ' gives "C:\Data\Define\Foo".
            Return myDataFolderPath & DEFINE_FOLDER_NAME & "\" & myPluginFolderName
        End Get
    End Property

    ''マーケットごとに必要なファイルの取得するフォルダパス
    Public Shared ReadOnly Property DefineMarketAreaFolderPath As String
        Get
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

    Public Shared Sub SetWSDLFile(ByVal strHostAddress As String)
        ' Kept in a shared field because setSdkToWSDLFile reads it instead of taking it as a
        ' parameter.
        myHostAddress = strHostAddress

        Dim wsdlFileName As SDKWSDLFileName = SDKConst.WSDLFileName
        '機器に記載のWSDLファイル名に基づいて一時ファイルを取得する
        '取得した一時ファイルをWSDLフォルダにコピーする
        setSdkToWSDLFile(wsdlFileName.SetDevicePermanentSetting_AuthenticationWSDL)
        setSdkToWSDLFile(wsdlFileName.SetTrackSettingWSDL)
        setSdkToWSDLFile(wsdlFileName.SetTrackCounterWSDL)
        setSdkToWSDLFile(wsdlFileName.SetUserAuthSettingWSDL)
        setSdkToWSDLFile(wsdlFileName.SetAuthCounterWSDL)
        setSdkToWSDLFile(wsdlFileName.SetAbbrWSDL)
        setSdkToWSDLFile(wsdlFileName.SetGroupAbbrWSDL)
        setSdkToWSDLFile(wsdlFileName.SetProgramKey_ProgramKeyWSDL)

        '' DeviceInfoDetail
        setSdkToWSDLFile(wsdlFileName.SetDeviceInfoDetail_SystemWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDeviceInfoDetail_AppleTalkWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDeviceInfoDetail_BonjourWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDeviceInfoDetail_FilteringWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDeviceInfoDetail_FtpClientWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDeviceInfoDetail_IppWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDeviceInfoDetail_LdapWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDeviceInfoDetail_MailReceiveWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDeviceInfoDetail_MailSendWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDeviceInfoDetail_NetwareWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDeviceInfoDetail_NtpWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDeviceInfoDetail_RawPortWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDeviceInfoDetail_SnmpWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDeviceInfoDetail_TcpSocketWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDeviceInfoDetail_TcpipGeneralWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDeviceInfoDetail_WindowsNetworkWSDL)

        '' DevicePermanentSetting
        setSdkToWSDLFile(wsdlFileName.SetDevicePermanentSetting_AlertWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDevicePermanentSetting_AdminWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDevicePermanentSetting_SystemWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDevicePermanentSetting_DateTimeWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDevicePermanentSetting_ScanWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDevicePermanentSetting_FaxWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDevicePermanentSetting_SecurityWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDevicePermanentSetting_PowerWSDL)
        setSdkToWSDLFile(wsdlFileName.SetDevicePermanentSetting_WeeklyTimerWSDL)

        '' WorkingDaySetting
        setSdkToWSDLFile(wsdlFileName.SetWorkingDaySettingWSDL)

        wsdlFileName = Nothing

    End Sub

    ''' <summary>
    ''' Each file is handled on its own, so a missing or bad file does not stop the others from
    ''' being copied.
    ''' </summary>
    Private Shared Sub setSdkToWSDLFile(ByVal strWSDLFileName As String)

        Try
            '機器に記載のWSDLファイル名に基づいて一時ファイルを取得する
            '取得した一時ファイルをWSDLフォルダにコピーする
            Dim serviceDesc As ServiceDescription
            Dim myParentFolderPathBuff As String = ""
            ' False means no fetched copy of this file was found for the host, so nothing is
            ' copied.
            If CWsdlController.GetWsdlInfFolder(myDataFolderPath, myHostAddress, strWSDLFileName, myParentFolderPathBuff) = False Then
                Exit Sub
            End If
            ' Parsing first means a file that is not a readable service description throws here
            ' and is never copied.
            serviceDesc = ServiceDescription.Read(myParentFolderPathBuff & "\" & strWSDLFileName)

            If serviceDesc Is Nothing Then
                Exit Sub
            End If
            ' An existing copy is overwritten. If the WSDL folder does not exist, Copy throws and
            ' the file is skipped without notice.
            System.IO.File.Copy(myParentFolderPathBuff & "\" & strWSDLFileName, WSDLFolderPath & "\" & strWSDLFileName, True)
        Catch ex As Exception
            'スキーマファイルの取得処理に失敗しても、例外は発生させずに無視とする
        End Try

    End Sub

End Class
End Namespace
