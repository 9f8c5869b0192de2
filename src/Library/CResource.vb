Option Strict On
Option Explicit On 
Imports System.IO
Imports System.Reflection
Imports DRADEVIO.bt.psa.v2


Namespace Library
    Public Class CResource

#Region "Member Constant"

        Private Const DEFAULT_NAMESPACE As String = "DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin."
        Private Const DefaultPath As String = "C:\Temp\Log.txt"

#End Region

#Region "Constructor"

        ''' <summary>
        '''<para> Constructor function</para>
        ''' </summary>
        Public Sub New()

        End Sub

#End Region

#Region "Method"

        ''' <summary>
        '''<para> Search resource</para>
        ''' </summary>
        ''' <param name="strResourceCode"></param>
        Public Shared Function GetResource(ByVal strResourceCode As String, Optional ByVal sTag As String = "", Optional ByVal tText As String = "") As String
            Dim result As String = ""

            Try

                'Prefix the default namespace if the resource code does not contain it
                If InStr(strResourceCode, DEFAULT_NAMESPACE) = 0 Then
                    ' InStr searches the whole code, not just its start. For example,
                    ' "Message_ExitSystem" becomes
                    ' "DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Message_ExitSystem".
                    strResourceCode = DEFAULT_NAMESPACE & strResourceCode
                End If
                ' This is set before the lookup, so if init or the lookup throws, the caller gets
                ' the prefixed code back.
                result = strResourceCode

                ' init runs with this assembly on every call, before each lookup.
                bt.psa.v2.Library.Localize.Resource.init(System.Reflection.Assembly.GetExecutingAssembly)
                result = bt.psa.v2.Library.Localize.Resource.GetResource(strResourceCode)

                'Check if the resource is not found, write log to default log file
                If strResourceCode = result Then
                    ApendLog(strResourceCode & "," & sTag & "," & tText)
                End If

                'A resource consisting of a single carriage return is returned as an empty string
                If Len(result) = 1 AndAlso Asc(Left(result, 1)) = Ascii_Code.Ascii_Cr Then
                    result = ""
                End If


            Catch ex As Exception
            Finally
            End Try

            Return result

        End Function

        ''' <summary>
        ''' <para>to handle resource messages return Japanese characters<br/>
        ''' Tên  : CResource
        ''' </para>
        ''' </summary>
        ''' <param name="strResourceCode"></param>
        Public Shared Function GetResource_Japanese(ByVal strResourceCode As String) As String
            ' The code itself is returned, and no lookup is made.
            Dim result As String = strResourceCode
            Return result
        End Function

        ''' <summary>
        '''<para> Public Shared Function CreateLogFile ()</para>
        ''' <para>Event Group: CreateLogFile </para>
        ''' </summary>
        ''' <param name="strFilePath"></param>
        Public Shared Function CreateLogFile(Optional ByVal strFilePath As String = "") As Boolean
            Return True
        End Function

        Public Shared Function ApendLog(ByVal strMessage As String, Optional ByVal strFilePath As String = "") As Boolean
            Return True
        End Function

#End Region


    End Class
End Namespace
