' Drives the super-restore flow for one device. The constructor builds a CSuperRestoreSetting that
' holds the management info and folder paths. Init loads the encrypted backup container into it,
' and Execute then shows the wizard modally with that same setting object. If the user chose not
' to restore, or the restore ended successfully, the restore file is deleted and the
' SuperRestoreInfo entry is cleared in memory. The caller reads DeviceManagementInfo afterwards to
' get the changed record.
Option Strict On
Option Explicit On 
Option Infer On

Imports System
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine

Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.Library.AppSetting

Imports DRADEVIO.bt.psa.v2.Library.BinaryData

Imports DRADEVIO.bt.psa.v2.Operation
Imports DRADEVIO.bt.psa.v2.Common

Imports System.IO
Imports System.Windows.Forms

Namespace GUI.Main.SuperRestore
    ''' <summary>
    ''' SuperRestoreを制御するクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CSuperRestoreControl

        ''' <summary>
        ''' This single instance is handed to the wizard, so choices the wizard records on it are
        ''' read back here after the dialog closes.
        ''' </summary>
        Private m_SuperRestoreSetting As CSuperRestoreSetting
        Private m_ParentForm As Form
        Private m_HelpFolderPath As String


        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New(ByVal oDeviceManagementInfo As CDeviceManagementInfo, _
                ByVal _LogFolderPath As String, ByVal _DataFolderPath As String, ByVal _HelpFolderPath As String)
            m_SuperRestoreSetting = New CSuperRestoreSetting()
            ' Stores the caller's object by reference, so the clearing done in Execute changes the
            ' caller's record too.
            m_SuperRestoreSetting.ManagementInfo = oDeviceManagementInfo
            m_SuperRestoreSetting.LogFolderPath = _LogFolderPath
            m_SuperRestoreSetting.DataFolderPath = _DataFolderPath

            m_HelpFolderPath = _HelpFolderPath
        End Sub

        ''' <summary>
        ''' 初期化処理
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Init(ByVal _DataFolderPath As String, ByVal _CryptoKey As String) As Boolean
            Dim result As Boolean
            ' Loads from the _DataFolderPath argument, not from the DataFolderPath given to the
            ' constructor. Returns False when no management info is set or when the container
            ' cannot be loaded.
            result = m_SuperRestoreSetting.LoadBackupContainer(_DataFolderPath, _CryptoKey)

            Return result
        End Function

        ''' <summary>
        ''' 機能を実行する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Execute() As Boolean

            ' ウィザード画面表示
            Using frmWizard As New FSuperRestoreWizard(m_HelpFolderPath)
            ' Passes the same setting object, so RestoreProcess and EndWithSuccess set inside the
            ' wizard are visible to the branches below.
            frmWizard.SuperRestoreSetting = m_SuperRestoreSetting
            frmWizard.ShowInTaskbar = False
            frmWizard.StartPosition = FormStartPosition.CenterParent

            ' Only Cancel stops here with False; any other dialog result continues to the cleanup
            ' checks.
            If frmWizard.ShowDialog(Form.ActiveForm) = System.Windows.Forms.DialogResult.Cancel Then
                Return False
            End If

            ' この機能では、復元するか否か以外の設定値はないので、重複書きこみのような処理はしない

            If frmWizard.SuperRestoreSetting.RestoreProcess = CSuperRestoreSetting.ERestoreProcess.WontRestore Then
                'スーパーリストアの場合
                '管理DBからのエントリ削除、および復元ファイルの削除
                Dim superRestoreFilename As String = m_SuperRestoreSetting.ManagementInfo.SuperRestoreInfo.FileName
                ' The path is the data folder, a backslash and the stored file name; for example,
                ' a folder "D:\data" and a file "a.bin" give "D:\data\a.bin".
                Dim fileInfo As FileInfo = New FileInfo(m_SuperRestoreSetting.DataFolderPath & "\" & superRestoreFilename)
                ' The file is deleted only when present, so an already removed file still lets the
                ' entry be cleared.
                If fileInfo.Exists Then
                    fileInfo.Delete()
                End If

                ' DBからも消す。SaveToDBを呼び出すと、 FileNameが ""で Enableも falseになるから
                m_SuperRestoreSetting.ManagementInfo.SuperRestoreInfo.Enable = False
                ' This clears the entry only in memory; nothing here writes it back.
                m_SuperRestoreSetting.ManagementInfo.SuperRestoreInfo.FileName = ""

            ElseIf frmWizard.SuperRestoreSetting.EndWithSuccess Then
                'スーパーリストアの場合
                '管理DBからのエントリ削除、および復元ファイルの削除
                Dim superRestoreFilename As String = m_SuperRestoreSetting.ManagementInfo.SuperRestoreInfo.FileName
                ' Same cleanup as the WontRestore branch, applied when the wizard reports success.
                Dim fileInfo As FileInfo = New FileInfo(m_SuperRestoreSetting.DataFolderPath & "\" & superRestoreFilename)
                If fileInfo.Exists Then
                    fileInfo.Delete()
                End If

                ' DBからも消す。SaveToDBを呼び出すと、 FileNameが ""で Enableも falseになるから
                m_SuperRestoreSetting.ManagementInfo.SuperRestoreInfo.Enable = False
                m_SuperRestoreSetting.ManagementInfo.SuperRestoreInfo.FileName = ""

            End If

            ' Also returns True for DoRestore without success, and in that case the file and the
            ' entry are left unchanged.
            Return True
            End Using
        End Function

        ''' <summary>
        ''' 設定された値 
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property DeviceManagementInfo() As CDeviceManagementInfo
            Get
                ' Returns the live object, not a copy, so the caller sees the Enable and FileName
                ' changes made by Execute.
                Return m_SuperRestoreSetting.ManagementInfo
            End Get
        End Property

    End Class

End Namespace
