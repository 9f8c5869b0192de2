' Address entries as written (issue 16): a new SMB speed dial reaches the device with its host as the device takes it.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports System.Reflection
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main
Imports DRADEVIO.bt.psa.v2.SdkLib

Public Class AddressWriteTests

    <Fact>
    Public Sub NewSmbSpeedDial_FirstWrite_HostInUpperCase()
        Using env As New TestEnv()
            Dim w As New DeviceWindow(env, env.Info())
            Using watcher As New DialogWatcher(DialogResult.OK)
                Try
                    ' A speed dial entered as the edit dialog flags a new one.
                    With w.Device.DeviceData.Address.AbbrCollection(0)
                        .Name = "share"
                        .SendConfiguration.AddressInfo.SendMode = "Smb"
                        .SendConfiguration.AddressInfo.SmbMode.Host = "fileserver"
                        .EditFlag = CEnumDefine.EEditFlag.Add
                    End With
                    ' As the dialog's OK leaves it: the tree and the Write button updated.
                    DirectCast(GetType(FDeviceView).GetField("m_ParameterInfo", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(w.View), GUI.CParameterInfo).UpdateTree(w.Device)
                    w.Find(Of Button)("btnWrite_AcsD").PerformClick()
                    Assert.True(TestEnv.PumpUntil(Function() w.AccessEnds.Count = 2, 90), "the write did not end")
                    Assert.Equal("0", w.AccessEnds.Last())
                    Assert.Equal("FILESERVER", CSimulatedMfp.Connect("127.0.0.1").Read().Address.AbbrCollection(0).SendConfiguration.AddressInfo.SmbMode.Host)
                Finally
                    watcher.Answer = DialogResult.Yes
                    w.View.Close()
                End Try
            End Using
        End Using
    End Sub
End Class
