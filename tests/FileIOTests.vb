' Export of all settings to an encrypted file and import of its address book, through the plug-in's own dialogs.
Imports System.IO
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main.Controls
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main.FileIO
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl

''' <summary>
''' Round-trips device settings through the plug-in's export and import code, with the plug-in's own
''' file and key dialogs answered by a DialogWatcher instead of a user. The first test exports every
''' setting to an encrypted file and reads the address book back. It then checks that the import is
''' refused when the key differs or the MAC address no longer matches. The second test writes set
''' speed dials to a tab-separated text file and refuses when there is nothing to write. The third
''' test imports users from CSV only up to the device's free entry slots and reports an empty file.
''' </summary>
Public Class FileIOTests

    <Fact>
    Public Sub ExportAll_ThenImport_BringsAddressesBack_WrongKeyOrOtherDeviceRefused()
        Using env As New TestEnv()
            Dim info = env.Info()
            ' The MAC address is set before the export, so the file is tied to it; changing it
            ' later is what makes the last import fail.
            info.MacAddress = "00:11:22:33:44:55"
            Dim plugin = env.Plugin(info)
            TestEnv.InitDefinitions()
            ' The watcher supplies the file name and key that the export and import dialogs ask
            ' for, so they must be set before each call that opens a dialog.
            Using view As New FDeviceView(plugin), watcher As New DialogWatcher()
                Dim device = New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, view).LoadDeviceSetting()
                ' Only entries whose EditFlag is Setting count as in use, so the edited slot needs
                ' both its name and its flag.
                With device.DeviceDataB02.Address.AbbrCollection(2)
                    .Name = "Sales"
                    .EditFlag = CEnumDefine.EEditFlag.Setting
                End With
                watcher.FileName = Path.Combine(env.Root, "all.dat")
                watcher.Key = "k1"
                Assert.True(New CFileExportAll(view).Execute(device, info, plugin.HelpFolderPath))
                Assert.True(File.Exists(watcher.FileName))

                Dim imported As CDevice = Nothing
                Dim importer As New CFileImport(view)
                Assert.True(importer.ExecuteImportAddress(imported, info, plugin.HelpFolderPath))
                ' The export edits DeviceDataB02, but the entry at index 2 is read back from the
                ' imported DeviceData, and the B02 collection comes back with 2000 entries.
                Assert.Equal("Sales", imported.DeviceData.Address.AbbrCollection(2).Name)
                Assert.Equal(2000, imported.DeviceDataB02.Address.AbbrCollection.Count)

                ' With the wrong key the import returns False, leaves imported as Nothing and
                ' keeps UserCancel False, which separates a failure from a cancelled dialog.
                watcher.Key = "k2"
                imported = Nothing
                Assert.False(importer.ExecuteImportAddress(imported, info, plugin.HelpFolderPath))
                Assert.False(importer.UserCancel)
                Assert.Null(imported)

                ' The key is right again, so only the changed MAC address can cause this refusal.
                watcher.Key = "k1"
                info.MacAddress = "00:11:22:33:44:66"
                Assert.False(importer.ExecuteImportAddress(imported, info, plugin.HelpFolderPath))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ExportAddressesAsText_WritesOneLinePerEntry_NothingToExportIsRefused()
        Using env As New TestEnv()
            Dim info = env.Info()
            Dim plugin = env.Plugin(info)
            ' A bare CDevice is used here, and all five entries keep their default EditFlag, so
            ' none of them counts as set.
            Dim device As New CDevice
            Dim parameters As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.CParameterInfo(info, plugin.MessageBoxTitle, plugin.DataFolderPath, plugin.HelpFolderPath, device)
            Dim address = device.DeviceData.Address
            For i As Integer = 1 To 5
                address.AbbrCollection.Add(New Device.Address.CAbbr With {.AbbrNo = i.ToString()})
            Next
            Using watcher As New DialogWatcher()
                watcher.FileName = Path.Combine(env.Root, "address.txt")
                ' With no set entries, no file is created and exactly one message is shown, which
                ' the watcher records in Texts.
                CFileAccess.SaveTabTextAbbr(address, parameters)
                Assert.False(File.Exists(watcher.FileName))
                Assert.Equal(1, watcher.Texts.Count)

                ' Setting entries 1 and 3 gives three lines: a first line that is not an entry,
                ' then the two set entries in collection order, with the fax number as the last
                ' column.
                For Each i In {1, 3}
                    address.AbbrCollection(i).Name = "dial" & i
                    address.AbbrCollection(i).EditFlag = CEnumDefine.EEditFlag.Setting
                    address.AbbrCollection(i).SendConfiguration.AddressInfo.SendMode = "Fax"
                    address.AbbrCollection(i).SendConfiguration.AddressInfo.FaxMode.PhoneNumber = "012345" & i
                Next
                CFileAccess.SaveTabTextAbbr(address, parameters)
                Dim lines = File.ReadAllLines(watcher.FileName)
                Assert.Equal(3, lines.Length)
                Assert.StartsWith("dial1" & vbTab, lines(1))
                Assert.EndsWith("0123451", lines(1))
                Assert.StartsWith("dial3" & vbTab, lines(2))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ImportUsersFromFile_AddsNewOnesWithinFreeSlots_SkipsExisting_ReportsEmptyFile()
        Using env As New TestEnv()
            Dim info = env.Info()
            Dim plugin = env.Plugin(info)
            TestEnv.InitDefinitions()
            Using view As New FDeviceView(plugin), watcher As New DialogWatcher()
                Dim device = New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, view).LoadDeviceSetting()
                With device.DeviceData.Authentication
                    .AuthSetting.AuthMode.AuthType = "Device"
                    ' MaxEntry 3 caps the user list, and the user added next already occupies one
                    ' of those slots.
                    .AuthCapability.MaxEntry = "3"
                    Dim carol As New Device.UserAuth.CUserInfo With {.EditFlag = CEnumDefine.EEditFlag.Setting}
                    carol.AuthUserSetting.UserName = "carol"
                    .UserCollection.Add(carol)
                End With
                Dim parameters As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.CParameterInfo(info, plugin.MessageBoxTitle, plugin.DataFolderPath, plugin.HelpFolderPath, device)
                Dim access As New CFileAccess(view, parameters)
                watcher.FileName = Path.Combine(env.Root, "users.csv")
                ' The first row is a header. The row that matches the existing user is skipped,
                ' and the fourth name finds no free slot.
                File.WriteAllLines(watcher.FileName, {"name,address,total,color,bw", "carol,c@example.com,,,", "alice,a@example.com,100,,", "bob,b@example.com,,,", "dave,d@example.com,,,"})
                ' An empty string is the success result; failures return a message key, as on the
                ' empty-file check below.
                Assert.Equal("", access.LoadUserFromFile(device))
                ' Three slots, carol takes one: alice and bob come in, dave does not fit.
                Assert.Equal({"carol", "alice", "bob"}, device.DeviceData.Authentication.UserCollection.Cast(Of Device.UserAuth.CUserInfo)().Select(Function(u) u.AuthUserSetting.UserName))
                ' Index 1 is the first imported row, and its total column lands in
                ' TotalPrint.Limit.
                Assert.Equal("100", device.DeviceData.Authentication.UserCollection(1).AuthUserSetting.TotalPrint.Limit)

                ' An empty file returns its message key and leaves the three users untouched.
                File.WriteAllText(watcher.FileName, "")
                Assert.Equal("Message_FailedFileEmpty", access.LoadUserFromFile(device))
                Assert.Equal(3, device.DeviceData.Authentication.UserCollection.Count)
            End Using
        End Using
    End Sub
End Class
