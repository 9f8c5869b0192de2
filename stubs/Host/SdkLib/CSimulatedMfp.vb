' Stand-in for the printer itself behind the device SDK (DRADEVIO.bt.psa.v2.SdkLib): a simulated MFP.
' A device is the folder <root>/<HostAddress>/ (root = env MFP_DEVICE_FOLDER, default <temp>/mfp-devices);
' only loopback addresses reach it. Its settings are the BinaryFormatter image of a CDeviceData in
' device-data.bin, its admin password the text of admin-password.txt ("admin" when there is none).
Imports System.IO
Imports System.Net
Imports System.Runtime.Serialization.Formatters.Binary
Imports DRADEVIO.bt.psa.v2.DataObject.Device

Namespace DRADEVIO.bt.psa.v2.SdkLib

    Partial Public Class CSimulatedMfp
        Public ReadOnly Property HostAddress As String
        Public ReadOnly Property Folder As String

        Private Sub New(ByVal host As String)
            HostAddress = host
            Folder = Path.Combine(RootFolder, host)
        End Sub

        Public Shared ReadOnly Property RootFolder As String
            Get
                Dim root As String = Environment.GetEnvironmentVariable("MFP_DEVICE_FOLDER")
                If String.IsNullOrEmpty(root) Then root = Path.Combine(Path.GetTempPath(), "mfp-devices")
                Return root
            End Get
        End Property

        ''' <summary>The device at the address; Nothing when it cannot be reached (any non-loopback address).</summary>
        Public Shared Function Connect(ByVal hostAddress As String) As CSimulatedMfp
            Dim host As String = If(hostAddress, "").Trim()
            Dim ip As IPAddress = Nothing
            If host.Equals("localhost", StringComparison.OrdinalIgnoreCase) OrElse (IPAddress.TryParse(host, ip) AndAlso IPAddress.IsLoopback(ip)) Then
                Return New CSimulatedMfp(host)
            End If
            Return Nothing
        End Function

        Public Function CheckAdminPassword(ByVal password As String) As Boolean
            Dim file As String = Path.Combine(Folder, "admin-password.txt")
            Dim expected As String = If(System.IO.File.Exists(file), System.IO.File.ReadAllText(file).Trim(), "admin")
            Return expected = If(password, "")
        End Function

        ''' <summary>The device's settings as stored, or the factory defaults for a device never written.</summary>
        Public Function Read() As CDeviceData
            Dim file As String = Path.Combine(Folder, "device-data.bin")
            If Not System.IO.File.Exists(file) Then Return FactoryDefaults()
            Using stream As FileStream = System.IO.File.OpenRead(file)
                Return DirectCast(New BinaryFormatter().Deserialize(stream), CDeviceData)
            End Using
        End Function

        Public Sub Write(ByVal data As CDeviceData)
            Directory.CreateDirectory(Folder)
            Dim file As String = Path.Combine(Folder, "device-data.bin")
            ' Written aside first, so a write stopped half-way (a cancelled run) leaves the old settings.
            Using stream As FileStream = System.IO.File.Create(file & ".new")
                Call New BinaryFormatter().Serialize(stream, data)
            End Using
            If System.IO.File.Exists(file) Then System.IO.File.Replace(file & ".new", file, Nothing) Else System.IO.File.Move(file & ".new", file)
        End Sub

        ''' <summary>A new device: default data with the device's fixed slots, lists, capacities, port numbers,
        ''' the first item of each choice (or its off/none/auto/standard one) and the firmware version of its identity.</summary>
        Private Function FactoryDefaults() As CDeviceData
            Dim data As New CDeviceData
            With data.DeviceAdminSetting.DeviceDetailInfo
                .LoadingOption.Hdd.Installed = Boolean.TrueString
                .SupportFunction.CopyInfo = Boolean.TrueString
                .SupportFunction.Print = Boolean.TrueString
                .SupportFunction.Scan = Boolean.TrueString
                .SupportFunction.Fax = Boolean.TrueString
                .DeviceGeneralInfo.VersionList.Add(New AdminSetting.DetailInfo.CVersion With {.Name = "Firmware", .Code = FirmwareVersion})
            End With
            With data.Address
                .AbbrConfiguration.MaxValue = "2000"
                .GroupAbbrConfiguration.MaxValue = "100"
                .ProgramKeyConfiguration.MaxValue = "400"
                For i As Integer = 1 To 2000
                    .AbbrCollection.Add(New Address.CAbbr With {.AbbrNo = i.ToString("D3")})
                Next
                For i As Integer = 1 To 100
                    .GroupAbbrCollection.Add(New Address.CGroupAbbr With {.GroupAbbrNo = i.ToString("D3")})
                Next
                For i As Integer = 1 To 400
                    .ProgramKeyCollection.Add(New Address.CProgramKey With {.KeyNo = i.ToString("D3")})
                Next
            End With
            With data.Authentication
                .AuthCapability.MaxEntry = "1000"
                .AuthSetting.AuthMode.AssignedAuthUser = "800"
                .AuthSetting.AuthMode.AuthType = "None"
                .AuthSetting.TrackMode.TrackType = "None"
                For i As Integer = 1 To 20
                    .AuthSetting.AuthMode.ServerSetting.ActiveDirectoryDomainInfoList.Add(New UserAuth.Parameter.CActiveDirectoryDomainInfo With {.Index = i.ToString()})
                Next
            End With
            With data.DeviceAdminSetting.PermanentSetting.Scan
                For i As Integer = 1 To 10
                    .ContentSettingList.Add(New AdminSetting.Permanent.Parameter.CContentSetting With {.ContentNo = i.ToString()})
                    .SubjectSettingList.Add(New AdminSetting.Permanent.Parameter.CSubjectSetting With {.SubjectNo = i.ToString()})
                Next
                For i As Integer = 1 To 8
                    .PrefixSettingList.Add(New AdminSetting.Permanent.Parameter.CPrefixSetting With {.Index = i.ToString()})
                    .SuffixSettingList.Add(New AdminSetting.Permanent.Parameter.CSuffixSetting With {.Index = i.ToString()})
                Next
            End With
            With data.DeviceAdminSetting.PermanentSetting
                .Scan.ScanDefault.SendDetailMode.Email.ContentNo = "1"
                .Scan.ScanDefault.SendDetailMode.Email.SubjectNo = "1"
                .Scan.ScanFunction.RealTwainDefault.PanelLockTimeOut = "120"
                .Fax.CircuitParameter.NumberOfReceive = "2"
                .Fax.CircuitParameter.NumberOfReDial = "3"
                .Fax.CircuitParameter.IntervalOfReDial = "3"
                .Fax.CircuitParameter.CircuitMonitorSound.Volume = "16"
                .Fax.MultiLinesSetting.CircuitParameter.NumberOfReceive = "2"
                .Power.LowPower.Value = "15"
                .Power.SleepMode.Value = "30"
                .Scan.CompressMono = "Mmr" : .Scan.CompressJpeg = "Standard" : .Power.SavePowerKey = "LowPower"
                .Fax.Information.Tti = "Off" : .Fax.Information.Rti = "Off" : .Fax.CircuitParameter.DialType = "Pb" : .Fax.CircuitParameter.ReceiveType = "Auto"
                .Fax.MultiLinesSetting.LineSetting.Line2Setting = "TxRx" : .Fax.MultiLinesSetting.CircuitParameter.DialType = "Pb"
                For Each day As String In {"Sun", "Mon", "Tue", "Wed", "Thu", "Fri", "Sat"}
                    .WeeklyTimer.WeeklyTimerSettingList.Add(New AdminSetting.Permanent.Parameter.CWeeklyTimerSetting With {.Week = day})
                Next
            End With
            With data.DeviceAdminSetting.PermanentSetting.WorkingDaySetting
                ' The operating-day calendar: a year of days from the first of this month, Monday to Friday on.
                Dim first As New Date(Date.Today.Year, Date.Today.Month, 1)
                .Year = first.Year.ToString()
                .Month = first.Month.ToString()
                For i As Integer = 0 To 364
                    Dim day As Date = first.AddDays(i)
                    .WorkingDaySettingList.Add(New AdminSetting.Permanent.Parameter.CWorkingDay With {.Year = day.Year.ToString(), .Month = day.Month.ToString(), .Day = day.Day.ToString(), .IsEnable = day.DayOfWeek <> DayOfWeek.Saturday AndAlso day.DayOfWeek <> DayOfWeek.Sunday})
                Next
            End With
            FactoryNetwork(data.DeviceAdminSetting.NetworkSetting)
            Return data
        End Function

        ''' <summary>The network settings' fixed lists and port numbers.</summary>
        Private Shared Sub FactoryNetwork(ByVal net As AdminSetting.CDeviceNetworkSetting)
            Dim n As String() = {"1", "2", "3", "4", "5", "6", "7", "8"}
            With net
                For i As Integer = 0 To 3
                    .TcpipGeneral.Address.AutoConfigList.Add(New AdminSetting.Network.Parameter.CAutoConfig With {.Index = n(i), .Name = {"DHCP", "BOOTP", "ARP/PING", "AUTOIP"}(i)})
                Next
                For i As Integer = 0 To 2
                    .TcpipGeneral.Dns.DnsSearchDomainList.Add(New AdminSetting.Network.Parameter.CDnsSearchDomain)
                    .TcpipGeneral.Dns.DNSServerList.Add(New AdminSetting.Network.Parameter.CDnsServer With {.IpAddress = "0.0.0.0"})
                    .Snmp.UserList.Add(New AdminSetting.Network.Parameter.CSnmpUser With {.Index = n(i), .AccessType = {"ReadWrite", "ReadOnly", "Discovery"}(i)})
                Next
                For i As Integer = 0 To 5
                    .RawPort.PortSettingList.Add(New AdminSetting.Network.Parameter.CPortSetting With {.Index = n(i), .PortNo = {"9100", "9112", "9113", "9114", "9115", "9116"}(i)})
                    .Ipp.OperationList.Add(New AdminSetting.Network.Parameter.COperation With {.Index = n(i), .Type = {"PrintJob", "ValidateJob", "CancelJob", "GetJobAttributes", "GetJobs", "GetPrinterAttributes"}(i)})
                Next
                For i As Integer = 0 To 4
                    .IPFiltering.Admission.AddressRangeList.Add(New AdminSetting.Network.Parameter.CFilteringAddressRange With {.Index = n(i), .StartAddress = "0.0.0.0", .EndAddress = "0.0.0.0"})
                    .IPFiltering.Rejection.AddressRangeList.Add(New AdminSetting.Network.Parameter.CFilteringAddressRange With {.Index = n(i), .StartAddress = "0.0.0.0", .EndAddress = "0.0.0.0"})
                    Dim server As New AdminSetting.Network.Parameter.CLdapServer With {.Index = n(i), .ServerAddress = "0.0.0.0", .PortNo = "389", .SslPortNo = "636", .MaxResult = "100", .TimeOut = "60", .AuthenticationMethod = "Anonymous", .ServerAuthenticationMethod = "SetValue"}
                    server.AuthenticationUserList.Add(New AdminSetting.Network.Parameter.CAuthenticationUser With {.Index = "1"})
                    .Ldap.ServerList.Add(server)
                Next
                For i As Integer = 0 To 7
                    .Ipp.PrinterUriList.Add(New AdminSetting.Network.Parameter.CPrinterUri With {.Index = n(i)})
                Next
                For i As Integer = 0 To 1
                    .WindowsNetwork.Wins.WinsServerList.Add(New AdminSetting.Network.Parameter.CWinsServer With {.Index = n(i), .IpAddress = "0.0.0.0"})
                    .Snmp.CommunityList.Add(New AdminSetting.Network.Parameter.CCommunity With {.Index = n(i), .AccessRight = {"ReadOnly", "ReadWrite"}(i)})
                Next
                .NetWare.PServerList.Add(New AdminSetting.Network.Parameter.CPServer With {.Index = "1", .Mode = "Nds"})
                .NetWare.FrameType = "Auto" : .NetWare.PrintMode = "PServer" : .Ldap.DefaultServer = "1" : .Ipp.IppAuthentication.AuthenticationType = "RequestUserName"
                .WindowsNetwork.ScanFunction.NtlmSetting = "V1" : .Snmp.ReadUserSecurityLevel = "None" : .Snmp.WriteUserSecurityLevel = "None"
                .NetWare.NPrinterList.Add(New AdminSetting.Network.Parameter.CNPrinter With {.Index = "1"})
                .WindowsNetwork.Host = "KMHOST"
                .WindowsNetwork.WorkGroup = "WORKGROUP"
                .WindowsNetwork.PrintFunction.SmbPrinterList.Add(New AdminSetting.Network.Parameter.CSmbPrinter With {.Index = "1", .Name = "KMCOM"})
                .AppleTalk.Zone.Desired = "KMZone"
                .Bonjour.BonjourName = "KMBon"
                .FtpClient.PortNo = "21" : .FtpClient.Proxy.PortNo = "21" : .FtpClient.TimeOut = "60"
                .Snmp.UdpPortNo = "161"
                .MailSend.ServerAddress = "0.0.0.0" : .MailSend.PortNo = "25" : .MailSend.SslTslPortNo = "465" : .MailSend.TimeOut = "60"
                .MailSend.ServerLimit.LimitSize = "0" : .MailSend.Authentication.PopBeforeSmtpSetting = "5" : .MailSend.Authentication.Type = "Off"
                .MailReceive.ServerAddress = "0.0.0.0" : .MailReceive.PortNo = "110" : .MailReceive.SslTslPortNo = "995" : .MailReceive.TimeOut = "30"
                .TcpSocket.PortNo = "59158" : .TcpSocket.SslPortNo = "59159" : .TcpSocket.AsciiModePortNo = "59160"
                .Ntp.PortNo = "123"
            End With
        End Sub
    End Class
End Namespace
