' Job 5's checks: the setting definitions (Define/Data files and schemas) refuse values too long, out of range or missing.
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility

Public Class ValidationTests

    <Fact>
    Public Sub AbbrCheck_RefusesTooLongNameMissingAddressAndBadFaxNumber()
        Using env As New TestEnv()
            env.Plugin(env.Info())
            Validater.InitAddress_Abbr()
            Dim abbr As New Address.CAbbr With {.AbbrNo = "1", .Name = New String("a"c, 72)}
            abbr.SendConfiguration.AddressInfo.SendMode = "Fax"
            abbr.SendConfiguration.AddressInfo.FaxMode.PhoneNumber = "0123-456"
            Dim message As String = Nothing
            Assert.True(CAbbr.Validator(abbr, message, ""), message)

            abbr.Name = New String("a"c, 73)
            Assert.False(CAbbr.Validator(abbr, message, ""))
            Assert.NotEqual("", message)

            abbr.Name = "Sales"
            abbr.SendConfiguration.AddressInfo.FaxMode.PhoneNumber = ""
            Assert.False(CAbbr.Validator(abbr, message, ""))

            abbr.SendConfiguration.AddressInfo.FaxMode.PhoneNumber = "12AB"
            Assert.False(CAbbr.Validator(abbr, message, ""))
        End Using
    End Sub

    <Fact>
    Public Sub AdminCheck_AcceptsDeviceDefaults_RefusesOutOfRangePortAndSleepTime()
        Using env As New TestEnv()
            Dim info = env.Info()
            Dim plugin = env.Plugin(info)
            Validater.InitDevicePermanentSetting_RawPort()
            Validater.InitDevicePermanentSetting_Power()
            Using view As New FDeviceView(plugin)
                Dim device = New CMfpLoadControl(info, plugin.DataFolderPath, plugin.LogFolderPath, plugin.HelpFolderPath, plugin, view).LoadDeviceSetting()
                Dim admin = device.DeviceData.DeviceAdminSetting
                Dim errors As New ArrayList
                Dim r = CAdmin.Validator(admin, errors, CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRawType, device)
                Assert.True(r, String.Join(" | ", errors.Cast(Of ArrayList)().SelectMany(Function(l) l.Cast(Of Object)()).Select(Function(i) String.Join(",", i.GetType().GetProperties().Select(Function(pp) pp.Name \& "=" \& Convert.ToString(pp.GetValue(i)))))))
                Assert.True(CAdmin.Validator(admin, errors, CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSleepSettingType, device))
                Assert.Empty(errors)

                admin.NetworkSetting.RawPort.PortSettingList(0).PortNo = "65536"
                Assert.False(CAdmin.Validator(admin, errors, CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRawType, device))
                Assert.Single(errors)

                admin.PermanentSetting.Power.SleepMode.Value = "241"
                Assert.False(CAdmin.Validator(admin, errors, CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSleepSettingType, device))
                Assert.Equal(2, errors.Count)
            End Using
        End Using
    End Sub
End Class
