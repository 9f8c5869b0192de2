' Loads one device's settings for the plugin's device window. It reads them either from the device
' through the SDK load controller or, under local file management, from a local file opened with
' the plugin's crypto key. LoadDeviceSetting runs the load, then applies defaults to the
' DeviceDataB02 set, validates it, and sets the working and B01 sets from copies of it.
' FirstLoadDeviceSetting builds the FDeviceView window from the loaded device and the management
' info, and runs a super restore first when it is enabled. The outcome and error codes are kept in
' fields, and the management info may be replaced by the object that the load or the restore hands
' back.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.SdkLib.ComSequence.CSdkSequence
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility

Namespace MainControl

    ''' <summary>
    ''' MFP Load Controller Class
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CMfpLoadControl

        Private m_GsLpPh20Plugin As CGsLpPh20Plugin
        Private m_DeviceManagementInfo As CDeviceManagementInfo
        Private m_Device As DRADEVIO.bt.psa.v2.DataObject.CDevice
        Private m_DataFolderPath As String
        Private m_LogFolderPath As String
        Private m_HelpFolderPath As String
        ''' <summary>
        ''' Starts False and is set only by the loaders, so a load that never succeeds leaves it
        ''' False.
        ''' </summary>
        Private m_LoadResult As Boolean
        Private m_LastSdkError As Integer
        Private m_LastError As DRADEVIO.bt.psa.v2.SdkLib.ComSequence.CSdkSequence.ESDKLIBERROR
        ''' <summary>
        ''' When True, the SDK load asks for neither admin nor address data, and no load error box
        ''' is shown.
        ''' </summary>
        Private m_Reload As Boolean

        ''' <summary>
        ''' Receives progress through OnNextProgress and is passed on to the SDK load controller;
        ''' the constructor assigns it from a Form argument.
        ''' </summary>
        Private m_Parent As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main.FDeviceView
        Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, _
          ByVal _DataFolderPath As String, _
          ByVal _LogFolderPath As String, _
          ByVal _HelpFolderPath As String, _
          ByVal _GsLpPh20Plugin As CGsLpPh20Plugin, _
          ByVal _Parent As Form, Optional ByVal _Reload As Boolean = False)

            m_DataFolderPath = _DataFolderPath
            m_LogFolderPath = _LogFolderPath
            m_HelpFolderPath = _HelpFolderPath
            m_DeviceManagementInfo = _DeviceManagementInfo
            m_GsLpPh20Plugin = _GsLpPh20Plugin

            m_Reload = _Reload

            m_Parent = _Parent
        End Sub

        ''' <summary>
        ''' MFP First load setting
        ''' </summary>
        ''' <returns>Load form</returns>
        ''' <remarks></remarks>
        Public Function FirstLoadDeviceSetting() As Form

            Dim l_FrmDeviceView As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main.FDeviceView

            Dim strLastAccess As String = ""
            Dim strAAAccess As DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement.CLoadConfig

            ' Start Super resoration
            strAAAccess = m_DeviceManagementInfo.LoadConfigList.ItemByFunction(DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.CEnumDefine.EFunction.Authentication)
            ' Super restore is considered only when the authentication settings are among the
            ' functions to load.
            If strAAAccess IsNot Nothing AndAlso strAAAccess.DoLoad Then
                If m_DeviceManagementInfo.SuperRestoreInfo.Enable Then
                    Dim l_frmSuperRestoreControl As GUI.Main.SuperRestore.CSuperRestoreControl = New GUI.Main.SuperRestore.CSuperRestoreControl(m_DeviceManagementInfo, _
                                                                                                                                                 m_GsLpPh20Plugin.LogFolderPath, _
                                                                                                                                                 m_GsLpPh20Plugin.DataFolderPath, _
                                                                                                                                                 m_GsLpPh20Plugin.HelpFolderPath)
                    ' If Init fails, the restore is turned off, its file name is cleared and
                    ' loading goes on without it; if Execute fails, no window is built and Nothing
                    ' is returned.
                    If l_frmSuperRestoreControl.Init(m_GsLpPh20Plugin.DataFolderPath, m_GsLpPh20Plugin.CryptoKey) Then
                        Dim l_Ret As Boolean = l_frmSuperRestoreControl.Execute()
                        If Not l_Ret Then
                            Return Nothing
                        End If
                    Else
                        m_DeviceManagementInfo.SuperRestoreInfo.Enable = False
                        m_DeviceManagementInfo.SuperRestoreInfo.FileName = ""
                    End If
                    ' Both branches adopt the restore control's management info, which replaces
                    ' the constructor's and is the one given to the window below.
                    m_DeviceManagementInfo = l_frmSuperRestoreControl.DeviceManagementInfo
                End If
            End If
            ' End Super resoration

            l_FrmDeviceView = New GUI.Main.FDeviceView(m_GsLpPh20Plugin)
            l_FrmDeviceView.LogFolderPath = m_LogFolderPath
            ' m_Device is set only by a successful LoadDeviceSetting, so calling this method
            ' before a load gives the window Nothing as its target device.
            l_FrmDeviceView.TargetDevice = m_Device
            l_FrmDeviceView.TargetDeviceManagementInfo = m_DeviceManagementInfo

            strLastAccess = ""

            With m_DeviceManagementInfo

                ' The title lists the functions being loaded in list order, joined with "/";
                ' functions with DoLoad False, and other function kinds, add nothing.
                For i As Integer = 0 To .LoadConfigList.Count - 1

                    Dim item As CLoadConfig = .LoadConfigList.Item(i)

                    Select Case item.FunctionKind
                        Case DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.CEnumDefine.EFunction.Address
                            If item.DoLoad = False Then Continue For

                            If strLastAccess <> "" Then strLastAccess += "/"
                            strLastAccess += CResource.GetResource("Message_LastAccess_AddressSetting", "", "")
                        Case DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.CEnumDefine.EFunction.Admin
                            If item.DoLoad = False Then Continue For

                            If strLastAccess <> "" Then strLastAccess += "/"
                            strLastAccess += CResource.GetResource("Message_LastAccess_AdminSetting", "", "")
                        Case DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.CEnumDefine.EFunction.Authentication
                            If item.DoLoad = False Then Continue For

                            If strLastAccess <> "" Then strLastAccess += "/"
                            strLastAccess += CResource.GetResource("Message_LastAccess_AuthSetting", "", "")
                    End Select
                Next

                ' Example: with Address and Authentication loaded for group G, register R and host
                ' H, the title is "<address text>/<auth text> - G:R:H"; with nothing loaded it
                ' starts with " - ".
                strLastAccess += " - " & .GroupName & ":" & .RegisterName & ":" & .HostAddress

            End With

            l_FrmDeviceView.Text = strLastAccess

            Return l_FrmDeviceView

        End Function

        ''' <summary>
        ''' Last error code
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property LastError() As ESDKLIBERROR
            Get
                Return m_LastError
            End Get
        End Property

        ''' <summary>
        ''' MFP Load device setting
        ''' </summary>
        ''' <returns>Device Information</returns>
        ''' <remarks></remarks>
        Public Function LoadDeviceSetting() As DRADEVIO.bt.psa.v2.DataObject.CDevice

            ' A failed load returns Nothing before the defaulting and validation steps, which need
            ' m_Device to be set.
            If Not executeLoad() Then Return Nothing

            With m_Device
                ' Defaults and validation apply to DeviceDataB02 only; DeviceData and
                ' DeviceDataB01 are then both set from copies of that result.
                CCommon.SettingDefaultCollection(.DeviceDataB02)

                CCommon.AllValidator(.DeviceDataB02, m_Device)
            End With

            m_Device.DeviceData = m_Device.DeviceDataB02.Copy
            m_Device.DeviceDataB01 = m_Device.DeviceDataB02.Copy

            Return m_Device

        End Function

        ''' <summary>
        ''' Gives the ALL edit flag to every named abbreviation, group abbreviation, program key,
        ''' track and user in the working set; entries with an empty name keep their flag.
        ''' </summary>
        Private Sub SetEditFlag()

            For Each l_CAbbr As DataObject.Device.Address.CAbbr In m_Device.DeviceData.Address.AbbrCollection
                With l_CAbbr
                    If (.Name <> "") Then
                        .EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.ALL
                    End If
                End With
            Next

            For Each l_CGroupAbbr As DataObject.Device.Address.CGroupAbbr In m_Device.DeviceData.Address.GroupAbbrCollection
                With l_CGroupAbbr
                    If (.Name <> "") Then
                        .EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.ALL
                    End If
                End With
            Next

            For Each l_CProgramKey As DataObject.Device.Address.CProgramKey In m_Device.DeviceData.Address.ProgramKeyCollection
                With l_CProgramKey
                    If (.Name <> "") Then
                        .EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.ALL
                    End If
                End With
            Next

            For Each l_CTrack_Info As DataObject.Device.UserAuth.CTrackInfo In m_Device.DeviceData.Authentication.TrackCollection
                With l_CTrack_Info
                    If (.TrackSetting.TrackName <> "") Then
                        .EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.ALL
                    End If
                End With
            Next

            For Each l_CUserInfo As DataObject.Device.UserAuth.CUserInfo In m_Device.DeviceData.Authentication.UserCollection
                With l_CUserInfo
                    If (.AuthUserSetting.UserName <> "") Then
                        .EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.ALL
                    End If
                End With
            Next

        End Sub



        ''' <summary>
        ''' Loads from the local file under local file management, otherwise from the device.
        ''' </summary>
        ''' <returns>True when the device settings were loaded</returns>
        Private Function executeLoad() As Boolean
            If m_DeviceManagementInfo.IsLocalFileManagement Then
                loadLocalMfpInfo()
                ' No device sequence reports progress here, so the window's progress goes to the end.
                m_Parent.OnNextProgress(100)
            Else
                loadMfpInfo()
            End If
            Return m_LoadResult
        End Function

        ''' <summary>
        ''' Load MFP information
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub loadMfpInfo()

            Dim l_LoadController As DRADEVIO.bt.psa.v2.SdkLib.PublicInterface.CLoadController

            Try
                Dim l_bolLoadAdmin As Boolean = False
                Dim l_bolLoadAddress As Boolean = False

                ' A first load asks the controller for admin and address data; a reload asks for
                ' neither.
                If Not m_Reload Then
                    l_bolLoadAdmin = True
                    l_bolLoadAddress = True

                End If

                l_LoadController = New DRADEVIO.bt.psa.v2.SdkLib.PublicInterface.CLoadController(m_LogFolderPath, m_DataFolderPath, m_GsLpPh20Plugin.CryptoKey, m_DeviceManagementInfo, m_Parent, l_bolLoadAdmin, l_bolLoadAddress, m_Reload)
                l_LoadController.Execute()

                m_LoadResult = l_LoadController.LoadResult

                ' On success the controller's device and management info replace this object's
                ' own; on failure only the error codes are kept and m_Device stays as it was.
                If m_LoadResult Then
                    m_Device = l_LoadController.Device
                    m_DeviceManagementInfo = l_LoadController.DeviceManagementInfo
                Else
                    m_LastSdkError = l_LoadController.LastSdkError
                    m_LastError = l_LoadController.LastError

                    If Not m_Reload Then
                        ' The error box appears only on a first load, and only for codes other
                        ' than ERROR_NONE and WORNING_LOAD, so a load that fails with the warning
                        ' code shows no message.
                        If Not (m_LastError = DRADEVIO.bt.psa.v2.SdkLib.ComSequence.CSdkSequence.ESDKLIBERROR.ERROR_NONE OrElse m_LastError = DRADEVIO.bt.psa.v2.SdkLib.ComSequence.CSdkSequence.ESDKLIBERROR.WORNING_LOAD) Then
                            Dim msgBox As New CMessageBox(m_GsLpPh20Plugin.MessageBoxTitle)
                            msgBox.ShowErrorMsg("Message_LoadError", "")
                        End If
                    End If
                End If

            Catch ex As Exception

            Finally
                ' The controller reference is dropped and a collection is forced after every load,
                ' whether it succeeded or failed.
                l_LoadController = Nothing
                GC.Collect()
            End Try

        End Sub

        ''' <summary>
        ''' Load MFP Information by Local files
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub loadLocalMfpInfo()

            ' A Nothing result leaves m_LoadResult and m_LastError unchanged, so on a fresh
            ' instance executeLoad reports False.
            m_Device = CLocalFileConctol.LoadLocalFile(m_DataFolderPath, m_DeviceManagementInfo, m_GsLpPh20Plugin.CryptoKey)

            If m_Device IsNot Nothing Then
                m_LoadResult = True
                m_LastError = DRADEVIO.bt.psa.v2.SdkLib.ComSequence.CSdkSequence.ESDKLIBERROR.ERROR_NONE
            End If

        End Sub


        Public Event OnNextLocal(ByVal sender As Double)

        Private Sub loadLocalMfpInfoV4()

            m_Device = CLocalFileConctol.LoadLocalFile(m_DataFolderPath, m_DeviceManagementInfo, m_GsLpPh20Plugin.CryptoKey)

            If m_Device IsNot Nothing Then
                m_LoadResult = True
                m_LastError = DRADEVIO.bt.psa.v2.SdkLib.ComSequence.CSdkSequence.ESDKLIBERROR.ERROR_NONE
            End If

        End Sub

        ''' <summary>
        ''' Callers read this after a load or a restore, because either one may have replaced the
        ''' management info.
        ''' </summary>
        Public Property DeviceManagementInfo() As CDeviceManagementInfo
            Get
                Return m_DeviceManagementInfo
            End Get
            Set(ByVal value As CDeviceManagementInfo)
                m_DeviceManagementInfo = value
            End Set
        End Property
    End Class

End Namespace
