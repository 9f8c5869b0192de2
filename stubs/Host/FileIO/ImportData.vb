' Stand-in for the host application's import libraries' common part (DRADEVIO.bt.psa.v2.Lib.CsvParser,
' DRADEVIO.bt.psa.v2.Lib.ImportData): a CSV / tab-text parser and the conversion of the rows of an
' imported list (speed dials, accounts, users; first row = column titles, as the plug-in exports them)
' into a device's data, together with the request settings the import libraries share.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device

Namespace DRADEVIO.bt.psa.v2.Lib.CsvParser
    Public Class CCsvParser
        ''' <summary>The rows of the text. Fields are separated by tabs when the first line has one, else by commas; "..." quotes a field ("" inside is a quote).</summary>
        Public Shared Function Parse(ByVal text As String) As List(Of String())
            Dim rows As New List(Of String())
            Dim firstLine As String = text.Split({vbLf}, StringSplitOptions.None)(0)
            Dim delimiter As Char = If(firstLine.Contains(vbTab), ControlChars.Tab, ","c)
            Dim fields As New List(Of String), field As New System.Text.StringBuilder, quoted As Boolean = False
            Dim i As Integer = 0
            While i < text.Length
                Dim c As Char = text(i)
                If quoted Then
                    If c = """"c AndAlso i + 1 < text.Length AndAlso text(i + 1) = """"c Then
                        field.Append(c) : i += 1
                    ElseIf c = """"c Then
                        quoted = False
                    Else
                        field.Append(c)
                    End If
                ElseIf c = """"c AndAlso field.Length = 0 Then
                    quoted = True
                ElseIf c = delimiter Then
                    fields.Add(field.ToString()) : field.Clear()
                ElseIf c = ControlChars.Lf OrElse c = ControlChars.Cr Then
                    If c = ControlChars.Cr AndAlso i + 1 < text.Length AndAlso text(i + 1) = ControlChars.Lf Then i += 1
                    fields.Add(field.ToString()) : field.Clear()
                    rows.Add(fields.ToArray()) : fields.Clear()
                Else
                    field.Append(c)
                End If
                i += 1
            End While
            If field.Length > 0 OrElse fields.Count > 0 Then
                fields.Add(field.ToString())
                rows.Add(fields.ToArray())
            End If
            Return rows
        End Function
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.Lib.ImportData

    Public Class CCommonSettingBase
        Public Property ParentForm As Form
        Public Property MessageBoxTitle As String = ""
        Public Property HelpPath As String = ""
        Public Property IsJapan As Boolean
    End Class

    Public Class CImportLimitSetting(Of TLimit)
        Public Property Limit As TLimit
        ''' <summary>Empty rows of the whole list, and after the selected row.</summary>
        Public Property ListStartRowCount As Integer
        Public Property ListSelectRowCount As Integer
        Public Property LimitMaxRowCount As Integer
    End Class

    ''' <summary>The destination kinds the device supports (others are not imported).</summary>
    Public Class CSendModeOptions
        Public Property Email As Boolean
        Public Property IFax As Boolean
        Public Property Fax As Boolean
        Public Property FAX2Support As Boolean
        Public Property Ftp As Boolean
        Public Property Smb As Boolean
        Public Property Scanner As Boolean
        Public Property IsJapan As Boolean
    End Class

    Public Class CAbbrRequestItems
        Public Property SendModeOptions As New CSendModeOptions
        Public Property AutoChange As Boolean
    End Class

    ''' <summary>KeyList: the accounts already there (passwords when TrackTypePassword, else names); they are not imported again.</summary>
    Public Class CTrackRequestItems
        Public Property TrackTypePassword As Boolean
        Public Property KeyList As New List(Of String)
    End Class

    ''' <summary>KeyList: the user names already there.</summary>
    Public Class CUserRequestItems
        Public Property AuthTypeServer As Boolean
        Public Property TrackOnWith As Boolean
        Public Property KeyList As New List(Of String)
    End Class

    Public Class CImportData
        ''' <summary>
        ''' The data rows (after the title row) as a device's speed dials, accounts or users, at most maxRows of them.
        ''' Columns - speed dial: name, send mode, address; account: name (or password, name), total/colour/black limits;
        ''' user: name, address, total/colour/black limits. A limit that is not a number means no limit.
        ''' Throws FormatException when a row has too few columns.
        ''' </summary>
        Public Shared Function ToDevice(ByVal rows As List(Of String()), ByVal abbrItems As CAbbrRequestItems, ByVal trackItems As CTrackRequestItems, ByVal userItems As CUserRequestItems, ByVal maxRows As Integer) As CDevice
            Dim device As New CDevice
            Dim keys As New HashSet(Of String)(If(trackItems IsNot Nothing, trackItems.KeyList, If(userItems IsNot Nothing, userItems.KeyList, New List(Of String))))
            Dim count As Integer = 0
            For Each row As String() In rows.Skip(1)
                If count >= maxRows Then Exit For
                If row.All(Function(x) x.Trim() = "") Then Continue For
                Dim f As String() = row.Select(Function(x) x.Trim()).ToArray()
                If abbrItems IsNot Nothing Then
                    If f.Length < 3 Then Throw New FormatException()
                    Dim abbr As Address.CAbbr = ToAbbr(f, abbrItems.SendModeOptions)
                    If abbr Is Nothing Then Continue For
                    device.DeviceData.Address.AbbrCollection.Add(abbr)
                ElseIf trackItems IsNot Nothing Then
                    Dim byPassword As Boolean = trackItems.TrackTypePassword
                    If f.Length < If(byPassword, 5, 4) Then Throw New FormatException()
                    If f(0) = "" OrElse Not keys.Add(f(0)) Then Continue For
                    Dim track As New UserAuth.CTrackInfo
                    With track.TrackSetting
                        If byPassword Then .TrackPassword = f(0) : .TrackInfo = f(1) Else .TrackName = f(0)
                        Dim first As Integer = If(byPassword, 2, 1)
                        SetLimit(.TotalPrint, f(first)) : SetLimit(.ColorPrint, f(first + 1)) : SetLimit(.BwPrint, f(first + 2))
                    End With
                    device.DeviceData.Authentication.TrackCollection.Add(track)
                Else
                    If f.Length < 5 Then Throw New FormatException()
                    If f(0) = "" OrElse Not keys.Add(f(0)) Then Continue For
                    Dim user As New UserAuth.CUserInfo
                    With user.AuthUserSetting
                        .UserName = f(0) : .Address = f(1)
                        SetLimit(.TotalPrint, f(2)) : SetLimit(.ColorPrint, f(3)) : SetLimit(.BwPrint, f(4))
                    End With
                    device.DeviceData.Authentication.UserCollection.Add(user)
                End If
                count += 1
            Next
            Return device
        End Function

        Private Shared Sub SetLimit(ByVal limit As Object, ByVal text As String)
            Dim value As Integer
            limit.IsLimitOn = Integer.TryParse(text, value)
            If limit.IsLimitOn Then limit.Limit = value.ToString()
        End Sub

        ''' <summary>A speed dial from name, send mode and address; the send mode is a mode name (as the plug-in exports it, e.g. "I-Fax") or else taken from the address. Nothing when the kind is not supported.</summary>
        Public Shared Function ToAbbr(ByVal f As String(), ByVal options As CSendModeOptions) As Address.CAbbr
            Dim modes As String() = {"Email", "Ifax", "Fax", "Ftp", "Smb"}
            Dim mode As String = modes.FirstOrDefault(Function(m) m.Equals(f(1).Replace("-", "").Replace(" ", ""), StringComparison.OrdinalIgnoreCase))
            Dim address As String = f(2)
            If mode Is Nothing Then
                If address.Contains("@") Then
                    mode = "Email"
                ElseIf address.StartsWith("\\") Then
                    mode = "Smb"
                ElseIf address.StartsWith("ftp", StringComparison.OrdinalIgnoreCase) Then
                    mode = "Ftp"
                ElseIf address <> "" AndAlso address.All(Function(c) Char.IsDigit(c) OrElse "+-() ".Contains(c)) Then
                    mode = "Fax"
                Else
                    Return Nothing
                End If
            End If
            Dim allowed As Boolean() = {options.Email, options.IFax, options.Fax, options.Ftp, options.Smb}
            If Not allowed(Array.IndexOf(modes, mode)) OrElse f(0) = "" Then Return Nothing
            Dim abbr As New Address.CAbbr
            abbr.Name = f(0)
            With abbr.SendConfiguration.AddressInfo
                .SendMode = mode
                Select Case mode
                    Case "Email" : .EmailMode.ToInfo = address
                    Case "Ifax" : .IfaxMode.ToInfo = address
                    Case "Fax" : .FaxMode.PhoneNumber = address
                    Case "Ftp" : .FtpServerMode.Address = address
                    Case "Smb" : .SmbMode.Host = address
                End Select
            End With
            Return abbr
        End Function
    End Class
End Namespace

' Namespaces of the host's file output libraries; the plug-in imports them but writes its exports itself.
Namespace DRADEVIO.bt.psa.v2.InputFileImport
End Namespace
Namespace DRADEVIO.bt.psa.v2.OutputMain
End Namespace
Namespace DRADEVIO.bt.psa.v2.OutputFileName
End Namespace
Namespace DRADEVIO.bt.psa.v2.OutputCsvFile
End Namespace
Namespace DRADEVIO.bt.psa.v2.OutputFileValid
End Namespace
