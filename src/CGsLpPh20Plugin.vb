Imports DRADEVIO.bt.psda.pluginAction.PluginImpl
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.Template
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.Transfer
Imports DRADEVIO.bt.psa.v2.Library.FileImportLib.Data

''' <summary>
''' The plug-in's start class. The host creates it for one registered device and a data folder,
''' and gets the device window from CreatePluginAction. It holds what every window of the plug-in
''' shares: the folders, the key of the local files, the templates, the options and the clipboard.
''' </summary>
Public Class CGsLpPh20Plugin

    ''' <summary>The key the plug-in encrypts its local files with (local device file, cache, super restore).</summary>
    Private Const PLUGIN_CRYPTO_KEY As String = "DRADEVIO.GsLpPh20Plugin.LocalFile"
    Private Const TEMPLATE_FILE_NAME As String = "Template.dat"

    ''' <summary>One clipboard for all windows, so data copied in one device window can be pasted in another.</summary>
    Private Shared m_Clipboard As CDragData

    Private m_DeviceManagementInfo As CDeviceManagementInfo
    Private m_PluginAction As pluginAction

    Public ReadOnly Property MessageBoxTitle As String = "GsLpPh20Plugin"
    ''' <summary>Ends with a separator: the plug-in's files append names to it directly.</summary>
    Public ReadOnly Property DataFolderPath As String
    Public ReadOnly Property LogFolderPath As String
    Public ReadOnly Property HelpFolderPath As String
    Public ReadOnly Property CryptoKey As String = PLUGIN_CRYPTO_KEY
    Public ReadOnly Property Template As CTemplate
    Public ReadOnly Property AppOptionInfo As AppOption.CAppOption = New AppOption.CAppOption

    Public Sub New(ByVal deviceManagementInfo As CDeviceManagementInfo, ByVal dataFolderPath As String)
        m_DeviceManagementInfo = deviceManagementInfo
        Me.DataFolderPath = dataFolderPath.TrimEnd("\"c, "/"c) & IO.Path.DirectorySeparatorChar
        Me.LogFolderPath = IO.Directory.CreateDirectory(IO.Path.Combine(dataFolderPath, "Log")).FullName
        Me.HelpFolderPath = IO.Path.Combine(dataFolderPath, "Help")
        Me.Template = CTemplate.Load(Me.DataFolderPath & TEMPLATE_FILE_NAME)
    End Sub

    ''' <summary>The device's management info as last notified (last access dates included).</summary>
    Public ReadOnly Property DeviceManagementInfo As CDeviceManagementInfo
        Get
            Return m_DeviceManagementInfo
        End Get
    End Property

    ''' <summary>The open device window; Nothing before CreatePluginAction and after ClosePlugin.</summary>
    Public ReadOnly Property PluginAction As pluginAction
        Get
            Return m_PluginAction
        End Get
    End Property

    ''' <summary>
    ''' Sets up the setting definitions for the device and creates its window through the first load
    ''' (super restore first where enabled). Nothing when the super restore is cancelled.
    ''' </summary>
    Public Function CreatePluginAction() As pluginAction
        With m_DeviceManagementInfo
            Define.Validater.Init(DataFolderPath, .MarketArea, .IsLocalFileManagement, .HostAddress)
        End With
        m_PluginAction = DirectCast(New MainControl.CMfpLoadControl(m_DeviceManagementInfo, DataFolderPath, LogFolderPath, HelpFolderPath, Me, Nothing).FirstLoadDeviceSetting(), pluginAction)
        Return m_PluginAction
    End Function

    ''' <summary>Takes the device's management info after an access, with the last access dates it now holds.</summary>
    Public Sub NotifyLastAccessDate(ByVal deviceManagementInfo As CDeviceManagementInfo)
        m_DeviceManagementInfo = deviceManagementInfo.Copy()
    End Sub

    ''' <summary>Ends the plug-in's work for the device whose window has closed.</summary>
    Public Sub ClosePlugin(ByVal macAddress As String, ByVal hostAddress As String)
        If m_DeviceManagementInfo.MacAddress = macAddress AndAlso m_DeviceManagementInfo.HostAddress = hostAddress Then
            m_PluginAction = Nothing
        End If
    End Sub

    ''' <summary>The device models the plug-in serves: the model of the device it was started for.</summary>
    Public Function GetTargetDeviceCollection() As CDeviceKeyCollection
        Return New CDeviceKeyCollection From {New CDeviceKey(m_DeviceManagementInfo.SysObjectId)}
    End Function

    Public Sub AddToClipboard(ByVal dragData As CDragData)
        m_Clipboard = dragData
    End Sub

    ''' <summary>The data last copied; Nothing while nothing was copied.</summary>
    Public Function GetFromClipboard() As CDragData
        Return m_Clipboard
    End Function

    ''' <summary>Runs the file import library for the request (its dialog, reading and checking the file).</summary>
    Public Function FileImportExecute(ByVal request As CRequest) As CResult
        Dim controller As New DRADEVIO.bt.psa.v2.Library.FileImportLib.CFileImportController
        controller.Request = request
        controller.Execute()
        Return controller.Result
    End Function

End Class
