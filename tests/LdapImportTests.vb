' Import of speed dials and accounts from LDAP through the plug-in's own CFileAccess, from the directory server's
' stand-in (the LDIF file named by MFP_LDAP_DIRECTORY).
Imports System.IO
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main.Controls
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl

''' <summary>
''' Imports speed dials and track accounts from an LDIF file that the plug-in reads as its LDAP
''' directory, whose path comes from MFP_LDAP_DIRECTORY. WithLoadedDevice sets that variable, loads
''' the simulated device the way the window does and passes the test body a CFileAccess. It clears
''' the variable again afterwards. Each test writes the directory file itself, so a missing file and
''' a populated one can be checked against the same device.
''' </summary>
Public Class LdapImportTests

    <Fact>
    Public Sub ImportAbbrFromLdap_BringsBothEntries_MissingDirectoryFails()
        WithLoadedDevice(
            Sub(directoryFile, access, device)
                ' This is a lambda, so each call re-reads the collection and sees the entries the
                ' import added.
                Dim abbrs = Function() device.DeviceData.Address.AbbrCollection.Cast(Of Address.CAbbr)()
                ' The unused slots are those whose EditFlag is None, and the same count is passed
                ' as the first two arguments of both import calls.
                Dim empty As Integer = abbrs().Count(Function(a) a.EditFlag = CEnumDefine.EEditFlag.None)

                ' No directory file: the server cannot be reached.
                Assert.Equal("Message_FailedDataLoad", access.LoadAbbrFromLDAP(empty, empty, device, 0))

                ' Records are separated by blank lines. The record with only a mail attribute
                ' becomes an Email entry, and the one with only a fax number becomes a Fax entry.
                File.WriteAllLines(directoryFile, {"dn: cn=Alice,dc=example", "cn: Alice", "mail: alice@example.com", "",
                                                   "dn: cn=Bob,dc=example", "cn: Bob", "facsimileTelephoneNumber: 0123456789", ""})
                Assert.Equal("", access.LoadAbbrFromLDAP(empty, empty, device, 0))
                ' Entries are looked up by name, since the test does not fix which free slots the
                ' import fills.
                Dim alice = abbrs().Single(Function(a) a.Name = "Alice").SendConfiguration.AddressInfo
                Assert.Equal("Email", alice.SendMode)
                Assert.Equal("alice@example.com", alice.EmailMode.ToInfo)
                Dim bob = abbrs().Single(Function(a) a.Name = "Bob").SendConfiguration.AddressInfo
                Assert.Equal("Fax", bob.SendMode)
                Assert.Equal("0123456789", bob.FaxMode.PhoneNumber)
            End Sub)
    End Sub

    <Fact>
    Public Sub ImportTracksFromLdap_InPasswordMode_SkipsAccountWhosePasswordIsRegistered()
        WithLoadedDevice(
            Sub(directoryFile, access, device)
                Dim tracks = device.DeviceData.Authentication.TrackCollection
                ' AuthType None together with TrackType Password puts the device in password track
                ' mode, which is the mode this skip rule applies to.
                device.DeviceData.Authentication.AuthSetting.AuthMode.AuthType = "None"
                device.DeviceData.Authentication.AuthSetting.TrackMode.TrackType = "Password"
                ' The pre-registered track has the same password as the first LDIF record.
                Dim sales As New UserAuth.CTrackInfo With {.EditFlag = CEnumDefine.EEditFlag.Setting}
                sales.TrackSetting.TrackPassword = "1111"
                sales.TrackSetting.TrackInfo = "Sales"
                tracks.Add(sales)

                File.WriteAllLines(directoryFile, {"dn: cn=Sales,dc=example", "cn: Sales", "userPassword: 1111", "",
                                                   "dn: cn=Support,dc=example", "cn: Support", "userPassword: 2222", ""})
                Assert.Equal("", access.LoadTrackFromLDAP(device))
                ' Exactly two tracks remain, in order: the existing one and the new one. The
                ' record whose password was already registered was not added again.
                Assert.Equal({"1111", "2222"}, tracks.Cast(Of UserAuth.CTrackInfo)().Select(Function(t) t.TrackSetting.TrackPassword))
            End Sub)
    End Sub

    ' Loads the simulated printer as the window does, points the directory stand-in at a file of the test's own (not
    ' written yet) and hands the body that file, the plug-in's CFileAccess and the loaded device.
    Private Shared Sub WithLoadedDevice(body As Action(Of String, CFileAccess, DRADEVIO.bt.psa.v2.DataObject.CDevice))
        Using env As New TestEnv()
            Dim directoryFile As String = Path.Combine(env.Root, "directory.ldif")
            ' The variable is set before the device is loaded so that every import made in the
            ' body reads this path.
            Environment.SetEnvironmentVariable("MFP_LDAP_DIRECTORY", directoryFile)
            Try
                Dim info = env.Info()
                Dim plugin = env.Plugin(info)
                TestEnv.InitDefinitions()
                ' The watcher stays open for the whole body, so dialogs raised during the imports
                ' do not block the test.
                Using view As New FDeviceView(plugin), watcher As New DialogWatcher()
                    Dim device = New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, view).LoadDeviceSetting()
                    Dim parameters As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.CParameterInfo(info, plugin.MessageBoxTitle, plugin.DataFolderPath, plugin.HelpFolderPath, device)
                    body(directoryFile, New CFileAccess(view, parameters), device)
                End Using
            Finally
                ' The variable is cleared in Finally so that a failing body does not leave it set
                ' for later tests.
                Environment.SetEnvironmentVariable("MFP_LDAP_DIRECTORY", Nothing)
            End Try
        End Using
    End Sub
End Class
