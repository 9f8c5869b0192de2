Namespace DisableCombination
''' <summary>
''' 前提項目を示すクラス
''' </summary>
''' <remarks></remarks>
Public Class CPrecondition
    ''' <summary>
    ''' Both fields stay Nothing until a caller assigns them.
    ''' </summary>
    Public Key As String
    Public Value As String
End Class
End Namespace
