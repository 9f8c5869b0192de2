' Holds the state that the restore controller and its wizard share: the device record, the restore
' choice, the success flag, the folder paths, a log file name and the backup container loaded from
' an encrypted file. ManagementInfo must be assigned before LoadBackupContainer, which reads the
' restore file name from it.
Option Strict On
Option Explicit On 
Imports System
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library


Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.Library.AppSetting

Imports DRADEVIO.bt.psa.v2.Backup
Imports DRADEVIO.bt.psa.v2.Operation


Namespace GUI.Main.SuperRestore

    Public Class CSuperRestoreSetting

        ''' <summary>
        ''' DoRestore is the first member, so m_RestoreProcess holds DoRestore until something
        ''' assigns it.
        ''' </summary>
        Public Enum ERestoreProcess
            DoRestore
            WontRestore
        End Enum

        Private m_ManagementInfo As CDeviceManagementInfo
        Private m_RestoreProcess As ERestoreProcess

        Private m_BackupContainer As CCommonBackupContainer
        Private m_logFileName As String

        ''' <summary>
        ''' A public field that the wizard can set; the controller uses it to decide whether to
        ''' clear the restore entry.
        ''' </summary>
        Public EndWithSuccess As Boolean = False
        Public LogFolderPath As String
        Public DataFolderPath As String

        Public Sub New()
            ' The log file name is fixed when the object is created and never changes afterwards.
            m_logFileName = CInterfaceUtility.GetLogFileName()
        End Sub

        Public Property ManagementInfo() As CDeviceManagementInfo
            Get
                Return Me.m_ManagementInfo
            End Get
            Set(ByVal value As CDeviceManagementInfo)
                ' Keeps the reference without copying it, so changes through this property reach
                ' the caller's object.
                Me.m_ManagementInfo = value
            End Set
        End Property

        Public ReadOnly Property LogFilename() As String
            Get
                Return m_logFileName
            End Get
        End Property

        Public Function LoadBackupContainer(ByVal dataFolderPath As String, ByVal cryptoKey As String) As Boolean
            ' Without a record there is no file name to load from, so this reports failure.
            If m_ManagementInfo Is Nothing Then Return False

            ' Uses the dataFolderPath argument rather than the DataFolderPath field.
            Dim filePath As String = dataFolderPath + "\" + m_ManagementInfo.SuperRestoreInfo.FileName
            m_BackupContainer = CBackupDataFactory.LoadFromFileWithCrypto(filePath, cryptoKey)
            ' A Nothing result from the factory is reported as failure, and the container stays
            ' Nothing.
            If m_BackupContainer Is Nothing Then Return False

            Return True
        End Function

        Public Property RestoreProcess() As ERestoreProcess
            Get
                Return Me.m_RestoreProcess
            End Get
            Set(ByVal value As ERestoreProcess)
                Me.m_RestoreProcess = value
            End Set
        End Property

        Public ReadOnly Property CommonBackupContainer() As CCommonBackupContainer
            Get
                ' This is Nothing until LoadBackupContainer has succeeded.
                Return m_BackupContainer
            End Get
        End Property

    End Class
End Namespace
