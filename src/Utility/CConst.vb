' Holds the MFP backup file extension and its matching file-dialog filter.
Namespace Utility

    Public Class CConst

#Region "共通"
        Public Shared MFP_FILE_EXT As String = "bin"
        Public Shared MFP_FILE_FILTER As String = "MFP Backup File (*.bin)|*.bin"
#End Region

    End Class
End Namespace
