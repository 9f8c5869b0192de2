' Exports a device to a file the user chooses: a save dialog picks the path, FInputCryptoKey with
' confirmation collects the key, and CLocalFileConctol.ExportToFile writes the file. UserCancel
' separates a dismissed dialog from a failed export when the result is False.
Option Explicit On 
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility.CConst

Namespace GUI.Main.FileIO
    Public Class CFileExportAll

        Private m_ParentForm As System.Windows.Forms.Form

        ''' <summary>
        ''' Reset on each Execute; it becomes True only when a dialog is dismissed.
        ''' </summary>
        Public UserCancel As Boolean = False

        Public Sub New(ByVal _parent As System.Windows.Forms.Form)
            m_ParentForm = _parent
        End Sub

        Public Function Execute(ByVal _Device As DataObject.CDevice _
                , ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo _
                , ByVal _HelpFolderPath As String) As Boolean

            UserCancel = False

            Dim dlg As New SaveFileDialog
            dlg.DefaultExt = MFP_FILE_EXT
            dlg.Filter = MFP_FILE_FILTER

            If dlg.ShowDialog(m_ParentForm) = DialogResult.Cancel Then
                UserCancel = True
                Return False
            End If

            Dim fileName As String = dlg.FileName

            Dim frm2 As FInputCryptoKey = New FInputCryptoKey(_HelpFolderPath)

            ' Confirmation is on for export and off for import.
            frm2.EnableConfirm = True

            'サブフォーム生成時にセットするオーナーフォームを指定
            If frm2.ShowDialog(m_ParentForm) <> DialogResult.OK Then
                UserCancel = True
                frm2.Dispose()
                Return False
            End If

            ' The key form is disposed on both paths once its result is known.
            Dim cryptoKey As String = frm2.Key
            frm2.Dispose()

            Return MainControl.CLocalFileConctol.ExportToFile(_Device, _DeviceManagementInfo, fileName, cryptoKey)

        End Function

    End Class
End Namespace
