' Stand-in for the host application's LDAP import library (DRADEVIO.bt.psa.v2.Library.LDAPImportLib): the
' request/result of an import from the directory server configured in the host's registry settings.
' There is no directory server here; its stand-in is an LDIF-style text file ("dn:" starts an entry,
' "attribute: value" lines, a blank line ends it) at MFP_LDAP_DIRECTORY (default <temp>/mfp-ldap/directory.ldif),
' read in place of the server named in the registry. A missing file is an unreachable server (FAILED). The entries
' become speed dials (cn with mail / facsimileTelephoneNumber), users (uid or cn, mail) or accounts (cn, or
' userPassword and cn) through the file import's conversion (CImportData), within the request's limits.
Imports System.IO
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Lib.ImportData
Imports DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed

Namespace DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed
    Public Enum EStatus
        COMPLETE
        CANCELED
        FAILED
    End Enum
    Public Enum ELimit
        SELECT_LIST
        EMPTY_LIST
    End Enum
    Public Enum ELimitListSelect
        Start_Row
        Select_Row
    End Enum
    Public Enum EImportItem
        Abbr
        Track
        User
    End Enum
    Public Enum ERegistryHKEYPlace
        HKLM
        HKCU
    End Enum
End Namespace

Namespace DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Data.Info.Parameter
    ''' <summary>Also where the host keeps its LDAP server settings in the registry.</summary>
    Public Class CCommonSetting
        Inherits CCommonSettingBase
        Public Property RegistryHKEYPlace As ERegistryHKEYPlace
        Public Property RegistryPath As String = ""
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Data
    Public Class CRequest
        Public Property CommonSetting As New Info.Parameter.CCommonSetting
        Public Property ImportLimitSetting As New CImportLimitSetting(Of ELimit)
        Public Property ImportItem As EImportItem
        Public Property AbbrRequestItems As New CAbbrRequestItems
        Public Property TrackRequestItems As New CTrackRequestItems
        Public Property UserRequestItems As New CUserRequestItems
    End Class

    Public Class CResult
        Public Property Status As EStatus = EStatus.FAILED
        Public Property LimitListSelect As ELimitListSelect
        Public Property DataObject As New CDevice
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.Library.LDAPImportLib
    Public Class CLDAPImportController
        Public Property Request As New Data.CRequest
        Public Property Result As New Data.CResult

        ''' <summary>Reads the directory file into Result; FAILED when it cannot be read.</summary>
        Public Sub Execute()
            Result = New Data.CResult With {.Status = EStatus.FAILED}
            Dim entries As List(Of Dictionary(Of String, String))
            Try
                entries = ReadEntries(DirectoryFile())
            Catch ex As IOException
                Return
            Catch ex As UnauthorizedAccessException
                Return
            End Try
            ' CImportData.ToDevice reads rows after a title row, in the columns of the file import.
            Dim rows As New List(Of String()) From {New String() {}}
            For Each e In entries
                Dim cn As String = Attr(e, "cn")
                Select Case Request.ImportItem
                    Case EImportItem.Abbr
                        If Attr(e, "mail") <> "" Then rows.Add({cn, "Email", Attr(e, "mail")})
                        If Attr(e, "facsimileTelephoneNumber") <> "" Then rows.Add({cn, "Fax", Attr(e, "facsimileTelephoneNumber")})
                    Case EImportItem.User
                        rows.Add({If(Attr(e, "uid") <> "", Attr(e, "uid"), cn), Attr(e, "mail"), "", "", ""})
                    Case Else
                        rows.Add(If(Request.TrackRequestItems.TrackTypePassword, {Attr(e, "userPassword"), cn, "", "", ""}, {cn, "", "", "", ""}))
                End Select
            Next
            Dim max As Integer = If(Request.ImportLimitSetting.Limit = ELimit.SELECT_LIST, Request.ImportLimitSetting.ListStartRowCount, Request.ImportLimitSetting.LimitMaxRowCount)
            Select Case Request.ImportItem
                Case EImportItem.Abbr : Result.DataObject = CImportData.ToDevice(rows, Request.AbbrRequestItems, Nothing, Nothing, max)
                Case EImportItem.Track : Result.DataObject = CImportData.ToDevice(rows, Nothing, Request.TrackRequestItems, Nothing, max)
                Case Else : Result.DataObject = CImportData.ToDevice(rows, Nothing, Nothing, Request.UserRequestItems, max)
            End Select
            Result.Status = EStatus.COMPLETE
            Result.LimitListSelect = ELimitListSelect.Start_Row
        End Sub

        ''' <summary>The directory server's stand-in: the file named by MFP_LDAP_DIRECTORY, else &lt;temp&gt;/mfp-ldap/directory.ldif.</summary>
        Public Shared Function DirectoryFile() As String
            Dim configured As String = Environment.GetEnvironmentVariable("MFP_LDAP_DIRECTORY")
            Return If(String.IsNullOrEmpty(configured), Path.Combine(Path.GetTempPath(), "mfp-ldap", "directory.ldif"), configured)
        End Function

        ''' <summary>The file's entries, each attribute's first value by name (any case). "#" lines are comments,
        ''' a line starting with a space continues the previous one, "name:: value" is base64 (UTF-8).</summary>
        Private Shared Function ReadEntries(ByVal file As String) As List(Of Dictionary(Of String, String))
            Dim entries As New List(Of Dictionary(Of String, String)), entry As Dictionary(Of String, String) = Nothing
            Dim lines As New List(Of String)
            For Each line As String In System.IO.File.ReadAllLines(file, System.Text.Encoding.UTF8)
                If line.StartsWith(" ") AndAlso lines.Count > 0 AndAlso lines(lines.Count - 1) <> "" Then
                    lines(lines.Count - 1) &= line.Substring(1)
                ElseIf Not line.StartsWith("#") Then
                    lines.Add(line.TrimEnd())
                End If
            Next
            For Each line As String In lines
                Dim colon As Integer = line.IndexOf(":"c)
                If colon < 1 Then entry = Nothing : Continue For
                Dim name As String = line.Substring(0, colon).Trim(), value As String = line.Substring(colon + 1)
                If value.StartsWith(":") Then value = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(value.Substring(1).Trim()))
                If name.Equals("dn", StringComparison.OrdinalIgnoreCase) Then
                    entry = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    entries.Add(entry)
                End If
                If entry IsNot Nothing AndAlso Not entry.ContainsKey(name) Then entry(name) = value.Trim()
            Next
            Return entries
        End Function

        Private Shared Function Attr(ByVal entry As Dictionary(Of String, String), ByVal name As String) As String
            Dim value As String = Nothing
            Return If(entry.TryGetValue(name, value), value, "")
        End Function
    End Class
End Namespace
