' Start the plug-in as the host does, load from and write to the (simulated) device
' through the window's own handlers, close with the unsaved-changes question; load and write errors.
Imports System.Reflection
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.pluginAction.PluginImpl
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.SdkLib.ComSequence.CSdkSequence

''' <summary>
''' Every test builds its own TestEnv, so each test starts with a fresh simulated device folder, a
''' fresh data folder and no password file.
''' </summary>
Public Class StartAndLoadTests

    <Fact>
    Public Sub Start_InHostWindow_LoadsDevice_MenusMergeAndFollowNode_CloseReleasesLockAndExits()
        ' The view opens inside the launcher's host window, so its menus merge into the host's
        ' main strip, and FindMenu searches there instead of the view's mnuMain.
        Using env As New TestEnv()
            Dim w As New DeviceWindow(env, env.Info(), inHostWindow:=True)
            Try
                ' The DeviceWindow constructor has already waited for the first access end; its
                ' status is the same "0" that the later successful write and load report.
                Assert.Equal({"0"}, w.AccessEnds)
                ' The only lock event so far has IsRelease False, so the open view holds the
                ' device's edit lock until it closes.
                Assert.Equal({False}, w.Locks)
                Assert.Equal(2000, w.Device.DeviceData.Address.AbbrCollection.Count)
                Assert.True(w.Find(Of TreeView)("treFunc").Nodes.Count >= 3, "the function tree is empty")

                ' The view's File items and its Edit menu are in the host's main menu, enabled for the selected node.
                Assert.Equal({"mnuHostFile", "mnuEdit"}, w.Host.MainMenuStrip.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Name))
                ' Before any node is selected, export-all is enabled, while import-all and the
                ' auth-mode change stay disabled; selecting a node is what enables them.
                Assert.True(w.FindMenu("mnuFileExportAll").Enabled)
                Assert.False(w.FindMenu("mnuFileImportFromFileAll").Enabled)
                Assert.False(w.FindMenu("mnuAuthModeChange").Enabled)
                w.SelectNode(CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthRootType)
                Assert.True(w.FindMenu("mnuAuthModeChange").Enabled)
                w.SelectNode(CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressSpeedDialType)
                Assert.True(w.FindMenu("mnuFileImportFromFileAll").Enabled)
            Finally
                ' The close is in Finally so that a failed assertion still closes the view and its
                ' host; otherwise the exit wait below and the disposal of TestEnv would meet a
                ' live window.
                w.FindMenu("mnuFileClose").PerformClick()
            End Try
            ' Exit happens through window messages, so they are pumped for up to 10 seconds until
            ' the exit event has fired and the host is disposed.
            Assert.True(TestEnv.PumpUntil(Function() w.Exited AndAlso w.Host.IsDisposed, 10), "no exit event, or the host window stayed")
            ' Closing adds the release event, so the list reads lock, then release.
            Assert.Equal({False, True}, w.Locks)
            Assert.Null(w.Plugin.PluginAction)
        End Using
    End Sub

    ''' <summary>
    ''' This test walks the window's whole edit cycle: seed, edit, write, reload, then a guarded
    ''' close.
    ''' </summary>
    <Fact>
    Public Sub WindowWrite_OnlyAfterEdit_WritesConfirmedClear_ReloadReadsDevice_CloseAsksForUnsaved()
        Using env As New TestEnv()
            Dim info = env.Info()
            Dim plugin = env.Plugin(info)
            ' The device is seeded before the window opens: entry 0 gets a name and the Add flag,
            ' so the write control sends it. The result is not Nothing here, unlike the refused
            ' write in the last test.
            Using seedView As New FDeviceView(plugin)
                Dim seed = New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, seedView).LoadDeviceSetting()
                seed.DeviceData.Address.AbbrCollection(0).Name = "Sales"
                seed.DeviceData.Address.AbbrCollection(0).EditFlag = CEnumDefine.EEditFlag.Add
                Assert.NotNull(New CMfpWriteControl(info, seed, plugin.LogFolderPath, plugin.DataFolderPath, plugin.CryptoKey, False, seedView).WriteDeviceSetting(True))
            End Using
            ' Without a host window, FindMenu searches the view's own mnuMain; the constructor's
            ' first load reads the seeded name.
            Dim w As New DeviceWindow(env, env.Info())
            Using watcher As New DialogWatcher(DialogResult.Yes)
                Try
                    Assert.Equal("Sales", w.Device.DeviceData.Address.AbbrCollection(0).Name)
                    Dim write = w.Find(Of Button)("btnWrite_AcsD")
                    ' Loaded settings do not count as edited, so writing stays disabled until a
                    ' change.
                    Assert.False(write.Enabled, "nothing edited yet")

                    ' Edit > clear address settings, on the speed dial view, answered Yes.
                    w.SelectNode(CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressSpeedDialType)
                    ' Clearing asks once; the watcher answers Yes and records the box's text,
                    ' which must equal the resource message exactly.
                    w.FindMenu("mnuAddressSettingClear").PerformClick()
                    Assert.Equal({Library.CResource.GetResource("Message_DeleteAllAddress")}, watcher.Texts)
                    Assert.Equal("", w.Device.DeviceData.Address.AbbrCollection(0).Name)
                    Assert.True(write.Enabled)

                    ' Write, confirmed in FWriteConfirm.
                    watcher.Answer = DialogResult.OK
                    ' The answer becomes OK first, because FWriteConfirm is closed with whatever
                    ' answer the watcher holds; its type name goes into Texts since it is no
                    ' message box.
                    write.PerformClick()
                    ' The write runs asynchronously; its end is the second access end, and
                    ' AccessEnds(1) holds its status.
                    Assert.True(TestEnv.PumpUntil(Function() w.AccessEnds.Count = 2, 90), "the write did not end")
                    Assert.Contains("FWriteConfirm", watcher.Texts)
                    Assert.Equal("0", w.AccessEnds(1))

                    ' Load (confirmed in FLoadConfirm) shows what the device now holds, not the working copy.
                    w.Device.DeviceData.Address.AbbrCollection(0).Name = "not written"
                    ' The working copy was changed without an edit flag; the load, confirmed by
                    ' the same OK answer, must replace it with the device's content.
                    w.Find(Of Button)("btnLoad_AcsD").PerformClick()
                    Assert.True(TestEnv.PumpUntil(Function() w.AccessEnds.Count = 3, 90), "the load did not end")
                    Assert.Equal("0", w.AccessEnds(2))
                    ' The empty name proves both that the cleared entry reached the device and
                    ' that the load overwrote the unflagged change.
                    Assert.Equal("", w.Device.DeviceData.Address.AbbrCollection(0).Name)

                    ' Closing with an unsaved edit asks first: No keeps the window open.
                    With w.Device.DeviceData.Address.AbbrCollection(1)
                        ' A name together with the Add flag makes entry 1 an unsaved edit, which
                        ' triggers the close question.
                        .Name = "Unsaved"
                        .EditFlag = CEnumDefine.EEditFlag.Add
                    End With
                    watcher.Answer = DialogResult.No
                    ' Counting texts before the close proves that exactly one question was asked.
                    Dim asked = watcher.Texts.Count
                    w.View.Close()
                    Assert.Equal(asked + 1, watcher.Texts.Count)
                    Assert.False(w.View.IsDisposed OrElse w.Exited)
                Finally
                    ' Yes lets the close go through even after a failed assertion; without it the
                    ' exit wait below would time out.
                    watcher.Answer = DialogResult.Yes
                    w.View.Close()
                End Try
                Assert.True(TestEnv.PumpUntil(Function() w.Exited, 10), "no exit event")
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Load_WithWrongAdminPasswordOrUnreachableHost_ShowsLoadErrorAndGivesNothing()
        Using env As New TestEnv()
            ' The simulated device now requires "secret" (it is written under the folder that
            ' MFP_DEVICE_FOLDER points to), while info carries "wrong".
            env.SetDevicePassword("secret")
            Dim info = env.Info(password:="wrong")
            Dim plugin = env.Plugin(info)
            Using view As New FDeviceView(plugin), watcher As New DialogWatcher()
                Dim control As New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, view)
                ' A failed load returns Nothing; LastError tells a login failure apart from a
                ' connection failure.
                Assert.Null(control.LoadDeviceSetting())
                Assert.Equal(ESDKLIBERROR.ComSequencLoginError, control.LastError)
                ' The error box shows Message_LoadError formatted with two empty arguments.
                Assert.Equal({Library.CResource.GetResource("Message_LoadError", "", "")}, watcher.Texts)

                ' A name in the reserved .invalid domain never resolves, so the same info now
                ' fails at connecting instead of at login.
                info.HostAddress = "printer.invalid"
                control = New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, view)
                Assert.Null(control.LoadDeviceSetting())
                Assert.Equal(ESDKLIBERROR.ComSequencConnectError, control.LastError)
                ' The second failure adds exactly one more box, two in all.
                Assert.Equal(2, watcher.Texts.Count)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Write_ToDeviceWhosePasswordChanged_IsRefused_AndDeviceKeepsItsSettings()
        Using env As New TestEnv()
            Dim info = env.Info()
            Dim plugin = env.Plugin(info)
            Using view As New FDeviceView(plugin)
                Dim device = New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, view).LoadDeviceSetting()
                With device.DeviceData.Address.AbbrCollection(4)
                    .Name = "Sales"
                    .EditFlag = CEnumDefine.EEditFlag.Add
                End With
                ' The password changes after the load, so the write's login fails even though the
                ' load succeeded.
                env.SetDevicePassword("changed")
                Dim ok As Boolean
                ' ok is passed by reference and comes back False.
                Dim failing As New CMfpWriteControl(info, device, plugin.LogFolderPath, plugin.DataFolderPath, plugin.CryptoKey, False, view)
                Assert.Null(failing.WriteDeviceSetting(ok))
                Assert.False(ok)
                Assert.Equal(ESDKLIBERROR.ComSequencLoginError, failing.LastError)

                ' With the new password the reload logs in; the still-empty name of entry 4 shows
                ' that the refused write changed nothing.
                info.AdminInfo.Password = "changed"
                Dim reloaded = New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, view).LoadDeviceSetting()
                Assert.Equal("", reloaded.DeviceData.Address.AbbrCollection(4).Name)
            End Using
        End Using
    End Sub
End Class
