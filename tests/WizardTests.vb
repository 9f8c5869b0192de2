' The change-authentication-mode wizard, driven page by page as a user does.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl

''' <summary>
''' Each test loads settings through CMfpLoadControl, runs a wizard whose pages are driven by the
''' watcher's Wizard callback, then reloads from the device to confirm what was written.
''' </summary>
Public Class WizardTests

    <Fact>
    Public Sub ChangeAuthMode_RefusesTheCurrentMode_WritesTheChosenOneToDevice()
        Using env As New TestEnv()
            Dim info = env.Info()
            Dim plugin = env.Plugin(info)
            TestEnv.InitDefinitions()
            Using view As New FDeviceView(plugin), watcher As New DialogWatcher()
                Dim device = New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, view).LoadDeviceSetting()
                ' The test relies on the simulated device starting with authentication mode None.
                Assert.Equal("None", device.DeviceData.Authentication.AuthSetting.AuthMode.AuthType)
                Dim pages As New List(Of String)
                Dim triedSame As Boolean = False
                Dim currentMode As String = Nothing
                ' The callback runs for the wizard form repeatedly; a page type name is added only
                ' when it differs from the last one, so repeated calls on one page leave a single
                ' entry.
                watcher.Wizard = Sub(f)
                                     ' The current page is the first child of pnlClient_No, and
                                     ' the Next button is found by name on the same form.
                                     Dim page = f.Controls.Find("pnlClient_No", True).Single().Controls(0)
                                     If pages.LastOrDefault() <> page.GetType().Name Then pages.Add(page.GetType().Name)
                                     Dim nextButton = DirectCast(f.Controls.Find("btnNext_Acs", True).Single(), Button)
                                     If TypeOf page Is ChangeAuthMode.ChangeAuthModeSelectModePanel Then
                                         currentMode = page.Controls.Find("txtAuthModeValue", True).Single().Text
                                         Dim list = DirectCast(page.Controls.Find("lstAuthTemplate", True).Single(), ListView)
                                         ' First the mode the device already has (refused), then device user authentication.
                                         Dim wanted = If(triedSame, "Device/None", "None/None")
                                         For Each item As ListViewItem In list.Items
                                             ' Each item's Tag is an index into the template list;
                                             ' only the item whose auth/track pair equals wanted
                                             ' is selected. The first visit picks "None/None",
                                             ' which the wizard refuses as the current mode; the
                                             ' second picks "Device/None".
                                             Dim template = plugin.Template.AuthSettingTemplateList(CInt(item.Tag)).Template
                                             item.Selected = (template.AuthMode.AuthType & "/" & template.TrackMode.TrackType = wanted)
                                         Next
                                         triedSame = True
                                         ' BeginInvoke posts the click so it runs after the
                                         ' callback returns, rather than moving the wizard on
                                         ' while the callback is still inside it.
                                         f.BeginInvoke(New Action(AddressOf nextButton.PerformClick))
                                     ElseIf nextButton.Enabled AndAlso nextButton.Visible Then
                                         f.BeginInvoke(New Action(AddressOf nextButton.PerformClick))
                                     End If
                                 End Sub
                Dim wizard As New ChangeAuthMode.CWizardControl(info, device, plugin.Template, view, plugin.LogFolderPath, plugin.DataFolderPath, plugin.CryptoKey, plugin.MessageBoxTitle, plugin.HelpFolderPath)
                ' The joined page names in the failure message show how far the wizard got.
                Assert.True(wizard.Execute(), String.Join(",", pages))
                Assert.Equal("None", currentMode)
                ' Exactly one message is expected: the refusal of the same mode.
                Assert.Equal({DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library.CResource.GetResource("Message.Error.SelectSameAuthMode")}, watcher.Texts)
                Assert.Equal("Device", wizard.ResultDevice.DeviceData.Authentication.AuthSetting.AuthMode.AuthType)

                ' A fresh load from the device shows that the new mode was written, not just kept
                ' in wizard.ResultDevice.
                Dim reloaded = New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, view).LoadDeviceSetting()
                Assert.Equal("Device", reloaded.DeviceData.Authentication.AuthSetting.AuthMode.AuthType)
                Assert.Contains("ChangeAuthModeWriteCompletePanel", pages)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub SuperRestore_AskedFirstWhenBackupExists_CancelStopsTheStart_MissingBackupSwitchesItOff()
        Using env As New TestEnv()
            Dim info = env.Info()
            Dim plugin = env.Plugin(info)
            ' The watcher answers with Cancel, so the super-restore wizard is cancelled as soon as
            ' it opens.
            Using view As New FDeviceView(plugin), watcher As New DialogWatcher(DialogResult.Cancel)
                Dim device = New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, view).LoadDeviceSetting()
                ' The current settings are exported as the backup file; the path is joined by
                ' plain concatenation, so DataFolderPath has to end with a separator.
                Assert.True(CLocalFileConctol.ExportToFile(device, info, plugin.DataFolderPath & "restore.bak", plugin.CryptoKey))
                info.SuperRestoreInfo.Enable = True
                info.SuperRestoreInfo.FileName = "restore.bak"
                ' With restore enabled and the backup present, the wizard opens first, and
                ' cancelling it makes CreatePluginAction return Nothing; the watcher recorded only
                ' the wizard form's name.
                Assert.Null(New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.CGsLpPh20Plugin(info, env.DataFolder).CreatePluginAction())
                Assert.Equal({"FSuperRestoreWizard"}, watcher.Texts)

                info.SuperRestoreInfo.FileName = "missing.bak"
                ' With the backup file absent, the action is still created as an FDeviceView, and
                ' the restore settings are switched off and the file name emptied.
                Dim action = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.CGsLpPh20Plugin(info, env.DataFolder).CreatePluginAction()
                Assert.IsType(Of FDeviceView)(action)
                ' The created form was never shown, so it is disposed directly.
                DirectCast(action, Form).Dispose()
                Assert.False(info.SuperRestoreInfo.Enable)
                Assert.Equal("", info.SuperRestoreInfo.FileName)
                ' watcher.Texts is not cleared in between, so it still holds just the entry from
                ' the cancelled wizard.
                Assert.Single(watcher.Texts)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ChangeCounterDivision_KeepsRoomForRegisteredUsers_WritesNewDivisionToDevice()
        Using env As New TestEnv()
            Dim info = env.Info()
            Dim plugin = env.Plugin(info)
            TestEnv.InitDefinitions()
            Using view As New FDeviceView(plugin), watcher As New DialogWatcher()
                ' The seed turns on device authentication with tracking tied to users and adds two
                ' users flagged Add; WriteDeviceSetting(True) stores them on the device.
                Dim seed = New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, view).LoadDeviceSetting()
                With seed.DeviceData.Authentication
                    .AuthSetting.AuthMode.AuthType = "Device"
                    .AuthSetting.TrackMode.TrackType = "OnWithUserAuthentication"
                    For Each name In {"alice", "bob"}
                        Dim user As New DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.CUserInfo With {.EditFlag = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag.Add}
                        user.AuthUserSetting.UserName = name
                        .UserCollection.Add(user)
                    Next
                End With
                Assert.NotNull(New CMfpWriteControl(info, seed, plugin.LogFolderPath, plugin.DataFolderPath, plugin.CryptoKey, False, view).WriteDeviceSetting(True))
                Dim device = New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, view).LoadDeviceSetting()
                ' After the reload the device reports 800 entries assigned to users.
                Assert.Equal("800", device.DeviceData.Authentication.AuthSetting.AuthMode.AssignedAuthUser)

                Dim range As String = Nothing
                watcher.Wizard = Sub(f)
                                     Dim page = f.Controls.Find("pnlClient_No", True).Single().Controls(0)
                                     Dim nextButton = DirectCast(f.Controls.Find("btnNext_Acs", True).Single(), Button)
                                     ' The range label is read on the first visit to the edit page
                                     ' only, and the track bar is moved to 600 there.
                                     If TypeOf page Is ChangeCounterArea.ChangeCounterAreaEditPanel AndAlso range Is Nothing Then
                                         range = page.Controls.Find("lblUserCountRange_No", True).Single().Text
                                         DirectCast(page.Controls.Find("trbChangeArea", True).Single(), TrackBar).Value = 600
                                     End If
                                     ' Every page, the edit page included, is advanced whenever
                                     ' Next is enabled and visible.
                                     If nextButton.Enabled AndAlso nextButton.Visible Then f.BeginInvoke(New Action(AddressOf nextButton.PerformClick))
                                 End Sub
                Dim wizard As New ChangeCounterArea.CWizardControl(info, device, view, plugin.LogFolderPath, plugin.DataFolderPath, plugin.CryptoKey, plugin.HelpFolderPath)
                Assert.True(wizard.Execute())
                ' Users may get from the two already registered up to all entries but one (kept for an account).
                Assert.Equal("(2-999)", range)
                ' The reload shows that 600 was written and both registered users are kept.
                Dim reloaded = New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, view).LoadDeviceSetting()
                Assert.Equal("600", reloaded.DeviceData.Authentication.AuthSetting.AuthMode.AssignedAuthUser)
                Assert.Equal(2, reloaded.DeviceData.Authentication.UserCollection.Count)
            End Using
        End Using
    End Sub
End Class
