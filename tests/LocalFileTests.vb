' Local file management: the encrypted local file is created, loaded, edited and saved through the plug-in's own code.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl

''' <summary>
''' Drives the local-file mode, where settings live in a file encrypted with the plug-in's key
''' instead of on a printer. The test creates the file, loads it through CMfpLoadControl, adds a
''' speed dial and a user, and saves them with CMfpWriteControl. It then reloads the file to check
''' the saved state. Finally it checks that another key yields Nothing from both LoadLocalFile and
''' ImportLocalFile.
''' </summary>
Public Class LocalFileTests

    <Fact>
    Public Sub LocalFile_SavedEditsLoadBack_AndWrongKeyGivesNothing()
        Using env As New TestEnv()
            ' isLocal makes the loader read the local file at DataFolderPath & LocalFileName, so
            ' that file must exist first.
            Dim info = env.Info(isLocal:=True)
            Dim plugin = env.Plugin(info)
            Assert.True(CLocalFileConctol.SaveLocalFile("", "", plugin.DataFolderPath & info.LocalFileName, plugin.CryptoKey, info))
            Using view As New FDeviceView(plugin)
                Dim device = New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, view).LoadDeviceSetting()
                Assert.NotNull(device)
                ' An entry flagged Add is stored as Setting once it has been saved and loaded
                ' again, as checked below.
                With device.DeviceData.Address.AbbrCollection(0)
                    .Name = "Sales"
                    .EditFlag = CEnumDefine.EEditFlag.Add
                End With
                Dim user As New CUserInfo With {.EditFlag = CEnumDefine.EEditFlag.Add}
                user.AuthUserSetting.UserName = "alice"
                device.DeviceData.Authentication.UserCollection.Add(user)

                Dim ok As Boolean
                Dim saved = New CMfpWriteControl(info, device, plugin.LogFolderPath, plugin.DataFolderPath, plugin.CryptoKey, True, view).WriteDeviceSetting(ok)
                Assert.True(ok)

                ' The test reloads from disk instead of using the write result, so the checks
                ' cover what was actually persisted.
                Dim loaded = CLocalFileConctol.LoadLocalFile(plugin.DataFolderPath, info, plugin.CryptoKey)
                Assert.Equal("Sales", loaded.DeviceData.Address.AbbrCollection(0).Name)
                Assert.Equal(CEnumDefine.EEditFlag.Setting, loaded.DeviceData.Address.AbbrCollection(0).EditFlag)
                ' The added user got number 1 and, with box auto-creation, a private box of its own.
                Dim savedUser = loaded.DeviceData.Authentication.UserCollection.Cast(Of CUserInfo)().Single(Function(u) u.AuthUserSetting.UserName = "alice")
                ' The user was added without a number, and the save gave it number 1.
                Assert.Equal("1", savedUser.AuthUserSetting.AuthNo)
                Assert.Contains(loaded.DeviceData.DeviceBox.UserBoxList.Cast(Of Object)(), Function(b) b.CreateInf.UserName = "alice" AndAlso b.ComInf.BoxAttribute.Attribute = "Private")

                ' The file cannot be read with another key.
                Assert.Null(CLocalFileConctol.LoadLocalFile(plugin.DataFolderPath, info, "another key"))
                Assert.Null(CLocalFileConctol.ImportLocalFile(plugin.DataFolderPath & info.LocalFileName, "another key"))
            End Using
        End Using
    End Sub
End Class
