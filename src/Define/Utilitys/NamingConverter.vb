' Maps a few OpenAPI element names to shorter names, and returns every other name unchanged.
Namespace Define.Utilitys
Public Class NamingConverter

    Public Shared Function openAPIToPSDA(ByVal strOpenAPIName As String) As String
        ' Matching is case-sensitive. Both "CounterType" and "TypeInfo" become "Type", so the
        ' mapping cannot be reversed.
        Select Case strOpenAPIName
            Case "CounterType"
                Return "Type"
            Case "CopyInfo"
                Return "Copy"
            Case "ToInfo"
                Return "To"
            Case "AutoInfo"
                Return "Auto"
            Case "TypeInfo"
                Return "Type"
            Case "FunctionInfo"
                Return "Function"
        End Select
        Return strOpenAPIName
    End Function

End Class
End Namespace
