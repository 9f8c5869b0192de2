' Builds, converts, loads and saves the encrypted local files that hold one device's settings, all
' through the backup container factory and its crypto load and save calls. A brand-new file is
' filled from a device object whose B02 settings get fixed defaults and pre-sized lists, while an
' existing file is re-saved only when its header reports format 2.0. Readers take the device from
' the first entry of the container's MFP data list. Before a device is written, WriteToLocalFile
' turns pending Add, Edit and Delete flags into saved states, creates user boxes where needed and
' renumbers users and tracks. Export and cache writes build differently shaped containers from the
' same device object.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Backup

Namespace MainControl
    ''' <summary>
    ''' Holds only Shared members, so callers use the class name and no instance state carries over
    ''' between calls; anything kept across calls lives in the files and in the device objects
    ''' passed in.
    ''' </summary>
    Public Class CLocalFileConctol

        ''' <summary>
        ''' Nothing needs setting up here because every method of the class is Shared.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Writes a local file to saveFileName under saveCryptoKey and returns the factory's save
        ''' result. An empty loadFilename means a new file seeded from createNewDeviceData.
        ''' Otherwise the file at loadFilename is decrypted with loadCryptoKey and written back out
        ''' under the new name and key, so a caller can re-key or copy a file. False comes back when
        ''' the source cannot be loaded or its format version is not 2.0, and in those cases nothing
        ''' is written.
        ''' </summary>
        Public Shared Function SaveLocalFile(ByVal loadFilename As String, _
                                                    ByVal loadCryptoKey As String, _
                                                    ByVal saveFileName As String, _
                                                    ByVal saveCryptoKey As String, _
                                                    ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo) As Boolean

            Dim _Container As CCommonBackupContainer

            ' Only the exact empty string selects the new-file branch; a name made of spaces is
            ' treated as a file to load.
            If loadFilename.Equals("") Then
                ' 空のローカルファイル作成
                Dim device As CDevice = createNewDeviceData(_DeviceManagementInfo)
                ' The converted management info is passed alongside a device whose identity fields
                ' were copied from that same info in createNewDeviceData, so both sources agree on
                ' host, MAC address and model.
                _Container = Backup.CBackupDataFactory.CreateBackupContainer( _
                    InterfaceDefine.DeviceManagement.Common.CConvertUtil.ConvertDeviceManagementInfo( _
                        _DeviceManagementInfo), device)

                Return Backup.CBackupDataFactory.SaveWithCryptoTo(_Container, saveFileName, saveCryptoKey)
            Else
                ' FileConvert
                _Container = Backup.CBackupDataFactory.LoadFromFileWithCrypto(loadFilename, loadCryptoKey)

                If _Container Is Nothing Then
                    Return False
                End If

                ' The version check is an exact string compare: "2.0" passes, while "2.00" or
                ' "1.0" return False without saving. Only files already in this format are
                ' re-encrypted; no conversion of other formats happens here.
                If _Container.FileHeader.FileFormatVersion.Equals("2.0") Then
                    Return Backup.CBackupDataFactory.SaveWithCryptoTo(_Container, saveFileName, saveCryptoKey)
                Else
                    Return False
                End If

            End If

        End Function

        ''' <summary>
        ''' ローカルファイルからデバイス情報のみを抽出するメソッド
        ''' </summary>
        ''' <param name="loadFilename"></param>
        ''' <param name="loadCryptoKey"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetDeviceData(ByVal loadFilename As String, _
                                            ByVal loadCryptoKey As String) As DataObject.CDevice
            ' Each guard below returns Nothing for one missing link in the chain container,
            ' MfpDataList, its first entry, IntegratedMfpData. A file that decrypts but holds no
            ' device data therefore yields Nothing instead of an exception. Only the first
            ' MfpDataList entry is read; any later entries are ignored.
            Dim _Container As CCommonBackupContainer = Backup.CBackupDataFactory.LoadFromFileWithCrypto(loadFilename, loadCryptoKey)

            If _Container Is Nothing Then
                Return Nothing
            End If

            If _Container.MfpDataList Is Nothing Then
                Return Nothing
            End If

            If _Container.MfpDataList.Count = 0 Then
                Return Nothing
            End If

            If _Container.MfpDataList(0) Is Nothing Then
                Return Nothing
            End If

            If _Container.MfpDataList(0).IntegratedMfpData Is Nothing Then
                Return Nothing
            End If

            ' Hands back Device.Copy() rather than the Device reference held by the container,
            ' unlike LoadLocalFile and ImportLocalFile, which return that reference directly.
            Return _Container.MfpDataList(0).IntegratedMfpData.Device.Copy()
        End Function

        ''' <summary>
        ''' Reads the device stored for a managed device, whose file name comes from the management
        ''' info's LocalFileName inside the given data folder; returns Nothing when the factory
        ''' yields no container.
        ''' </summary>
        Public Shared Function LoadLocalFile( _
                                            ByVal _DataFolderPath As String, _
                                            ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, _
                                            ByVal cryptoKey As String) As DataObject.CDevice

            ' The path is plain string concatenation, so _DataFolderPath must already end with a
            ' directory separator: "C:\data\" plus "dev1.dat" gives "C:\data\dev1.dat", while
            ' "C:\data" would give "C:\datadev1.dat". WriteToLocalFile builds its path the same
            ' way, which keeps reads and writes pointing at one file.
            Dim _Container As CCommonBackupContainer = Backup.CBackupDataFactory.LoadFromFileWithCrypto(_DataFolderPath + _DeviceManagementInfo.LocalFileName, cryptoKey)

            If _Container Is Nothing Then
                Return Nothing
            End If

            ' Unlike GetDeviceData, nothing is checked after the null container test, so this
            ' expects a file holding at least one MFP entry that carries integrated data.
            Return _Container.MfpDataList(0).IntegratedMfpData.Device


        End Function

        ''' <summary>
        ''' Builds the device object for a brand-new local file. Identity fields come from the
        ''' management info; every other value is a fixed default, and each numbered list is
        ''' pre-filled with one entry per slot so the slots exist before any edit. Of the device
        ''' data members, only DeviceDataB02 is written here. List sizes match the capacities set on
        ''' the device, for example 2000 abbreviation entries against an abbreviation MaxValue of
        ''' "2000".
        ''' </summary>
        Private Shared Function createNewDeviceData(ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo) As DataObject.CDevice
            Dim device As DataObject.CDevice = New DataObject.CDevice

            With device
                .HostAddress = _DeviceManagementInfo.HostAddress
                .MacAddress = _DeviceManagementInfo.MacAddress
                .SysName = _DeviceManagementInfo.SysName
                .FWVersion = _DeviceManagementInfo.FWVersion

                ' MarketArea is stored deep inside the B02 admin settings rather than on the
                ' device object itself, unlike the identity fields around it.
                .DeviceDataB02.DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.MarketArea = _DeviceManagementInfo.MarketArea

                .SysObjectId = _DeviceManagementInfo.SysObjectId
                .ModelName = _DeviceManagementInfo.ModelName

                ' The supported function flags and the HDD installed flag hold strings, so they
                ' are set to the text "True" via Boolean.TrueString rather than to a Boolean
                ' value.
                With .DeviceDataB02.DeviceAdminSetting.DeviceDetailInfo.SupportFunction
                    .CopyInfo = Boolean.TrueString
                    .Fax = Boolean.TrueString
                    .Fax2 = Boolean.TrueString
                    .Print = Boolean.TrueString
                    .Scan = Boolean.TrueString
                End With
                .DeviceDataB02.DeviceAdminSetting.DeviceDetailInfo.LoadingOption.Hdd.Installed = Boolean.TrueString

                ' These capacities are kept in step with the loops below: the abbreviation, group
                ' and program key MaxValue figures 2000, 100 and 400 equal the number of entries
                ' each loop adds. Changing one without the other leaves a list whose size
                ' disagrees with its stated maximum.
                .DeviceDataB02.Authentication.AuthSetting.AuthMode.AssignedAuthUser = "800"
                .DeviceDataB02.Authentication.AuthCapability.MaxEntry = "1000"
                .DeviceDataB02.Address.AbbrConfiguration.MaxValue = "2000"
                .DeviceDataB02.Address.GroupAbbrConfiguration.MaxValue = "100"
                .DeviceDataB02.Address.ProgramKeyConfiguration.MaxValue = "400"

            End With

            ' スキャン to Emailの内容#スキャン to Emailの件名#1
            With device.DeviceDataB02.DeviceAdminSetting.PermanentSetting.Scan.ScanDefault
                .SendDetailMode.Email.ContentNo = "1"
                .SendDetailMode.Email.SubjectNo = "1"
            End With
            With device.DeviceDataB02.Address
                ' Each address slot is created with flag Read and only its number set, the same
                ' shape WriteToLocalFile gives a slot whose entry was deleted, so an unused slot
                ' and a deleted one look alike in the file.
                For i As Integer = 1 To 2000
                    Dim _Abbr As New DataObject.Device.Address.CAbbr
                    ' Format D3 pads to at least three digits: 7 becomes "007", 150 stays "150"
                    ' and 2000 becomes "2000", so numbers above 999 have four characters.
                    _Abbr.AbbrNo = i.ToString("D3")
                    _Abbr.EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Read
                    .AbbrCollection.Add(_Abbr.Copy())
                Next
                For i As Integer = 1 To 100
                    Dim _GroupAbbr As New DataObject.Device.Address.CGroupAbbr
                    _GroupAbbr.GroupAbbrNo = i.ToString("D3")
                    _GroupAbbr.EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Read
                    .GroupAbbrCollection.Add(_GroupAbbr.Copy())
                Next
                For i As Integer = 1 To 400
                    Dim _ProgramKey As New DataObject.Device.Address.CProgramKey
                    _ProgramKey.KeyNo = i.ToString("D3")
                    _ProgramKey.EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Read
                    .ProgramKeyCollection.Add(_ProgramKey.Copy())
                Next
            End With

            With device.DeviceDataB02.Authentication
                .AuthSetting.AuthMode.AuthType = "Device"
                .AuthSetting.TrackMode.TrackType = "AccountPassword"
                .AuthSetting.AuthMode.ServerSetting.DefaultActiveDirectoryDomain = "1"
                ' Twenty Active Directory domain slots get indexes "1" to "20" from plain
                ' ToString, not padded, and DefaultActiveDirectoryDomain "1" points at the first
                ' of them.
                For i As Integer = 1 To 20
                    Dim _AuthUser As New DataObject.Device.UserAuth.Parameter.CActiveDirectoryDomainInfo
                    _AuthUser.Index = i.ToString()
                    .AuthSetting.AuthMode.ServerSetting.ActiveDirectoryDomainInfoList.Add(_AuthUser)
                Next
            End With
            With device.DeviceDataB02.DeviceAdminSetting.PermanentSetting.Scan
                ' Ten content and ten subject slots are numbered "1" to "10"; the email defaults
                ' set above select ContentNo and SubjectNo "1", which refer to the first slot
                ' created here. Prefix and suffix lists get eight slots each.
                For i As Integer = 1 To 10
                    Dim _ContentSettingList As New DataObject.Device.AdminSetting.Permanent.Parameter.CContentSetting
                    _ContentSettingList.ContentNo = i.ToString()
                    .ContentSettingList.Add(_ContentSettingList)
                Next
                For i As Integer = 1 To 10
                    Dim _SubjectSettingList As New DataObject.Device.AdminSetting.Permanent.Parameter.CSubjectSetting
                    _SubjectSettingList.SubjectNo = i.ToString()
                    .SubjectSettingList.Add(_SubjectSettingList)
                Next
                For i As Integer = 1 To 8
                    Dim _PrefixSettingList As New DataObject.Device.AdminSetting.Permanent.Parameter.CPrefixSetting
                    _PrefixSettingList.Index = i.ToString()
                    .PrefixSettingList.Add(_PrefixSettingList)
                Next
                For i As Integer = 1 To 8
                    Dim _SuffixSettingList As New DataObject.Device.AdminSetting.Permanent.Parameter.CSuffixSetting
                    _SuffixSettingList.Index = i.ToString()
                    .SuffixSettingList.Add(_SuffixSettingList)
                Next
                .ScanFunction.RealTwainDefault.PanelLockTimeOut = "120"
            End With

            With device.DeviceDataB02.DeviceAdminSetting.PermanentSetting.Fax
                '二回線の場合がある
                With .CircuitParameter
                    ' The first circuit and, further down, the MultiLinesSetting circuit both get
                    ' NumberOfReceive "2"; redial count, redial interval and monitor volume are
                    ' set for the first circuit only.
                    .NumberOfReceive = "2" 'CircuitParameter(1台目)
                    .NumberOfReDial = "3"
                    .IntervalOfReDial = "3"
                    'V02_00
                    With .CircuitMonitorSound
                        .Volume = "16"
                    End With
                End With
                'V02_00 multi-line fax
                With .MultiLinesSetting.CircuitParameter
                    .NumberOfReceive = "2" 'MultiLinesSetting.CircuitParameter(2台目)
                End With
            End With
            ' The power timers and the network defaults below are stored as strings; the numbers
            ' are written as-is and not checked here.
            With device.DeviceDataB02.DeviceAdminSetting.PermanentSetting.Power
                .LowPower.Value = "15"
                .SleepMode.Value = "30"
            End With

            With device.DeviceDataB02.DeviceAdminSetting.NetworkSetting.FtpClient
                .Proxy.PortNo = "21"
                .PortNo = "21"
                .TimeOut = "60"
            End With

            With device.DeviceDataB02.DeviceAdminSetting.NetworkSetting.Snmp
                .UdpPortNo = "161"
            End With

            ' Host, work group and the single SMB printer name are fixed text defaults; the
            ' printer built here, with index "1", is the only item added to SmbPrinterList.
            With device.DeviceDataB02.DeviceAdminSetting.NetworkSetting.WindowsNetwork
                .Host = "KMHOST"
                .WorkGroup = "WORKGROUP"
                Dim _SmbPrinterList As New DataObject.Device.AdminSetting.Network.Parameter.CSmbPrinter
                With _SmbPrinterList
                    .Index = "1"
                    .Name = "KMCOM"
                End With
                .PrintFunction.SmbPrinterList.Add(_SmbPrinterList)
            End With

            With device.DeviceDataB02.DeviceAdminSetting.NetworkSetting.AppleTalk
                .Zone.Desired = "KMZone"
            End With

            With device.DeviceDataB02.DeviceAdminSetting.NetworkSetting.Bonjour
                .BonjourName = "KMBon"
            End With

            With device.DeviceDataB02.DeviceAdminSetting.NetworkSetting.MailSend
                .ServerAddress = "0.0.0.0"
                .PortNo = "25"
                .SslTslPortNo = "465"
                .TimeOut = "60"

                ' LimitSize "0" and PopBeforeSmtpSetting "5" are written verbatim; no other
                ' mail-send authentication fields are set.
                .ServerLimit.LimitSize = "0"
                .Authentication.PopBeforeSmtpSetting = "5"

            End With

            With device.DeviceDataB02.DeviceAdminSetting.NetworkSetting.MailReceive
                .ServerAddress = "0.0.0.0"
                .PortNo = "110"
                .SslTslPortNo = "995"
                .TimeOut = "30"
            End With
            ' The three TCP socket ports take consecutive numbers 59158, 59159 and 59160 for
            ' plain, SSL and ASCII mode.
            With device.DeviceDataB02.DeviceAdminSetting.NetworkSetting.TcpSocket
                .PortNo = "59158"
                .SslPortNo = "59159"
                .AsciiModePortNo = "59160"
            End With
            With device.DeviceDataB02.DeviceAdminSetting.NetworkSetting.Ntp
                .PortNo = "123"
            End With

            With device.DeviceDataB02.DeviceAdminSetting.PermanentSetting.WeeklyTimer
                ' i runs from 0 to 6 and maps to "Sun" through "Sat", one entry per weekday in
                ' that order; the Case Else branch is never reached within this range.
                For i As Integer = 0 To 6
                    Dim _WeeklyTimerSettingList As New DataObject.Device.AdminSetting.Permanent.Parameter.CWeeklyTimerSetting
                    With _WeeklyTimerSettingList
                        Select Case i
                            Case 0
                                .Week = "Sun"
                            Case 1
                                .Week = "Mon"
                            Case 2
                                .Week = "Tue"
                            Case 3
                                .Week = "Wed"
                            Case 4
                                .Week = "Thu"
                            Case 5
                                .Week = "Fri"
                            Case 6
                                .Week = "Sat"
                            Case Else
                        End Select
                    End With
                    .WeeklyTimerSettingList.Add(_WeeklyTimerSettingList)
                Next
            End With

            With device.DeviceDataB02.DeviceAdminSetting.NetworkSetting
                With .TcpipGeneral.Address
                    ' Four automatic address configuration entries get 1-based indexes from i + 1,
                    ' so i = 0 yields index "1" named DHCP and i = 3 yields index "4" named
                    ' AUTOIP.
                    For i As Integer = 0 To 3
                        Dim _AutoConfigList As New DataObject.Device.AdminSetting.Network.Parameter.CAutoConfig
                        With _AutoConfigList
                            .Index = (i + 1).ToString()
                            Select Case i
                                Case 0
                                    .Name = "DHCP"
                                Case 1
                                    .Name = "BOOTP"
                                Case 2
                                    .Name = "ARP/PING"
                                Case 3
                                    .Name = "AUTOIP"
                            End Select


                        End With
                        .AutoConfigList.Add(_AutoConfigList)
                    Next
                End With
                ' Three DNS search domain entries are added with no fields set at all.
                With .TcpipGeneral.Dns
                    Dim i As Integer
                    For i = 0 To 2
                        Dim _DnsSearchDomainList As New DataObject.Device.AdminSetting.Network.Parameter.CDnsSearchDomain
                        .DnsSearchDomainList.Add(_DnsSearchDomainList)
                    Next
                    ' Setting IpAddress through DNSServerList(i) right after the Add reaches the
                    ' new entry only while the list held exactly i entries beforehand, which holds
                    ' when it starts empty. IP filter ranges, WINS servers and LDAP servers below
                    ' use the same pattern.
                    For i = 0 To 2
                        Dim _DnsServerList As New DataObject.Device.AdminSetting.Network.Parameter.CDnsServer
                        .DNSServerList.Add(_DnsServerList)
                        .DNSServerList(i).IpAddress = "0.0.0.0"
                    Next
                End With
                With .RawPort
                    ' Six raw port entries: index "1" gets 9100 and indexes "2" to "6" get 9112 to
                    ' 9116, so the numbers jump after the first port.
                    For i As Integer = 0 To 5
                        Dim _PortSettingList As New DataObject.Device.AdminSetting.Network.Parameter.CPortSetting
                        With _PortSettingList
                            .Index = (i + 1).ToString()
                            Select Case i
                                Case 0
                                    .PortNo = "9100"
                                Case 1
                                    .PortNo = "9112"
                                Case 2
                                    .PortNo = "9113"
                                Case 3
                                    .PortNo = "9114"
                                Case 4
                                    .PortNo = "9115"
                                Case 5
                                    .PortNo = "9116"
                            End Select
                        End With
                        .PortSettingList.Add(_PortSettingList)
                    Next
                End With
                With .IPFiltering
                    For i As Integer = 0 To 4
                        Dim _RangeList As New DataObject.Device.AdminSetting.Network.Parameter.CFilteringAddressRange
                        With _RangeList
                            .Index = (i + 1).ToString()
                        End With
                        .Admission.AddressRangeList.Add(_RangeList)
                        .Admission.AddressRangeList(i).StartAddress = "0.0.0.0"
                        .Admission.AddressRangeList(i).EndAddress = "0.0.0.0"
                    Next
                    For i As Integer = 0 To 4
                        Dim _RangeList As New DataObject.Device.AdminSetting.Network.Parameter.CFilteringAddressRange
                        With _RangeList
                            .Index = (i + 1).ToString()
                        End With
                        .Rejection.AddressRangeList.Add(_RangeList)
                        .Rejection.AddressRangeList(i).StartAddress = "0.0.0.0"
                        .Rejection.AddressRangeList(i).EndAddress = "0.0.0.0"
                    Next
                End With
                With .WindowsNetwork.Wins
                    ' Two WINS server slots with indexes "1" and "2".
                    For i As Integer = 0 To 1
                        Dim _WinsServerList As New DataObject.Device.AdminSetting.Network.Parameter.CWinsServer
                        With _WinsServerList
                            .Index = (i + 1).ToString()
                        End With
                        .WinsServerList.Add(_WinsServerList)
                        .WinsServerList(i).IpAddress = "0.0.0.0"
                    Next
                End With
                With .Ldap
                    ' Five LDAP servers indexed "1" to "5". The CAuthenticationUser is created
                    ' inside the loop, so each server gets its own entry, each with index "1".
                    ' Ports 389 and 636 are the standard LDAP and LDAPS ports.
                    For i As Integer = 0 To 4
                        Dim _ServerList As New DataObject.Device.AdminSetting.Network.Parameter.CLdapServer
                        Dim _AuthenticationUserList As New DataObject.Device.AdminSetting.Network.Parameter.CAuthenticationUser
                        With _AuthenticationUserList
                            .Index = "1"
                        End With
                        With _ServerList
                            .Index = (i + 1).ToString()
                            .AuthenticationUserList.Add(_AuthenticationUserList)
                        End With
                        .ServerList.Add(_ServerList)
                        .ServerList(i).ServerAddress = "0.0.0.0"
                        .ServerList(i).PortNo = "389"
                        .ServerList(i).SslPortNo = "636"
                        .ServerList(i).MaxResult = "100"
                        .ServerList(i).TimeOut = "60"
                    Next
                End With
                With .NetWare
                    ' The ranges 0 To 0 run exactly once, so NetWare gets one print server and one
                    ' printer, both with index "1".
                    For i As Integer = 0 To 0 'V02_00
                        Dim _PServerList As New DataObject.Device.AdminSetting.Network.Parameter.CPServer
                        With _PServerList
                            .Index = (i + 1).ToString()
                        End With
                        .PServerList.Add(_PServerList)
                    Next
                    For i As Integer = 0 To 0
                        Dim _NPrinterList As New DataObject.Device.AdminSetting.Network.Parameter.CNPrinter
                        With _NPrinterList
                            .Index = (i + 1).ToString()
                        End With
                        .NPrinterList.Add(_NPrinterList)
                    Next
                End With
                With .Ipp
                    ' Eight printer URI slots and six IPP operation entries, the operations
                    ' indexed "1" to "6" in the order PrintJob through GetPrinterAttributes.
                    For i As Integer = 0 To 7
                        Dim _PrinterUriList As New DataObject.Device.AdminSetting.Network.Parameter.CPrinterUri
                        With _PrinterUriList
                            .Index = (i + 1).ToString()
                        End With
                        .PrinterUriList.Add(_PrinterUriList)
                    Next
                    For i As Integer = 0 To 5
                        Dim _OperationList As New DataObject.Device.AdminSetting.Network.Parameter.COperation
                        With _OperationList
                            .Index = (i + 1).ToString()
                            Select Case i
                                Case 0
                                    .Type = "PrintJob"
                                Case 1
                                    .Type = "ValidateJob"
                                Case 2
                                    .Type = "CancelJob"
                                Case 3
                                    .Type = "GetJobAttributes"
                                Case 4
                                    .Type = "GetJobs"
                                Case 5
                                    .Type = "GetPrinterAttributes"
                            End Select
                        End With
                        .OperationList.Add(_OperationList)
                    Next
                End With
                With .Snmp
                    ' Two communities are created (index "1" read-write, "2" read-only), then
                    ' three SNMP users ("1" read-write, "2" read-only, "3" discovery).
                    For i As Integer = 0 To 1
                        Dim _CommunityList As New DataObject.Device.AdminSetting.Network.Parameter.CCommunity
                        With _CommunityList
                            .Index = (i + 1).ToString()
                            Select Case i
                                Case 0
                                    .AccessRight = "ReadWrite"
                                Case 1
                                    .AccessRight = "ReadOnly"
                            End Select
                        End With
                        .CommunityList.Add(_CommunityList)
                    Next
                    For i As Integer = 0 To 2
                        Dim _UserList As New DataObject.Device.AdminSetting.Network.Parameter.CSnmpUser
                        With _UserList
                            .Index = (i + 1).ToString()
                            Select Case i
                                Case 0
                                    .AccessType = "ReadWrite"
                                Case 1
                                    .AccessType = "ReadOnly"
                                Case 2
                                    .AccessType = "Discovery"
                            End Select
                        End With
                        .UserList.Add(_UserList)
                    Next
                End With
            End With

            Return device

        End Function

        ''' <summary>
        ''' Returns one more than the highest numeric BoxID in the list, as text. For BoxIDs "3",
        ''' "7" and "5" the result is "8", and an empty list gives "1". Gaps below the maximum are
        ''' never reused. A BoxID that Convert.ToInt32 cannot parse raises FormatException, while a
        ''' Nothing BoxID counts as 0. WriteToLocalFile adds each new box to the list before calling
        ''' again, so successive calls return increasing IDs.
        ''' </summary>
        Private Shared Function getEmptyBoxId(ByVal list As DataObject.Device.Box.CUserBoxList) As String
            Dim boxid As Integer = 0
            Dim i As Integer
            For i = 0 To list.Count - 1
                If Convert.ToInt32(list.Item(i).BoxID) > boxid Then
                    boxid = Convert.ToInt32(list.Item(i).BoxID)
                End If
            Next
            Return (boxid + 1).ToString()
        End Function

        ''' <summary>
        ''' Prepares a device for saving and writes it to the file at _DataFolderPath plus
        ''' LocalFileName, returning the factory's save result. All changes happen in place on
        ''' _Device.DeviceData: pending entry flags are settled, user boxes are created where
        ''' needed, deleted users and tracks are dropped and the rest renumbered. Then DeviceDataB01
        ''' and DeviceDataB02 are overwritten with copies of DeviceData, so the caller's device
        ''' leaves this method in its saved state.
        ''' </summary>
        Public Shared Function WriteToLocalFile(ByVal _Device As DataObject.CDevice, _
                                                ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, _
                                                ByVal _DataFolderPath As String, _
                                                ByVal cryptoKey As String, _
                                                ByVal _UserBoxAutoCreate As Boolean) As Boolean

            ' d refers to the same object as _Device, so every change made below through _Device
            ' is present in d when the container is built from it.
            Dim d As CDevice = _Device
            ' Windows network SMB data is refreshed first; UpdateSmbData on other utility classes
            ' is applied later to address info and to the authentication settings.
            Utility.CAdmin.UpdateSmbData(_Device.DeviceData.DeviceAdminSetting.NetworkSetting.WindowsNetwork)

            ' This abbreviation pass and the matching program key pass only create boxes. They
            ' must run before the later passes, which turn Add and Edit into Setting, because box
            ' creation looks for exactly those two flags.
            For i As Integer = 0 To _Device.DeviceData.Address.AbbrCollection.Count - 1 Step 1
                Dim _Abbr As DataObject.Device.Address.CAbbr = _Device.DeviceData.Address.AbbrCollection(i)
                Select Case _Abbr.EditFlag
                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.Add, _
                            DataObject.Device.Common.CEnumDefine.EEditFlag.Edit

                        ' An entry sending to a box with no BoxID gets a new Public user box named
                        ' after the entry's box name, and the new BoxID is written back to the
                        ' entry. Entries that already carry a BoxID are left alone, so saving the
                        ' same device twice does not create a second box.
                        If _Abbr.SendConfiguration.AddressInfo.SendMode = "Box" Then
                            If _Abbr.SendConfiguration.AddressInfo.BoxMode.BoxID Is Nothing OrElse _
                                  _Abbr.SendConfiguration.AddressInfo.BoxMode.BoxID.Equals("") Then

                                Dim userbox As DataObject.Device.Box.CBoxInfo = New DataObject.Device.Box.CBoxInfo
                                userbox.ComInf.BoxName = _Abbr.SendConfiguration.AddressInfo.BoxMode.Name
                                userbox.CreateInf.UserName = "Public"
                                ' getEmptyBoxId reads the list that grows inside this loop, so two
                                ' box-mode entries saved together get different IDs, for example
                                ' "8" and then "9".
                                userbox.BoxID = getEmptyBoxId(_Device.DeviceData.DeviceBox.UserBoxList)
                                userbox.ComInf.BoxAttribute.Attribute = "Public"
                                _Abbr.SendConfiguration.AddressInfo.BoxMode.BoxID = userbox.BoxID
                                _Device.DeviceData.DeviceBox.UserBoxList.Add(userbox)
                            End If
                        End If

                    Case Else

                End Select
                _Device.DeviceData.Address.AbbrCollection(i) = _Abbr
            Next

            ' Same box creation as the abbreviation pass, applied to program keys and sharing the
            ' same growing box list, so IDs stay distinct across both kinds of entry.
            For i As Integer = 0 To _Device.DeviceData.Address.ProgramKeyCollection.Count - 1 Step 1
                Dim _ProgramKey As DataObject.Device.Address.CProgramKey = _Device.DeviceData.Address.ProgramKeyCollection(i)
                Select Case _ProgramKey.EditFlag
                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.Add, _
                            DataObject.Device.Common.CEnumDefine.EEditFlag.Edit

                        If _ProgramKey.SendConfiguration.AddressInfo.SendMode = "Box" Then
                            If _ProgramKey.SendConfiguration.AddressInfo.BoxMode.BoxID Is Nothing OrElse _
                                  _ProgramKey.SendConfiguration.AddressInfo.BoxMode.BoxID.Equals("") Then

                                Dim userbox As DataObject.Device.Box.CBoxInfo = New DataObject.Device.Box.CBoxInfo
                                userbox.ComInf.BoxName = _ProgramKey.SendConfiguration.AddressInfo.BoxMode.Name
                                userbox.CreateInf.UserName = "Public"
                                userbox.BoxID = getEmptyBoxId(_Device.DeviceData.DeviceBox.UserBoxList)
                                userbox.ComInf.BoxAttribute.Attribute = "Public"
                                _ProgramKey.SendConfiguration.AddressInfo.BoxMode.BoxID = userbox.BoxID
                                _Device.DeviceData.DeviceBox.UserBoxList.Add(userbox)
                            End If
                        End If

                    Case Else

                End Select
                _Device.DeviceData.Address.ProgramKeyCollection(i) = _ProgramKey
            Next

            ' Settles abbreviation flags. Add and Edit become Setting, and their SMB address data
            ' is refreshed. Delete replaces the entry with a fresh one that keeps only AbbrNo and
            ' flag Read, so the slot stays in place and the collection's count does not shrink.
            ' Entries with any other flag are written back as they were.
            For i As Integer = 0 To _Device.DeviceData.Address.AbbrCollection.Count - 1 Step 1
                Dim _Abbr As DataObject.Device.Address.CAbbr = _Device.DeviceData.Address.AbbrCollection(i)
                Select Case _Abbr.EditFlag
                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.Add, _
                            DataObject.Device.Common.CEnumDefine.EEditFlag.Edit
                        _Abbr.EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Setting
                        Utility.CAddressSetting.UpdateSmbData(_Abbr.SendConfiguration.AddressInfo)
                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.Delete
                        Dim _DeleteAbbr As New DataObject.Device.Address.CAbbr

                        _DeleteAbbr.AbbrNo = _Abbr.AbbrNo
                        _DeleteAbbr.EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Read

                        _Abbr = _DeleteAbbr
                    Case Else
                End Select
                _Device.DeviceData.Address.AbbrCollection(i) = _Abbr
            Next

            ' Group entries follow the same rule as abbreviations, except that no SMB update is
            ' done for them.
            For i As Integer = 0 To _Device.DeviceData.Address.GroupAbbrCollection.Count - 1 Step 1
                Dim _GroupAbbr As DataObject.Device.Address.CGroupAbbr = _Device.DeviceData.Address.GroupAbbrCollection(i)
                Select Case _GroupAbbr.EditFlag
                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.Add, _
                            DataObject.Device.Common.CEnumDefine.EEditFlag.Edit
                        _GroupAbbr.EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Setting
                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.Delete
                        Dim _DeleteGroupAbbr As New DataObject.Device.Address.CGroupAbbr

                        _DeleteGroupAbbr.GroupAbbrNo = _GroupAbbr.GroupAbbrNo
                        _DeleteGroupAbbr.EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Read

                        _GroupAbbr = _DeleteGroupAbbr
                    Case Else
                End Select
                _Device.DeviceData.Address.GroupAbbrCollection(i) = _GroupAbbr
            Next

            ' Program keys follow the abbreviation rule, including the SMB refresh for Add and
            ' Edit.
            For i As Integer = 0 To _Device.DeviceData.Address.ProgramKeyCollection.Count - 1 Step 1
                Dim _ProgramKey As DataObject.Device.Address.CProgramKey = _Device.DeviceData.Address.ProgramKeyCollection(i)
                Select Case _ProgramKey.EditFlag
                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.Add, _
                            DataObject.Device.Common.CEnumDefine.EEditFlag.Edit
                        _ProgramKey.EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Setting
                        Utility.CAddressSetting.UpdateSmbData(_ProgramKey.SendConfiguration.AddressInfo)
                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.Delete
                        Dim _DeleteProgramKey As New DataObject.Device.Address.CProgramKey

                        _DeleteProgramKey.KeyNo = _ProgramKey.KeyNo
                        _DeleteProgramKey.EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Read

                        _ProgramKey = _DeleteProgramKey
                    Case Else
                End Select
                _Device.DeviceData.Address.ProgramKeyCollection(i) = _ProgramKey
            Next

            ' Scan subject, content, prefix and suffix slots are settled in place rather than
            ' replaced: Add and Edit become Setting, and Delete clears the slot's data and marks
            ' it Read, so the slot and its number survive.
            With _Device.DeviceData.DeviceAdminSetting.PermanentSetting.Scan
                For i As Integer = 0 To .SubjectSettingList.Count - 1 Step 1
                    Select Case .SubjectSettingList(i).EditFlag
                        Case DataObject.Device.Common.CEnumDefine.EEditFlag.Add, _
                                DataObject.Device.Common.CEnumDefine.EEditFlag.Edit
                            .SubjectSettingList(i).EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Setting
                        Case DataObject.Device.Common.CEnumDefine.EEditFlag.Delete
                            ' Only subject slots have Entry set to "False" as part of deletion,
                            ' and it is set before ClearData runs.
                            .SubjectSettingList(i).Entry = Boolean.FalseString
                            .SubjectSettingList(i).ClearData()
                            .SubjectSettingList(i).EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Read
                        Case Else
                    End Select
                Next
                For i As Integer = 0 To .ContentSettingList.Count - 1 Step 1
                    Select Case .ContentSettingList(i).EditFlag
                        Case DataObject.Device.Common.CEnumDefine.EEditFlag.Add, _
                                DataObject.Device.Common.CEnumDefine.EEditFlag.Edit
                            .ContentSettingList(i).EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Setting
                        Case DataObject.Device.Common.CEnumDefine.EEditFlag.Delete
                            .ContentSettingList(i).ClearData()
                            .ContentSettingList(i).EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Read
                        Case Else
                    End Select
                Next
                For i As Integer = 0 To .PrefixSettingList.Count - 1 Step 1
                    Select Case .PrefixSettingList(i).EditFlag
                        Case DataObject.Device.Common.CEnumDefine.EEditFlag.Add, _
                                DataObject.Device.Common.CEnumDefine.EEditFlag.Edit
                            .PrefixSettingList(i).EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Setting
                        Case DataObject.Device.Common.CEnumDefine.EEditFlag.Delete
                            .PrefixSettingList(i).ClearData()
                            .PrefixSettingList(i).EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Read
                        Case Else
                    End Select
                Next
                For i As Integer = 0 To .SuffixSettingList.Count - 1 Step 1
                    Select Case .SuffixSettingList(i).EditFlag
                        Case DataObject.Device.Common.CEnumDefine.EEditFlag.Add, _
                                DataObject.Device.Common.CEnumDefine.EEditFlag.Edit
                            .SuffixSettingList(i).EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Setting
                        Case DataObject.Device.Common.CEnumDefine.EEditFlag.Delete
                            .SuffixSettingList(i).ClearData()
                            .SuffixSettingList(i).EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Read
                        Case Else
                    End Select
                Next
            End With


            'ユーザ/部署/認証名の更新
            Utility.CAuthSetting.UpdateSmbData(_Device.DeviceData.Authentication.AuthSetting)
            ' The authentication settings block is always marked Setting here, whatever its
            ' previous flag.
            _Device.DeviceData.Authentication.AuthSetting.EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Setting

            ' 認証ユーザー数Max設定がローカルファイルの削除(または追加)に合わせるため、一度ユーザをコレクションから外す
            For i As Integer = _Device.DeviceData.Authentication.UserCollection.Count - 1 To 0 Step -1
                ' The loop runs from the last user to the first so that RemoveAt does not shift
                ' entries still to be visited; a forward loop would skip the user right after each
                ' one removed. Unlike address slots, deleted users are taken out of the
                ' collection.
                Dim _AuthUserNo As DataObject.Device.UserAuth.CUserInfo = _Device.DeviceData.Authentication.UserCollection(i)
                Select Case _AuthUserNo.EditFlag
                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.Delete
                        _Device.DeviceData.Authentication.UserCollection.RemoveAt(i)
                    Case Else
                End Select
            Next

            ' Authentication User Setting. AuthNo Update 
            For i As Integer = 0 To _Device.DeviceData.Authentication.UserCollection.Count - 1
                ' AuthNo in both the user setting and its counter is rewritten to the 1-based
                ' position: users A, B (Delete) and C become A with "1" and C with "2". This must
                ' come before box creation, which names each new box after AuthNo.
                _Device.DeviceData.Authentication.UserCollection(i).AuthUserSetting.AuthNo = (i + 1).ToString()
                _Device.DeviceData.Authentication.UserCollection(i).AuthCounter.AuthNo = (i + 1).ToString()
            Next

            ' Private boxes are added only when auto-creation is requested and the authentication
            ' type is not server based, and only for users flagged Add, so edited or already saved
            ' users get no new box. Each box is named with the user's renumbered AuthNo and owned
            ' by the user's name.
            If _UserBoxAutoCreate = True AndAlso _
                    Not _Device.DeviceData.Authentication.AuthSetting.AuthMode.IsAuthTypeServer Then
                'デバイス認証モードであれば、登録する認証ユーザーの数ＢＯＸをシステムテーブルに追加
                For i As Integer = 0 To _Device.DeviceData.Authentication.UserCollection.Count - 1 Step 1
                    Dim _UserAuth As DataObject.Device.UserAuth.CUserInfo = _Device.DeviceData.Authentication.UserCollection(i)
                    Select Case _UserAuth.EditFlag
                        Case DataObject.Device.Common.CEnumDefine.EEditFlag.Add
                            Dim userbox As DataObject.Device.Box.CBoxInfo = New DataObject.Device.Box.CBoxInfo
                            userbox.ComInf.BoxName = _UserAuth.AuthUserSetting.AuthNo
                            userbox.BoxID = getEmptyBoxId(_Device.DeviceData.DeviceBox.UserBoxList)
                            userbox.CreateInf.UserName = _UserAuth.AuthUserSetting.UserName
                            userbox.ComInf.BoxAttribute.Attribute = "Private"
                            _Device.DeviceData.DeviceBox.UserBoxList.Add(userbox)
                    End Select
                Next
            End If

            ' Add, Edit and Setting all end as Setting, and users with other flags keep them; the
            ' reverse order does not change the result here because nothing is removed.
            For i As Integer = _Device.DeviceData.Authentication.UserCollection.Count - 1 To 0 Step -1
                Dim _UserAuth As DataObject.Device.UserAuth.CUserInfo = _Device.DeviceData.Authentication.UserCollection(i)
                Select Case _UserAuth.EditFlag
                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.Add, _
                        DataObject.Device.Common.CEnumDefine.EEditFlag.Edit, _
                        DataObject.Device.Common.CEnumDefine.EEditFlag.Setting
                        _UserAuth.EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Setting
                    Case Else
                End Select
                _Device.DeviceData.Authentication.UserCollection(i) = _UserAuth
            Next

            ' Tracks are handled like users: deleted ones are removed back to front, the remaining
            ' Add, Edit and Setting flags become Setting, and TrackID in both setting and counter
            ' is renumbered 1-based from list position.
            For i As Integer = _Device.DeviceData.Authentication.TrackCollection.Count - 1 To 0 Step -1
                Dim _TrackInfo As DataObject.Device.UserAuth.CTrackInfo = _Device.DeviceData.Authentication.TrackCollection(i)
                Select Case _TrackInfo.EditFlag
                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.Delete
                        _Device.DeviceData.Authentication.TrackCollection.RemoveAt(i)
                    Case Else
                End Select
            Next


            For i As Integer = _Device.DeviceData.Authentication.TrackCollection.Count - 1 To 0 Step -1
                Dim _TrackInfo As DataObject.Device.UserAuth.CTrackInfo = _Device.DeviceData.Authentication.TrackCollection(i)
                Select Case _TrackInfo.EditFlag
                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.Add, _
                        DataObject.Device.Common.CEnumDefine.EEditFlag.Edit, _
                        DataObject.Device.Common.CEnumDefine.EEditFlag.Setting
                        _TrackInfo.EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Setting
                    Case Else
                End Select
                _Device.DeviceData.Authentication.TrackCollection(i) = _TrackInfo
            Next

            ' Authentication Track Setting.TrackID Update
            For i As Integer = 0 To _Device.DeviceData.Authentication.TrackCollection.Count - 1
                _Device.DeviceData.Authentication.TrackCollection(i).TrackSetting.TrackID = (i + 1).ToString()
                _Device.DeviceData.Authentication.TrackCollection(i).TrackCounter.TrackID = (i + 1).ToString()
            Next

            ' Both backup data sets are replaced with copies of the settled DeviceData, so the
            ' file holds three data sets with the same content and whatever DeviceDataB01 and
            ' DeviceDataB02 held on entry is discarded.
            _Device.DeviceDataB01 = _Device.DeviceData.Copy()
            _Device.DeviceDataB02 = _Device.DeviceData.Copy()


            ' The container is built from d, the same object as _Device, only after all the
            ' preparation above.
            Dim _Container As CCommonBackupContainer = _
                Backup.CBackupDataFactory.CreateBackupContainer( _
                    InterfaceDefine.DeviceManagement.Common.CConvertUtil.ConvertDeviceManagementInfo( _
                        _DeviceManagementInfo), d)

            ' Same folder-plus-name concatenation as LoadLocalFile, so a later load reads this
            ' exact file.
            Dim path As String = _DataFolderPath + _DeviceManagementInfo.LocalFileName

            ' The factory's result is returned unchanged; False means the file was not saved, but
            ' the in-place changes to the device have already been made and are not rolled back.
            Dim rtnVal As Boolean = Backup.CBackupDataFactory.SaveWithCryptoTo(_Container, path, cryptoKey)
            _Container = Nothing
            ' These assignments clear only the local variable and the ByVal parameter; the
            ' caller's reference to the device is unaffected, and d still points to it until the
            ' method returns.
            _Device = Nothing
            ' メモリを解放する
            Dim gen As Integer

            ' GC.Collect is called once per generation from 0 up to GC.MaxGeneration, forcing
            ' collections before returning, which adds time to every save.
            For gen = 0 To System.GC.MaxGeneration
                ' メモリを解放する 
                System.GC.Collect(gen)
            Next
            Return rtnVal
        End Function

        ''' <summary>
        ''' Writes an export file to _FileName under cryptoKey. The device written has identity
        ''' fields taken from the management info and DeviceData and DeviceDataB01 set to Nothing,
        ''' leaving DeviceDataB02 as the settings data in the export. No flag settling is done,
        ''' unlike WriteToLocalFile.
        ''' </summary>
        Public Shared Function ExportToFile(ByVal _Device As DataObject.CDevice, _
                                                ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, _
                                                ByVal _FileName As String, _
                                                ByVal cryptoKey As String) As Boolean


            ' The identity overwrite and the two Nothing assignments below go to the object
            ' returned by Copy(), not to _Device itself.
            Dim d As CDevice = _Device.Copy()
            'ExportするファイルにはDeviceデータは除外する。
            d.SysObjectId = _DeviceManagementInfo.SysObjectId
            d.SysName = _DeviceManagementInfo.SysName
            d.HostAddress = _DeviceManagementInfo.HostAddress
            d.MacAddress = _DeviceManagementInfo.MacAddress
            d.ModelName = _DeviceManagementInfo.ModelName
            d.FWVersion = _DeviceManagementInfo.FWVersion
            d.DeviceData = Nothing
            d.DeviceDataB01 = Nothing

            Dim _Container As CCommonBackupContainer = _
                Backup.CBackupDataFactory.CreateBackupContainer( _
                    InterfaceDefine.DeviceManagement.Common.CConvertUtil.ConvertDeviceManagementInfo( _
                        _DeviceManagementInfo), d)

            Dim path As String = _FileName
            Return Backup.CBackupDataFactory.SaveWithCryptoTo(_Container, path, cryptoKey)
        End Function

        ''' <summary>
        ''' Loads a device from any file name, such as one written by ExportToFile, and returns the
        ''' first MFP entry's Device reference, or Nothing when the container, its MFP list or its
        ''' first entry is missing.
        ''' </summary>
        Public Shared Function ImportLocalFile( _
                                            ByVal _FileName As String, _
                                            ByVal cryptoKey As String) As DataObject.CDevice

            ' Any exception while loading or while reading through the first MFP entry, including
            ' a missing IntegratedMfpData, is caught and turned into a Nothing result, so callers
            ' cannot tell a wrong key from a malformed file.
            Try

                Dim _Container As CCommonBackupContainer = _
                    Backup.CBackupDataFactory.LoadFromFileWithCrypto(_FileName, cryptoKey)

                If _Container Is Nothing Then
                    Return Nothing
                End If

                If _Container.MfpDataList Is Nothing Then
                    Return Nothing
                End If

                If _Container.MfpDataList.Count = 0 Then
                    Return Nothing
                End If

                Return _Container.MfpDataList(0).IntegratedMfpData.Device

            Catch ex As Exception

            End Try

            Return Nothing

        End Function

        ''' <summary>
        ''' Writes a cache file for the device through CreateCacheContainer and returns False when
        ''' no container is produced. DeviceData and DeviceDataB01 are copied before the container
        ''' is created and copies are put back afterwards, so any change that creating or saving the
        ''' cache container makes to those two is undone for the caller; DeviceDataB02 is not
        ''' restored.
        ''' </summary>
        Public Shared Function WriteToCacheFile(ByVal deviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, _
                                                ByVal device As DataObject.CDevice, _
                                                ByVal cacheFileName As String, _
                                                ByVal cryptoKey As String) As Boolean


            Dim _OrgDeviceData As DataObject.Device.CDeviceData = device.DeviceData.Copy()
            Dim _OrgDeviceDataB01 As DataObject.Device.CDeviceData = device.DeviceDataB01.Copy()
            ' The management info is converted with its own ToBackupDeviceManagementInfo here,
            ' while the other writers use CConvertUtil.ConvertDeviceManagementInfo.
            Dim cacheContainer As CCommonBackupContainer = Backup.CBackupDataFactory.CreateCacheContainer(deviceManagementInfo.ToBackupDeviceManagementInfo(), device)
            Dim rtnVal As Boolean
            ' A Nothing container skips the save, yet the restore below still runs.
            If cacheContainer Is Nothing Then
                rtnVal = False
            Else
                rtnVal = Backup.CBackupDataFactory.SaveWithCryptoTo(cacheContainer, cacheFileName, cryptoKey)
            End If
            device.DeviceData = _OrgDeviceData.Copy()
            device.DeviceDataB01 = _OrgDeviceDataB01.Copy()
            Return rtnVal
        End Function


    End Class
End Namespace
