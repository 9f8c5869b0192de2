' Stand-in for the host application's settings library (DRADEVIO.bt.psa.v2.Library.AppSetting):
' names the log file of one device access.
Namespace DRADEVIO.bt.psa.v2.Library.AppSetting
    Public Class CInterfaceUtility
        ''' <summary>A new log file name, from the current time, e.g. "20240131_235959_123.log".</summary>
        Public Shared Function GetLogFileName() As String
            Return Date.Now.ToString("yyyyMMdd_HHmmss_fff") & ".log"
        End Function
    End Class
End Namespace
