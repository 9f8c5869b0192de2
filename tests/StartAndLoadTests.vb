' Jobs 1, 2, 3 and 10: start the plug-in as the host does, load from and write to the (simulated) device, close.
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.pluginAction.PluginImpl
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl
Imports DRADEVIO.bt.psa.v2.SdkLib.ComSequence.CSdkSequence

Public Class StartAndLoadTests

    <Fact>
    Public Sub Start_LoadsDeviceIntoWindow_AndCloseReleasesLockAndExits()
        Using env As New TestEnv()
            Dim info = env.Info()
            Dim plugin As New CGsLpPh20Plugin(info, env.DataFolder)
            Dim action As pluginAction = plugin.CreatePluginAction()
            Assert.NotNull(action)
            Dim accessEnds As New List(Of Object)
            Dim locks As New List(Of Boolean)
            Dim exited As Boolean = False
            AddHandler action.OnAccess, Sub(s, e) If e.IsEnd Then accessEnds.Add(e.AccessInfo.GetValueAsString("Status"))
            AddHandler action.OnDeviceInfoEditLock, Sub(s, e) locks.Add(e.IsRelease)
            AddHandler action.OnExit, Sub(s, e) exited = True

            Dim device As New Bean()
            device.SetValue("Key", info.HostAddress)
            device.SetValue("RegistrationName", info.RegisterName)
            device.SetValue("OpenAPI", New Bean())
            Dim appContext As New Bean()
            appContext.SetValue("pluginid", "GsLpPh20Plugin")
            action.SetTargetDevice(device)
            Assert.True(action.Init(appContext, New Bean()))
            Dim view = DirectCast(action, Form)
            view.Show()
            Assert.True(action.Execute(Nothing))
            Try
                Assert.True(TestEnv.PumpUntil(Function() accessEnds.Count > 0, 90), "the first load did not end")
                Assert.Equal("0", accessEnds(0))
                Assert.Equal({False}, locks)
                Dim tree = DirectCast(view.Controls.Find("treFunc", True).Single(), TreeView)
                Assert.True(tree.Nodes.Count >= 3, "the function tree is empty")
                Assert.False(view.IsDisposed)
            Finally
                view.Close()
            End Try
            Assert.True(TestEnv.PumpUntil(Function() exited, 10), "no exit event")
            Assert.Equal({False, True}, locks)
            Assert.Null(plugin.PluginAction)
        End Using
    End Sub

    <Fact>
    Public Sub Load_WithWrongAdminPassword_ShowsLoadErrorAndGivesNothing()
        Using env As New TestEnv()
            env.SetDevicePassword("secret")
            Dim info = env.Info(password:="wrong")
            Dim plugin = env.Plugin(info)
            Using view As New FDeviceView(plugin), watcher As New DialogWatcher()
                Dim control As New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, view)
                Assert.Null(control.LoadDeviceSetting())
                Assert.Equal(ESDKLIBERROR.ComSequencLoginError, control.LastError)
                Assert.Equal({Library.CResource.GetResource("Message_LoadError", "", "")}, watcher.Texts)

                ' The right password loads the device's settings, the working copies apart from the loaded one.
                info.AdminInfo.Password = "secret"
                Dim device As CDevice = New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, view).LoadDeviceSetting()
                Assert.NotNull(device)
                Assert.Equal(2000, device.DeviceData.Address.AbbrCollection.Count)
                Assert.NotSame(device.DeviceData, device.DeviceDataB02)
                Assert.Equal(1, watcher.Texts.Count)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Write_StoresEditedEntryOnDevice_AndNextLoadReadsIt()
        Using env As New TestEnv()
            Dim info = env.Info()
            Dim plugin = env.Plugin(info)
            Using view As New FDeviceView(plugin)
                Dim device = New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, view).LoadDeviceSetting()
                With device.DeviceData.Address.AbbrCollection(4)
                    .Name = "Sales"
                    .EditFlag = CEnumDefine.EEditFlag.Add
                End With
                Dim ok As Boolean
                Dim written = New CMfpWriteControl(info, device, plugin.LogFolderPath, plugin.DataFolderPath, plugin.CryptoKey, False, view).WriteDeviceSetting(ok)
                Assert.True(ok)
                Assert.Equal("Sales", written.DeviceData.Address.AbbrCollection(4).Name)

                Dim reloaded = New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, view).LoadDeviceSetting()
                Assert.Equal("Sales", reloaded.DeviceData.Address.AbbrCollection(4).Name)
                Assert.Equal("", reloaded.DeviceData.Address.AbbrCollection(5).Name)

                ' A device that changed its password refuses the next write.
                env.SetDevicePassword("changed")
                Dim failing As New CMfpWriteControl(info, reloaded, plugin.LogFolderPath, plugin.DataFolderPath, plugin.CryptoKey, False, view)
                Assert.Null(failing.WriteDeviceSetting(ok))
                Assert.False(ok)
                Assert.Equal(ESDKLIBERROR.ComSequencLoginError, failing.LastError)
            End Using
        End Using
    End Sub
End Class
