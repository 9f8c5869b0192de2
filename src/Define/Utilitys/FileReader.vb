' Reads a whole text file in the system default encoding into an ArrayList, with one string per
' line.
Imports System.IO
Namespace Define.Utilitys
Public Class FileReader
    ''' <summary>
    ''' ファイルの中身を一行ずつ読み込む
    ''' </summary>
    ''' <param name="strFileName">ファイル名</param>
    ''' <returns>ファイルの内容が返る(改行ごとにArrayListの要素)</returns>
    ''' <remarks></remarks>
    Public Shared Function getLine(ByVal strFileName As String) As System.Collections.ArrayList
        Dim aryResult As ArrayList
        ' The reader is opened outside the Try, so a missing file throws to the caller with
        ' nothing to close.
        Dim cStreamReader As StreamReader = New StreamReader(strFileName, System.Text.Encoding.Default)
        aryResult = New ArrayList

        Try
            ' Peek returns -1 at end of stream, so an empty file gives an empty list, and the
            ' strings carry no line terminators.
            Do While (cStreamReader.Peek() >= 0)
                aryResult.Add(cStreamReader.ReadLine())
            Loop
        Finally
            'ストリームを閉じる
            cStreamReader.Close()
        End Try

        cStreamReader = Nothing

        Return aryResult
    End Function
End Class
End Namespace
