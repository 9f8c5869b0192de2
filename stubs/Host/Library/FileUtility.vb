' Stand-in for the host application's file library (DRADEVIO.bt.psa.v2.Library.FileUtility):
' asks the user where to save a text file and writes it.
Imports System.IO
Imports System.Text

Namespace DRADEVIO.bt.psa.v2.Library.FileUtility
    Public Class CTextUtility
        ''' <summary>Shows a save dialog with the suggested file name and filter; "" when cancelled.</summary>
        Public Shared Function OpenSaveFileDialog(ByVal fileName As String, ByVal filter As String) As String
            Using dialog As New SaveFileDialog()
                dialog.FileName = fileName
                dialog.Filter = filter
                If dialog.ShowDialog() <> DialogResult.OK Then Return ""
                Return dialog.FileName
            End Using
        End Function

        Public Shared Sub WriteStringBuilderFile(ByVal filePath As String, ByVal contents As StringBuilder, ByVal encoding As Encoding)
            File.WriteAllText(filePath, contents.ToString(), encoding)
        End Sub
    End Class
End Namespace
