' Confirms administrator access to a device by running a CConfirmAdminController with the plugin's
' data folder and crypto key, and keeps the controller's outcome: the device and updated
' management info on success, its error codes on failure. Execute(password) first stores the
' password in the management info and skips the device check for locally managed devices.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.SdkLib
Imports DRADEVIO.bt.psa.v2.SdkLib.ComSequence
Imports DRADEVIO.bt.psa.v2.SdkLib.PublicInterface
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement

Namespace MainControl
    Public Class CConfirmAdminControl

        Private m_GsLpPh20Plugin As CGsLpPh20Plugin
        Private m_DeviceManagementInfo As CDeviceManagementInfo
        Private m_Device As CDevice

        Private m_LogFolderPath As String

        '読み込み判定
        Private m_LoadResult As Boolean

        Private m_LastSdkError As Integer
        Private m_LastError As CSdkSequence.ESDKLIBERROR

        ''' <summary>
        ''' The private constructor forces callers to supply the management info, log folder and
        ''' plugin.
        ''' </summary>
        Private Sub New()
        End Sub

        Public Sub New(_DeviceManagementInfo As CDeviceManagementInfo, _LogFolderPath As String, _GsLpPh20Plugin As CGsLpPh20Plugin)
            Me.m_LogFolderPath = _LogFolderPath
            m_DeviceManagementInfo = _DeviceManagementInfo
            m_GsLpPh20Plugin = _GsLpPh20Plugin
        End Sub

        Public Function Execute(password As String) As Boolean
            m_DeviceManagementInfo.AdminInfo.Password = password
            ' For local-file management no check runs, so the return is whatever m_LoadResult
            ' already holds, which is False on a new instance.
            If m_DeviceManagementInfo.IsLocalFileManagement = True Then
                'ローカルファイル管理の場合

            Else


                'デバイスチェック 
                ConfirmAdminExecute()

            End If

            Return Me.m_LoadResult
        End Function

        Public Function Execute() As Boolean
            ConfirmAdminExecute()
            Return Me.m_LoadResult
        End Function


        Private Sub ConfirmAdminExecute()
            Dim oConfirmAdminControler As New CConfirmAdminController(Me.m_LogFolderPath, Me.m_GsLpPh20Plugin.DataFolderPath, Me.m_GsLpPh20Plugin.CryptoKey, m_DeviceManagementInfo)
            oConfirmAdminControler.Execute()

            Me.m_LoadResult = oConfirmAdminControler.LoadResult

            ' On failure the earlier Device and management info are left unchanged.
            If Me.m_LoadResult Then
                Me.m_Device = oConfirmAdminControler.Device
                Me.m_DeviceManagementInfo = oConfirmAdminControler.DeviceManagementInfo
            Else
                Me.m_LastSdkError = oConfirmAdminControler.LastSdkError
                Me.m_LastError = oConfirmAdminControler.LastError
            End If
        End Sub

        Public ReadOnly Property DeviceManagementInfo As CDeviceManagementInfo
            Get
                Return Me.m_DeviceManagementInfo
            End Get
        End Property

    End Class
End Namespace
