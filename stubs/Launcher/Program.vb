' Stand-in for the host application's start: plays the host's part of loading the plug-in for one device.
' Options: --host ADDRESS (env MFP_HOST, default 127.0.0.1), --password TEXT (env MFP_ADMIN_PASSWORD, default admin),
' --data FOLDER (env MFP_DATA_FOLDER, default <temp>/gslp-data), --local (work on the encrypted local file),
' --super-restore FILE (a backup a wizard left: the plug-in offers to restore it before the first load).
Imports System.IO
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.pluginAction.PluginImpl
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.CEnumDefine
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.SdkLib

' The project's root namespace is Launcher, so this module is Launcher.Program.
Public Module Program
    <STAThread()>
    Public Sub Main(args As String())
        Dim host As String = Setting(args, "--host", "MFP_HOST", "127.0.0.1")
        Dim password As String = Setting(args, "--password", "MFP_ADMIN_PASSWORD", "admin")
        ' The plug-in joins file names to this folder by plain concatenation, so it ends with a separator.
        Dim dataFolder As String = Path.GetFullPath(Setting(args, "--data", "MFP_DATA_FOLDER", Path.Combine(Path.GetTempPath(), "gslp-data"))).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(dataFolder)
        InstallPluginData(dataFolder)
        Application.EnableVisualStyles()

        Dim info As CDeviceManagementInfo = CreateDeviceManagementInfo(host, password, args.Contains("--local"))
        RegisterSuperRestore(info, args, dataFolder)
        Dim plugin As New CGsLpPh20Plugin(info, dataFolder)
        ' A device managed by local file is registered with a new, empty local file.
        If info.IsLocalFileManagement AndAlso Not File.Exists(dataFolder & info.LocalFileName) Then
            MainControl.CLocalFileConctol.SaveLocalFile("", "", dataFolder & info.LocalFileName, plugin.CryptoKey, info)
        End If

        Dim action As pluginAction = plugin.CreatePluginAction()
        If action Is Nothing Then
            Console.WriteLine("Plug-in not started (super-restore wizard cancelled).")
            Return
        End If
        AddHandler action.OnAccess, Sub(sender, e) Console.WriteLine("OnAccess: IsEnd={0} Status={1} Description1={2}", e.IsEnd, e.AccessInfo.GetValueAsString("Status"), e.AccessInfo.GetValueAsString("Description1"))
        AddHandler action.OnDeviceInfoChanged, Sub(sender, e) Console.WriteLine("OnDeviceInfoChanged: {0}", String.Join(",", e.ChangedItemNames.Cast(Of String)()))
        AddHandler action.OnDeviceInfoEditLock, Sub(sender, e) Console.WriteLine("OnDeviceInfoEditLock: Key={0} IsRelease={1}", e.DeviceKey, e.IsRelease)
        AddHandler action.OnExit, Sub(sender, e) Console.WriteLine("OnExit: Key={0}", e.AccessInfo.GetValueAsString("Key"))

        action.SetTargetDevice(CreateTargetDevice(info))
        action.Init(CreateAppContext(), New Bean())
        Dim hostWindow As New FHostWindow()
        AddHandler hostWindow.Shown, Sub(sender, e) hostWindow.Open(action)
        Application.Run(hostWindow)
    End Sub

    ''' <summary>As the host does for a device with a backup a wizard left (--super-restore FILE): enables super
    ''' restore with the backup's name in the data folder, where a file given from elsewhere is copied.</summary>
    Private Sub RegisterSuperRestore(info As CDeviceManagementInfo, args As String(), dataFolder As String)
        Dim index As Integer = Array.IndexOf(args, "--super-restore")
        If index < 0 OrElse index + 1 >= args.Length Then Return
        Dim name As String = Path.GetFileName(args(index + 1))
        If Not File.Exists(dataFolder & name) AndAlso File.Exists(args(index + 1)) Then File.Copy(args(index + 1), dataFolder & name)
        info.SuperRestoreInfo.FileName = name
        info.SuperRestoreInfo.Enable = True
    End Sub

    ''' <summary>As the host's installer does: copies the plug-in's data files (definitions, schemas) shipped in
    ''' Data\ beside this exe into the data folder, keeping the files that are already there.</summary>
    Private Sub InstallPluginData(dataFolder As String)
        Dim shipped As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data")
        If Not Directory.Exists(shipped) Then Return
        For Each source As String In Directory.GetFiles(shipped, "*", SearchOption.AllDirectories)
            Dim target As String = dataFolder & source.Substring(shipped.Length + 1)
            Directory.CreateDirectory(Path.GetDirectoryName(target))
            If Not File.Exists(target) Then File.Copy(source, target)
        Next
    End Sub

    ''' <summary>The value after the option on the command line, else the environment variable, else the default.</summary>
    Private Function Setting(args As String(), optionName As String, variable As String, defaultValue As String) As String
        Dim index As Integer = Array.IndexOf(args, optionName)
        If index >= 0 AndAlso index + 1 < args.Length Then Return args(index + 1)
        Dim value As String = Environment.GetEnvironmentVariable(variable)
        Return If(String.IsNullOrEmpty(value), defaultValue, value)
    End Function

    ''' <summary>The registered device, with every function enabled, to be loaded from the device, and the
    ''' identity the device reported when it was registered (none for an unreachable one).</summary>
    Private Function CreateDeviceManagementInfo(host As String, password As String, isLocal As Boolean) As CDeviceManagementInfo
        Dim info As New CDeviceManagementInfo With {
            .GroupName = "Launcher", .RegisterName = host, .HostAddress = host,
            .IsLocalFileManagement = isLocal, .LocalFileName = "localfile-" & host & ".dat"}
        Dim mfp As CSimulatedMfp = CSimulatedMfp.Connect(host)
        If mfp IsNot Nothing Then
            info.ModelName = mfp.ModelName
            info.MacAddress = mfp.MacAddress
            info.FWVersion = mfp.FirmwareVersion
            info.SysObjectId = mfp.SysObjectId
        End If
        info.AdminInfo.Password = password
        info.AdminInfo.SavePassword = True
        ' One entry per function, in the order of the function values (callers index the list by them).
        For Each functionKind As EFunction In [Enum].GetValues(GetType(EFunction)).Cast(Of EFunction)().Distinct().OrderBy(Function(f) f)
            info.LoadConfigList.Add(New CLoadConfig With {.FunctionKind = functionKind, .CanOperate = True, .DoLoad = True, .DoWrite = True, .LoadOption = ELoadOption.FromDevice})
        Next
        Return info
    End Function

    Private Function CreateTargetDevice(info As CDeviceManagementInfo) As Bean
        Dim device As New Bean()
        device.SetValue("Key", info.HostAddress)
        device.SetValue("RegistrationName", info.RegisterName)
        device.SetValue("IsAdminPasswordSaved", info.AdminInfo.SavePassword)
        device.SetValue("AdministratorPassword", info.AdminInfo.Password)
        Dim openApi As New Bean()
        openApi.SetValue("IsOpenApiPasswordSaved", info.OpenApiInfo.SaveOpenApiUserPassword)
        openApi.SetValue("OpenApiLoginName", info.OpenApiInfo.OpenApiUserName)
        openApi.SetValue("OpenApiPassword", info.OpenApiInfo.OpenApiPassword)
        device.SetValue("OpenAPI", openApi)
        Return device
    End Function

    Private Function CreateAppContext() As Bean
        Dim appContext As New Bean()
        appContext.SetValue("pluginid", "GsLpPh20Plugin")
        appContext.SetValue("extensionid", "DeviceSetting")
        appContext.SetValue("actionid", "Edit")
        Return appContext
    End Function
End Module
