' Writes an edited device's settings either to the device through the SDK write controller or,
' under local file management, to a local file, and then refreshes the in-memory device from the
' result. WriteDeviceSetting calls executeWrite, which hands off to writeMfpInfo or
' writeMfpToFile. The device path first updates the SMB data in the working set through
' preConvertData. On success the DeviceDataB02 set gets defaults and validation, the working and
' B01 sets are set from copies of it, and a copy of the device is returned. SDK error codes are
' kept for LastSdkError and LastError.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports Plugin = DRADEVIO.bt.psa.v2.Plugin
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.SdkLib.ComSequence.CSdkSequence
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility

Namespace MainControl

    ''' <summary>
    ''' Class to write MFP
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CMfpWriteControl

        Private m_DeviceManagementInfo As CDeviceManagementInfo
        Private m_Device As DRADEVIO.bt.psa.v2.DataObject.CDevice
        Private m_LogFolderPath As String
        Private m_DataFolderPath As String

        ''' <summary>
        ''' Holds the write outcome despite its name; both write paths set it.
        ''' </summary>
        Private m_LoadResult As Boolean
        ''' <summary>
        ''' Set only by the SDK path, so after a local file write both error fields keep their
        ''' earlier values.
        ''' </summary>
        Private m_LastSdkError As Integer

        Private m_LastError As DRADEVIO.bt.psa.v2.SdkLib.ComSequence.CSdkSequence.ESDKLIBERROR

        Private m_CryptoKey As String
        Private m_CreateUserBoxAuto As Boolean

        Private m_Parent As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main.FDeviceView

        Public ReadOnly Property LastSdkError() As Integer
            Get
                Return m_LastSdkError
            End Get
        End Property

        Public ReadOnly Property LastError() As ESDKLIBERROR
            Get
                Return m_LastError
            End Get
        End Property

        ''' <summary>
        ''' MFP Loading control class
        ''' </summary>
        ''' <param name="_DeviceManagementInfo">Management information</param>
        ''' <param name="_Device">MFP Device</param>
        ''' <param name="_LogFolderPath">Log folder path</param>
        ''' <param name="_DataFolderPath">Data folder path</param>
        ''' <param name="_CryptoKey">Encrypting Key</param>
        ''' <param name="_CreateUserBoxAuto">Auto create user box: true/false</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, _
                       ByVal _Device As DRADEVIO.bt.psa.v2.DataObject.CDevice, _
                       ByVal _LogFolderPath As String, _
                       ByVal _DataFolderPath As String, _
                       ByVal _CryptoKey As String, _
                       ByVal _CreateUserBoxAuto As Boolean, _
                       ByVal _Parent As Form)

            m_LogFolderPath = _LogFolderPath
            m_DataFolderPath = _DataFolderPath

            m_Device = _Device
            m_DeviceManagementInfo = _DeviceManagementInfo

            m_CryptoKey = _CryptoKey
            m_CreateUserBoxAuto = _CreateUserBoxAuto

            m_Parent = _Parent

        End Sub


        ''' <summary>
        ''' Write MFP
        ''' </summary>
        ''' <param name="bolResult">return true if success</param>
        ''' <returns>Device data that wrote to MFP</returns>
        ''' <remarks></remarks>
        Public Function WriteDeviceSetting(ByRef bolResult As Boolean) As DRADEVIO.bt.psa.v2.DataObject.CDevice

            ' bolResult gives the caller the success flag, because the return value is Nothing on
            ' failure.
            bolResult = executeWrite()

            If bolResult Then
                With m_Device
                    CCommon.SettingDefaultCollection(.DeviceDataB02)

                    CCommon.AllValidator(.DeviceDataB02, m_Device)
                End With

                m_Device.DeviceData = m_Device.DeviceDataB02.Copy

                ' The public user print flags are forced on in the working set only; DeviceDataB01
                ' is copied from DeviceDataB02, so it gets these values only if B02 already had
                ' them.
                m_Device.DeviceData.Authentication.AuthSetting.PublicUserSetting.BwPrint.IsPrint = True
                m_Device.DeviceData.Authentication.AuthSetting.PublicUserSetting.ColorPrint.IsPrint = True

                m_Device.DeviceDataB01 = m_Device.DeviceDataB02.Copy

                ' The caller receives the result of Copy rather than m_Device itself.
                Return m_Device.Copy

            Else
                Return Nothing
            End If

        End Function

        ''' <summary>
        ''' Writes to the local file under local file management, otherwise to the device.
        ''' </summary>
        ''' <returns>True when the write succeeded</returns>
        Private Function executeWrite() As Boolean
            If m_DeviceManagementInfo.IsLocalFileManagement Then
                writeMfpToFile()
                ' No device sequence reports progress here, so the window's progress goes to the end.
                m_Parent.OnNextProgress(100)
            Else
                writeMfpInfo()
            End If
            Return m_LoadResult
        End Function

        Private Sub writeMfpToFile()

            ' The device is read back from the file whatever the write returned, so m_Device
            ' becomes whatever LoadLocalFile gives back.
            m_LoadResult = CLocalFileConctol.WriteToLocalFile(m_Device, m_DeviceManagementInfo, m_DataFolderPath, m_CryptoKey, m_CreateUserBoxAuto)

            m_Device = CLocalFileConctol.LoadLocalFile(m_DataFolderPath, m_DeviceManagementInfo, m_CryptoKey)


        End Sub

        Private Sub writeMfpInfo()

            ' SMB data is converted in the working set before the controller is built from
            ' m_Device, so the controller gets the converted data.
            preConvertData(m_Device.DeviceData)

            Dim l_WriteController As DRADEVIO.bt.psa.v2.SdkLib.PublicInterface.CWriteController = _
                        New DRADEVIO.bt.psa.v2.SdkLib.PublicInterface.CWriteController(m_LogFolderPath, m_DataFolderPath, m_CryptoKey, m_Device, m_DeviceManagementInfo, m_CreateUserBoxAuto, m_Parent)

            l_WriteController.Execute()
            m_LoadResult = l_WriteController.LoadResult

            ' On success the controller's device and management info replace this object's own,
            ' and WriteDeviceSetting then post-processes that device.
            If m_LoadResult Then
                m_Device = l_WriteController.Device
                m_DeviceManagementInfo = l_WriteController.DeviceManagementInfo
            Else
                m_LastSdkError = l_WriteController.LastSdkError
                m_LastError = l_WriteController.LastError
            End If

        End Sub

        Private Sub preConvertData(ByVal targetData As DRADEVIO.bt.psa.v2.DataObject.Device.CDeviceData)
            Dim l_tmpEditFlag As DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag

            ' Only NORMAL and EDIT abbreviation and program key entries are converted; other edit
            ' flags are skipped, and group abbreviations are never touched.
            For i As Integer = 0 To targetData.Address.AbbrCollection.Count - 1
                l_tmpEditFlag = targetData.Address.AbbrCollection(i).EditFlag
                If l_tmpEditFlag = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag.NORMAL OrElse l_tmpEditFlag = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag.EDIT Then
                    CAddressSetting.UpdateSmbData(targetData.Address.AbbrCollection(i).SendConfiguration.AddressInfo)
                End If
            Next

            For i As Integer = 0 To targetData.Address.ProgramKeyCollection.Count - 1
                l_tmpEditFlag = targetData.Address.ProgramKeyCollection(i).EditFlag
                If l_tmpEditFlag = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag.NORMAL OrElse l_tmpEditFlag = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag.EDIT Then
                    CAddressSetting.UpdateSmbData(targetData.Address.ProgramKeyCollection(i).SendConfiguration.AddressInfo)
                End If
            Next

            ' Auth settings are converted only when their flag is EDIT, whereas address entries
            ' are also converted when NORMAL.
            If targetData.Authentication.AuthSetting.EditFlag = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag.EDIT Then
                CAuthSetting.UpdateSmbData(targetData.Authentication.AuthSetting)
            End If

            'IsLoadAdmin
            If m_DeviceManagementInfo.IsLoadFunction(DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.CEnumDefine.EFunction.Admin) Then
                ' Windows network settings are converted only when the admin function is among the
                ' functions loaded.
                CAdmin.UpdateSmbData(targetData.DeviceAdminSetting.NetworkSetting.WindowsNetwork)
            End If

        End Sub

        Public Event OnNextLocal(ByVal sender As Double)

    End Class


End Namespace
