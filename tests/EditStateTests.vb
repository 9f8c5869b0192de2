' Edits seen as edits (issue 11): the states the views set reach the tree marks, status texts, counts, the Write
' button, the close question and the device, through the window as the host opens it.
Imports System.IO
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl
Imports DRADEVIO.bt.psa.v2.SdkLib
Imports NodeType = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.CGsLpPh20PluginTypes.FunctionTreeNodeType

Public Class EditStateTests

    Private Shared Function NodeText(w As DeviceWindow, type As NodeType) As String
        Return DeviceWindow.AllNodes(w.Find(Of TreeView)("treFunc").Nodes).First(Function(n) n.Tag.Equals(type)).Text
    End Function

    Private Shared Sub WriteToDevice(w As DeviceWindow, watcher As DialogWatcher)
        Dim ends = w.AccessEnds.Count
        watcher.Answer = DialogResult.OK
        w.Find(Of Button)("btnWrite_AcsD").PerformClick()
        Assert.True(TestEnv.PumpUntil(Function() w.AccessEnds.Count = ends + 1, 90), "the write did not end")
        Assert.Equal("0", w.AccessEnds.Last())
    End Sub

    <Fact>
    Public Sub AdminEdit_MarksScanAndAdminUpdated_RefusedValueBlocksWrite_CloseAsks_WriteStoresIt()
        Using env As New TestEnv()
            Dim w As New DeviceWindow(env, env.Info())
            Using watcher As New DialogWatcher(DialogResult.No)
                Try
                    w.SelectNode(NodeType.AdminScanType)
                    Dim field = w.View.Controls.Find("ctlTwainLockTime", True).Last()
                    Dim lockTime = field.Controls.Find("txtData", True).OfType(Of TextBox)().Single()
                    Dim view = field
                    Do While view.Controls.Find("lstSetting", True).Length = 0
                        view = view.Parent
                    Loop
                    Dim row = DirectCast(view.Controls.Find("lstSetting", True).First(), ListView).Items(0)
                    Dim write = w.Find(Of Button)("btnWrite_AcsD")
                    Assert.False(write.Enabled)

                    lockTime.Text = "999"
                    Assert.Contains("(Error)", NodeText(w, NodeType.AdminScanType))
                    Assert.NotEqual("", row.SubItems(3).Text)
                    Assert.False(write.Enabled, "a refused value blocks the write")

                    lockTime.Text = "300"
                    Assert.Equal(Library.CResource.GetResource("EditMode_Update", "", ""), row.Text)
                    Assert.Contains("(Update)", NodeText(w, NodeType.AdminScanType))
                    Assert.Contains("(Update)", NodeText(w, NodeType.AdminRootType))
                    Assert.True(write.Enabled)

                    ' Opening the security view marks nothing.
                    w.SelectNode(NodeType.AdminSecurityRootType)
                    Assert.DoesNotContain("(Update)", NodeText(w, NodeType.AdminSecurityRootType))

                    ' Closing with the unsaved edit asks; No keeps the window.
                    w.View.Close()
                    Assert.Single(watcher.Texts)
                    Assert.False(w.View.IsDisposed OrElse w.Exited)

                    WriteToDevice(w, watcher)
                    Assert.Contains("FWriteConfirm", watcher.Texts)
                    Assert.Equal("300", CSimulatedMfp.Connect("127.0.0.1").Read().DeviceAdminSetting.PermanentSetting.Scan.ScanFunction.RealTwainDefault.PanelLockTimeOut)
                    Assert.False(write.Enabled)
                Finally
                    watcher.Answer = DialogResult.Yes
                    w.View.Close()
                End Try
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AddressAndTrackEdits_AreWrittenAndCounted_RemovedTrackLeavesDevice_ImportedAllCanBeWritten()
        Using env As New TestEnv()
            ' The device holds two accounts (account track mode).
            Dim mfp = CSimulatedMfp.Connect("127.0.0.1")
            Dim seed = mfp.Read()
            seed.Authentication.AuthSetting.TrackMode.TrackType = "AccountPassword"
            For Each name In {"sales", "support"}
                Dim track As New CTrackInfo With {.EditFlag = CEnumDefine.EEditFlag.Setting}
                track.TrackSetting.TrackName = name
                track.TrackSetting.TrackPassword = name
                seed.Authentication.TrackCollection.Add(track)
            Next
            mfp.Write(seed)

            Dim info = env.Info()
            Dim w As New DeviceWindow(env, info)
            Using watcher As New DialogWatcher(DialogResult.Yes)
                Try
                    ' Three speed dials entered as the edit dialog flags them, and the first account removed.
                    w.SelectNode(NodeType.AddressSpeedDialType)
                    For i As Integer = 0 To 2
                        With w.Device.DeviceData.Address.AbbrCollection(i)
                            .Name = "dial " & i
                            .SendConfiguration.AddressInfo.SendMode = "Email"
                            .SendConfiguration.AddressInfo.EmailMode.ToInfo = "d" & i & "@example.com"
                            .EditFlag = CEnumDefine.EEditFlag.Add
                        End With
                    Next
                    w.SelectNode(NodeType.AuthAccountType)
                    Dim tracks = w.Find(Of ListView)("lstTrack")
                    Assert.Equal(2, tracks.Items.Count)
                    tracks.Items(0).Selected = True
                    w.Find(Of Button)("btnDelete_Acs").PerformClick()
                    Assert.Equal(Library.CResource.GetResource("EditMode_Delete", "", ""), tracks.Items(0).Text)
                    Assert.Contains("(Update)", NodeText(w, NodeType.AuthAccountType))

                    WriteToDevice(w, watcher)
                    Dim stored = mfp.Read()
                    Assert.Equal({"support"}, stored.Authentication.TrackCollection.Cast(Of CTrackInfo)().Select(Function(t) t.TrackSetting.TrackName))
                    Assert.Equal(3, stored.Address.AbbrCollection.Cast(Of Device.Address.CAbbr)().Count(Function(a) a.Name <> ""))

                    ' As read back: counted, searchable and exportable.
                    w.SelectNode(NodeType.AddressSpeedDialType)
                    Assert.StartsWith("3 / 2000", w.Find(Of Label)("lblAbbrItemCount").Text)
                    Assert.True(w.FindMenu("mnuEditSearch").Enabled)
                    Assert.True(w.FindMenu("mnuFileExportAddress").Enabled)

                    ' File > Import from file all: an export of another address book is written to the device.
                    Dim other As CDevice = w.Device.Copy()
                    other.DeviceDataB02.Address.AbbrCollection(5).Name = "imported"
                    watcher.FileName = Path.Combine(env.Root, "all.dat")
                    watcher.Key = "k1"
                    Assert.True(CLocalFileConctol.ExportToFile(other, info, watcher.FileName, watcher.Key))
                    w.FindMenu("mnuFileImportFromFileAll").PerformClick()
                    Assert.Equal("imported", w.Device.DeviceData.Address.AbbrCollection(5).Name)
                    Assert.True(w.Find(Of Button)("btnWrite_AcsD").Enabled, "the import can be written")
                    WriteToDevice(w, watcher)
                    Assert.Equal("imported", mfp.Read().Address.AbbrCollection(5).Name)
                Finally
                    watcher.Answer = DialogResult.Yes
                    w.View.Close()
                End Try
            End Using
        End Using
    End Sub
End Class
