' The setting definitions (Define/Data files and schemas) refuse values too long, out of range or missing.
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility

''' <summary>
''' Each test reads only the definitions it checks, through a Validater.Init method, after
''' env.Plugin has pointed Validater at the copied data folder. Messages come back as resource keys,
''' not display text.
''' </summary>
Public Class ValidationTests

    <Fact>
    Public Sub AbbrCheck_AcceptsOfferedSearchKeys_RefusesTooLongNameMissingAddressAndBadFaxNumber()
        Using env As New TestEnv()
            env.Plugin(env.Info())
            Validater.InitAddress_Abbr()
            ' The entry starts valid (name, Email mode and a destination); each later step changes
            ' one thing and checks the single resulting message.
            Dim abbr As New Address.CAbbr With {.AbbrNo = "1", .Name = "Sales"}
            abbr.SendConfiguration.AddressInfo.SendMode = "Email"
            abbr.SendConfiguration.AddressInfo.EmailMode.ToInfo = "sales@example.com"
            Dim message As String = Nothing
            ' Every search key the edit dialog offers (a Japanese device offers them all) saves.
            Dim device As New DRADEVIO.bt.psa.v2.DataObject.CDevice
            ' With the market area set to "JPN", GetSearchKeyItemList offers every search key, so
            ' the loop covers the full list.
            device.DeviceData.DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.MarketArea = "JPN"
            For Each key As DRADEVIO.bt.psa.v2.Library.Combo.CComboBoxListItem In CDeviceInfo.GetSearchKeyItemList(device, False)
                abbr.SearchKey = key.ValueMember
                ' The message is part of the assertion text, so a failure shows which key failed
                ' and why.
                Assert.True(CAbbr.Validator(abbr, message, ""), key.ValueMember & ": " & message)
            Next
            ' "Xyz" is not among the offered keys and fails with OutofEnum.
            abbr.SearchKey = "Xyz"
            Assert.False(CAbbr.Validator(abbr, message, ""))
            Assert.Equal("ValidateError_OutofEnum", message)

            ' 72 is the device's limit; a character of three UTF-8 bytes counts two.
            abbr.SearchKey = "Abc"
            ' Exactly 72 one-byte characters pass, and 73 fail.
            abbr.Name = New String("a"c, 72)
            Assert.True(CAbbr.Validator(abbr, message, ""), message)
            abbr.Name = New String("a"c, 73)
            Assert.False(CAbbr.Validator(abbr, message, ""))
            Assert.Equal("ValidateError_OverLength", message)
            ' "€" takes three UTF-8 bytes and counts two, so 37 of them count 74, over 72; 36
            ' would count exactly 72.
            abbr.Name = New String("€"c, 37)
            Assert.False(CAbbr.Validator(abbr, message, ""))

            ' The name is reset first, so only the empty Email destination can fail the check,
            ' giving Neccesary.
            abbr.Name = "Sales"
            abbr.SendConfiguration.AddressInfo.EmailMode.ToInfo = ""
            Assert.False(CAbbr.Validator(abbr, message, ""))
            Assert.Equal("ValidateError_Neccesary", message)

            ' The Email destination is still empty, yet Fax mode passes, so only the selected
            ' mode's destination is checked; digits with a hyphen pass, letters fail.
            abbr.SendConfiguration.AddressInfo.SendMode = "Fax"
            abbr.SendConfiguration.AddressInfo.FaxMode.PhoneNumber = "0123-456"
            Assert.True(CAbbr.Validator(abbr, message, ""), message)
            abbr.SendConfiguration.AddressInfo.FaxMode.PhoneNumber = "12AB"
            Assert.False(CAbbr.Validator(abbr, message, ""))

            ' A port past the Integer range is out of range, not a crash.
            abbr.SendConfiguration.AddressInfo.SendMode = "Ftp"
            ' 99999999999 exceeds Integer.MaxValue (2147483647), and the check reports InputArea
            ' instead of throwing an overflow.
            abbr.SendConfiguration.AddressInfo.FtpServerMode.PortNo = "99999999999"
            Assert.False(CAbbr.Validator(abbr, message, ""))
            Assert.Equal("ValidateError_InputArea", message)
        End Using
    End Sub

    <Fact>
    Public Sub TitleCheck_AcceptsTitleAmongEmptySlots_RefusesTooLongTitle()
        Using env As New TestEnv()
            env.Plugin(env.Info())
            ' Only the scan definitions are needed here.
            Validater.InitDevicePermanentSetting_Scan()
            ' The scan block as the device keeps it: ten title and text slots, eight prefix/suffix slots.
            Dim scan As New AdminSetting.Permanent.CScan
            ' The validator checks the whole block, including its empty slots, so the slots are
            ' built with numbers running from 1 as strings.
            For i As Integer = 1 To 10
                scan.SubjectSettingList.Add(New AdminSetting.Permanent.Parameter.CSubjectSetting With {.SubjectNo = i.ToString()})
                scan.ContentSettingList.Add(New AdminSetting.Permanent.Parameter.CContentSetting With {.ContentNo = i.ToString()})
            Next
            For i As Integer = 1 To 8
                scan.PrefixSettingList.Add(New AdminSetting.Permanent.Parameter.CPrefixSetting With {.Index = i.ToString()})
                scan.SuffixSettingList.Add(New AdminSetting.Permanent.Parameter.CSuffixSetting With {.Index = i.ToString()})
            Next
            Dim message As String = Nothing
            ' The title sits in the second slot, among empty ones, which must not fail the check.
            scan.SubjectSettingList(1).SubjectTitle = "Monthly report"
            scan.ContentSettingList(0).Content = "Please find the scan attached."
            scan.PrefixSettingList(0).Prefix = "ftp://"
            scan.SuffixSettingList(0).Suffix = "/scans"
            Assert.True(CSubjectContent.Validator(scan, message), message)

            ' A title of 65 characters fails with OverLength.
            scan.SubjectSettingList(1).SubjectTitle = New String("t"c, 65)
            Assert.False(CSubjectContent.Validator(scan, message))
            Assert.Equal("ValidateError_OverLength", message)
        End Using
    End Sub

    <Fact>
    Public Sub AdminCheck_AcceptsDeviceDefaults_FlagsOutOfRangeFtpPortAndSleepTime()
        Using env As New TestEnv()
            Dim info = env.Info()
            Dim plugin = env.Plugin(info)
            ' InitDefinitions calls, by reflection, every parameterless Init method of Validater,
            ' because AllValidator covers all admin functions.
            TestEnv.InitDefinitions()
            Using view As New FDeviceView(plugin)
                ' The values come from the simulated device, so everything starts at the device's
                ' defaults.
                Dim device = New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, view).LoadDeviceSetting()
                Dim admin = device.DeviceData.DeviceAdminSetting
                ' AllValidator records its findings in this object's AdminErrorList.
                Dim parameters As New GUI.CParameterInfo(info, plugin.MessageBoxTitle, plugin.DataFolderPath, plugin.HelpFolderPath, device)
                ' Both values are set at their upper bound, 65535 and 240; one more fails further
                ' down.
                admin.NetworkSetting.FtpClient.PortNo = "65535"
                admin.PermanentSetting.Power.SleepMode.Value = "240"
                ' An administrator name of 32 UTF-8 bytes, the limit the admin check names, passes.
                admin.PermanentSetting.Admin.Name = New String("é"c, 16)
                CAdmin.AllValidator(admin, parameters, CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, device)
                Assert.Empty(parameters.AdminErrorList)
                ' The error list shows no list-size items, so the device's three SNMP users and its calendar of days are checked here.
                Assert.True(Validater.Executes(admin.NetworkSetting.Snmp))
                Assert.True(Validater.Executes(admin.PermanentSetting.WorkingDaySetting))
                ' Server authentication with one domain entered checks the device's twenty domain slots, numbered from 1.
                Dim auth = device.DeviceData.Authentication.AuthSetting
                auth.AuthMode.AuthType = "Server"
                auth.AuthMode.ServerSetting.ServerType = "ActiveDirectory"
                auth.AuthMode.ServerSetting.ActiveDirectoryDomainInfoList(0).ActiveDirectoryDomain = "example.com"
                ' The message shows the error item and status when the check fails; the empty
                ' slots after the first must pass.
                Assert.True(Validater.Execute(auth), Validater.ErrorItem_AUTH_SETTING.ToString() & " " & Validater.ErrorStatus.ToString())

                admin.NetworkSetting.FtpClient.PortNo = "65536"
                CAdmin.AllValidator(admin, parameters, CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, device)
                Dim ftpErrors As Integer = parameters.AdminErrorList.Count
                ' The port stays at 65536 below, so a larger count can only come from the sleep
                ' value 241 adding its own error.
                Assert.True(ftpErrors > 0)

                admin.PermanentSetting.Power.SleepMode.Value = "241"
                CAdmin.AllValidator(admin, parameters, CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, device)
                Assert.True(parameters.AdminErrorList.Count > ftpErrors)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub UserCheck_RefusesTooLongName_WeakPassword_UnknownTrack_DuplicateName()
        Using env As New TestEnv()
            env.Plugin(env.Info())
            ' Only the user definitions are needed here.
            Validater.InitAuth_AuthUserSetting()
            ' The device data has one track and two existing users; the new user is checked
            ' against both lists.
            Dim data As New CDeviceData
            With data.Authentication
                .AuthSetting.AuthMode.AuthType = "Device"
                Dim track As New UserAuth.CTrackInfo With {.EditFlag = Common.CEnumDefine.EEditFlag.Setting}
                track.TrackSetting.TrackName = "sales"
                .TrackCollection.Add(track)
                For Each name In {"alice", "bob"}
                    Dim existing As New UserAuth.CUserInfo With {.EditFlag = Common.CEnumDefine.EEditFlag.Setting}
                    existing.AuthUserSetting.UserName = name
                    .UserCollection.Add(existing)
                Next
            End With
            ' This turns on the password rule: "aaaaaaaa" breaks it and "secret12" keeps it.
            data.DeviceAdminSetting.PermanentSetting.Security.IsPasswordAgreement = True
            ' One user object is reused by every call, so its EditFlag after the last call
            ' reflects the duplicate check.
            Dim user As New UserAuth.CUserInfo
            Dim check = Function(name As String, password As String, trackName As String) As String
                            Dim message As String = Nothing
                            user.AuthUserSetting.UserName = name
                            user.AuthUserSetting.Password = password
                            user.AuthUserSetting.TrackName = trackName
                            ' The user edited is the list's second entry (bob's place).
                            CUser.Validator(user, data.DeviceAdminSetting.PermanentSetting.Security, data.Authentication.AuthSetting, 1, data.Authentication.UserCollection, data.Authentication.TrackCollection, True, message)
                            Return message
                        End Function
            ' 19 characters pass and 20 fail.
            Assert.Equal("", check(New String("b"c, 19), "secret12", "sales"))
            ' "bob" is no duplicate because the edited slot is bob's own; an empty track name is
            ' accepted.
            Assert.Equal("", check("bob", "secret12", ""))
            Assert.NotEqual("", check(New String("b"c, 20), "secret12", "sales"))
            Assert.Equal("Error_PasswordAgreement", check("carol", "aaaaaaaa", "sales"))
            ' "support" is not in TrackCollection.
            Assert.Equal("ValidateError_TrackNameNoEntry", check("carol", "secret12", "support"))
            ' "alice" matches the user at index 0; the validator also marks the user
            ' DuplicateError.
            Assert.Equal("ValidateError_UserNameDuplicated", check("alice", "secret12", "sales"))
            Assert.Equal(Common.CEnumDefine.EEditFlag.DuplicateError.ToString(), user.EditFlag.ToString())
        End Using
    End Sub
End Class
