' Address entries as written: a new SMB speed dial reaches the device with its host as the device takes it;
' a new program key's detail dialogs open on the defaults of an unset key and take OK.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports System.Reflection
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main
Imports DRADEVIO.bt.psa.v2.SdkLib
Imports NodeType = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.CGsLpPh20PluginTypes.FunctionTreeNodeType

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
                        ' Add is the flag the edit dialog sets for a new entry. The next line
                        ' reaches m_ParameterInfo, which is private to FDeviceView, by reflection
                        ' with the NonPublic and Instance flags.
                        .EditFlag = CEnumDefine.EEditFlag.Add
                    End With
                    ' As the dialog's OK leaves it: the tree and the Write button updated.
                    DirectCast(GetType(FDeviceView).GetField("m_ParameterInfo", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(w.View), GUI.CParameterInfo).UpdateTree(w.Device)
                    w.Find(Of Button)("btnWrite_AcsD").PerformClick()
                    ' Waiting for a count of 2 assumes that one access end was recorded before the
                    ' click, so the second end is this write.
                    Assert.True(TestEnv.PumpUntil(Function() w.AccessEnds.Count = 2, 90), "the write did not end")
                    Assert.Equal("0", w.AccessEnds.Last())
                    Assert.Equal("FILESERVER", CSimulatedMfp.Connect("127.0.0.1").Read().Address.AbbrCollection(0).SendConfiguration.AddressInfo.SmbMode.Host)
                Finally
                    ' Answer changes to Yes only now, so the write's dialogs were answered OK and
                    ' only the close question gets Yes.
                    watcher.Answer = DialogResult.Yes
                    w.View.Close()
                End Try
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub NewProgramKey_ScanAndCommunicationDialogsShowTheDefaultsAndTakeOK()
        Using env As New TestEnv()
            Dim w As New DeviceWindow(env, env.Info())
            Dim shown As New List(Of String)
            Try
                w.SelectNode(NodeType.AddressProgramType)
                Dim keys = w.Find(Of ListView)("lstProgramKey")
                For Each group In {"Scan", "Fax"}
                    ' As a user: an empty key, Edit, its group and a name, each detail dialog looked at.
                    Dim todo As New Queue(Of String)({"FSingleEdit", "FScanSetting", "FSingleEdit", "FCommunicationSetting", "FSingleEdit"})
                    ' The queue lists the modal forms in their expected order. The edit dialog
                    ' comes back on top each time a settings dialog closes, which is why
                    ' FSingleEdit appears three times.
                    Using timer As New Timer With {.Interval = 50}
                        AddHandler timer.Tick, Sub()
                            ' LastOrDefault picks the most recently opened visible modal form,
                            ' which is the innermost dialog, because the parent edit dialog stays
                            ' open under its child.
                            Dim f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(o) o.Modal AndAlso o.Visible)
                            If f Is Nothing Then Return
                            Dim name = f.GetType().Name
                            ' An unexpected form that is the edit dialog waiting under its child
                            ' is skipped. Any other form, or any form once the queue is empty,
                            ' goes into shown by its message text or type name and is cancelled,
                            ' and that makes the final assertion fail.
                            If todo.Count = 0 OrElse name <> todo.Peek() Then
                                ' Anything else (a message) is noted and cancelled.
                                If todo.Count = 0 OrElse name <> "FSingleEdit" Then shown.Add(If(DialogWatcher.MessageText(f), name)) : f.DialogResult = DialogResult.Cancel
                                Return
                            End If
                            todo.Dequeue()
                            Dim button As Func(Of String, Button) = Function(b) DirectCast(f.Controls.Find(b, True).Single(), Button)
                            ' The count left after Dequeue names the step: 4 is the first edit
                            ' dialog, 2 is the edit dialog back from scan settings, and 0 is its
                            ' last appearance. Counts 3 and 1 fall to Case Else for the two
                            ' settings dialogs.
                            Select Case todo.Count
                                Case 4
                                    DirectCast(f.Controls.Find("rdoSendGroup" & group & "_Acs", True).Single(), RadioButton).Checked = True
                                    f.Controls.Find("txtName", True).Single().Controls.Find("txtData", True).Single().Text = group & " key"
                                    ' BeginInvoke delays the click until this tick handler has
                                    ' returned, so the settings dialog's modal loop does not start
                                    ' inside the handler.
                                    f.BeginInvoke(New Action(AddressOf button("btnScanSetting_AcsD").PerformClick))
                                Case 2
                                    f.BeginInvoke(New Action(AddressOf button("btnCommunicationSetting_AcsD").PerformClick))
                                Case 0
                                    ' Cancelling the third appearance closes the edit dialog, so
                                    ' the Edit click below returns and this group's pass ends.
                                    f.DialogResult = DialogResult.Cancel
                                Case Else
                                    ' The dialog shows a row for each of its settings.
                                    shown.Add(name & " " & DirectCast(f.Controls.Find("lstSetting", True).Single(), ListView).Items.Count)
                                    f.BeginInvoke(New Action(AddressOf button("btnOK").PerformClick))
                            End Select
                        End Sub
                        timer.Start()
                        keys.SelectedItems.Clear()
                        ' Row 0 is used for the Scan pass and row 1 for the Fax pass. Clearing the
                        ' selection first leaves exactly one row for Edit to act on.
                        keys.Items(If(group = "Scan", 0, 1)).Selected = True
                        w.Find(Of Button)("btnEdit_AcsD").PerformClick()
                    End Using
                Next
                ' Each pass adds a scan count, then a communication count, so Scan's pair comes
                ' before Fax's.
                Assert.Equal({"FScanSetting 12", "FCommunicationSetting 4", "FScanSetting 16", "FCommunicationSetting 7"}, shown)
            Finally
                Using watcher As New DialogWatcher(DialogResult.Yes)
                    w.View.Close()
                End Using
            End Try
        End Using
    End Sub
End Class
