' Stand-in for the host application's data container (DRADEVIO.bt.psda.Core.DataContainer.BeanDefine.Bean):
' a key/value bag whose values may be nested beans, as the host passes app-context, access-info and device data.
Namespace DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
    Public Class Bean
        Private ReadOnly m_Values As New Dictionary(Of String, Object)

        Public Sub SetValue(ByVal key As String, ByVal value As Object)
            m_Values(key) = value
        End Sub

        Public Function GetValue(ByVal key As String) As Object
            Dim value As Object = Nothing
            m_Values.TryGetValue(key, value)
            Return value
        End Function

        ''' <summary>The value as text; "" for a missing key.</summary>
        Public Function GetValueAsString(ByVal key As String) As String
            Return Convert.ToString(GetValue(key))
        End Function

        ''' <summary>The nested bean stored under the key; Nothing for a missing key.</summary>
        Public Function GetValueAsBean(ByVal key As String) As Bean
            Return TryCast(GetValue(key), Bean)
        End Function
    End Class
End Namespace
