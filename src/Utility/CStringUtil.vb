' Upper-cases text with the current culture and maps Nothing or an empty string to an empty
' string.
Namespace Utility
Public Class CStringUtil

    Public Shared Function ConvertToUpper(ByVal target As String) As String
        If target Is Nothing OrElse "".Equals(target) Then
            Return ""
        End If

        Return target.ToUpper
    End Function
End Class
End Namespace
