' Edits seen as edits: the states the views set reach the tree marks, status texts, counts, the Write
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

''' <summary>
''' UI tests that seed the simulated device, open the device window on it, edit through the views
''' and check the results. They check the "(Update)" and "(Error)" tree marks, list row states,
''' count labels, the Write button, the close question and what the device stores after a write. The
''' helpers carry the repeated steps: NodeText reads a node's text by its Tag, Checking runs
''' assertions and then closes the window, WriteToDevice clicks Write and waits for one more access
''' end, and EditInDialog answers one modal edit dialog from a timer. One DialogWatcher per window
''' has its Answer switched before each step that raises a dialog.
''' </summary>
Public Class EditStateTests

    Private Shared Function NodeText(w As DeviceWindow, type As NodeType) As String
        ' AllNodes flattens the tree, and the node whose Tag equals the node type gives the text
        ' that carries the marks. First throws when no node has that tag.
        Return DeviceWindow.AllNodes(w.Find(Of TreeView)("treFunc").Nodes).First(Function(n) n.Tag.Equals(type)).Text
    End Function

    ''' <summary>Runs the checks on the open window, then closes it (answering Yes to its question).</summary>
    Private Shared Sub Checking(w As DeviceWindow, watcher As DialogWatcher, checks As Action)
        Try
            checks()
        Finally
            ' Yes is set before Close, whatever answer the checks left set, so a question about
            ' unsaved edits is answered Yes.
            watcher.Answer = DialogResult.Yes
            w.View.Close()
        End Try
    End Sub

    ''' <summary>Account track mode with the named accounts, registered on the device's data.</summary>
    Private Shared Sub AddAccounts(seed As Device.CDeviceData, ParamArray names As String())
        ' Accounts go with an account track mode, so the mode is set first. Each password equals
        ' the account name, and each entry is flagged Setting like the other seeded entries.
        seed.Authentication.AuthSetting.TrackMode.TrackType = "AccountPassword"
        For Each name In names
            Dim track As New CTrackInfo With {.EditFlag = CEnumDefine.EEditFlag.Setting}
            track.TrackSetting.TrackName = name
            track.TrackSetting.TrackPassword = name
            seed.Authentication.TrackCollection.Add(track)
        Next
    End Sub

    Private Shared Sub WriteToDevice(w As DeviceWindow, watcher As DialogWatcher)
        ' The count is taken before the click, so the wait is for exactly one new access end
        ' whatever earlier reads or writes recorded.
        Dim ends = w.AccessEnds.Count
        ' OK answers the write's confirmation. The first test later finds "FWriteConfirm" among
        ' the watcher's texts.
        watcher.Answer = DialogResult.OK
        w.Find(Of Button)("btnWrite_AcsD").PerformClick()
        Assert.True(TestEnv.PumpUntil(Function() w.AccessEnds.Count = ends + 1, 90), "the write did not end")
        Assert.Equal("0", w.AccessEnds.Last())
    End Sub

    ''' <summary>Clicks Edit; in the dialog it opens types the text into the input box and presses OK (a dialog still open
    ''' after that, refused, is cancelled).</summary>
    Private Shared Sub EditInDialog(w As DeviceWindow, watcher As DialogWatcher, box As String, text As String)
        ' The answer stays None while the dialog is found and filled. It becomes OK once the text
        ' is typed and Yes after Edit returns, which matches what Checking expects at close.
        watcher.Answer = DialogResult.None
        Dim typed = False
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       ' The dialog is found by the input box it contains rather
                                       ' than by its type, so one helper serves both the group
                                       ' name box and the text box.
                                       Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.Modal AndAlso o.Visible AndAlso o.Controls.Find(box, True).Length > 0)
                                       If f Is Nothing Then Return
                                       ' Finding the dialog again after OK means OK did not close
                                       ' it because the value was refused. It is then cancelled so
                                       ' that the Edit click can return.
                                       If typed Then f.DialogResult = DialogResult.Cancel : Return
                                       typed = True
                                       watcher.Answer = DialogResult.OK
                                       f.Controls.Find(box, True).Single().Controls.Find("txtData", True).Single().Text = text
                                       DirectCast(f.Controls.Find("btnOK", True).Single(), Button).PerformClick()
                                   End Sub
            timer.Start()
            ' Edit opens the dialog modally, so this call returns only after the timer has closed
            ' it.
            w.Find(Of Button)("btnEdit_AcsD").PerformClick()
        End Using
        watcher.Answer = DialogResult.Yes
    End Sub

    <Fact>
    Public Sub Edits_MarkedCountedAndWritten_RefusedValueBlocks_CloseAsks_ImportAllWritable_WizardAllocates_ScanGroupOffersFtp()
        Using env As New TestEnv()
            ' The device holds two accounts (account track mode).
            Dim mfp = CSimulatedMfp.Connect("127.0.0.1")
            ' The seed is written straight to the simulated device before the window opens, so the
            ' window reads these entries as already stored.
            Dim seed = mfp.Read()
            AddAccounts(seed, "sales", "support")
            ' Two groups of the first speed dial and two texts.
            For i As Integer = 0 To 1
                ' Both groups hold speed dial "1" and are flagged Setting. The texts go into slots
                ' 1 and 2 of ContentSettingList, which later appear as rows 1 and 2 of lstTitle.
                With seed.Address.GroupAbbrCollection(i)
                    .Name = "group " & i
                    .SendGroup = "Scan"
                    .AbbrNoList.Add("1")
                    .EditFlag = CEnumDefine.EEditFlag.Setting
                End With
                With seed.DeviceAdminSetting.PermanentSetting.Scan.ContentSettingList(i + 1)
                    .Content = "text " & i
                    .IsEntry = True
                    .EditFlag = CEnumDefine.EEditFlag.Setting
                End With
            Next
            mfp.Write(seed)

            Dim info = env.Info()
            Dim w As New DeviceWindow(env, info)
            Using watcher As New DialogWatcher(DialogResult.Yes)
                Checking(w, watcher, Sub()
                    ' Scan's TWAIN lock time: a refused value, then a good one.
                    w.SelectNode(NodeType.AdminScanType)
                    ' Last() takes the last control found under that name.
                    Dim field = w.View.Controls.Find("ctlTwainLockTime", True).Last()
                    Dim lockTime = field.Controls.Find("txtData", True).OfType(Of TextBox)().Single()
                    Dim view = field
                    ' The climb through Parent stops at the first ancestor that holds lstSetting,
                    ' which is the view whose row 0 shows the state of this field.
                    Do While view.Controls.Find("lstSetting", True).Length = 0
                        view = view.Parent
                    Loop
                    Dim row = DirectCast(view.Controls.Find("lstSetting", True).First(), ListView).Items(0)
                    Dim write = w.Find(Of Button)("btnWrite_AcsD")
                    ' Nothing has been edited yet, so Write starts disabled.
                    Assert.False(write.Enabled)

                    lockTime.Text = "999"
                    Assert.Contains("(Error)", NodeText(w, NodeType.AdminScanType))
                    ' The row's fourth column, SubItems(3), gets text for the refused value.
                    Assert.NotEqual("", row.SubItems(3).Text)
                    Assert.False(write.Enabled, "a refused value blocks the write")

                    lockTime.Text = "300"
                    Assert.Equal(Library.CResource.GetResource("EditMode_Update", "", ""), row.Text)
                    Assert.Contains("(Update)", NodeText(w, NodeType.AdminScanType))
                    ' The mark also rises to the admin root, not only the Scan node.
                    Assert.Contains("(Update)", NodeText(w, NodeType.AdminRootType))
                    Assert.True(write.Enabled)

                    ' Opening the security view marks nothing.
                    w.SelectNode(NodeType.AdminSecurityRootType)
                    Assert.DoesNotContain("(Update)", NodeText(w, NodeType.AdminSecurityRootType))

                    ' Closing with the unsaved admin edit asks; No keeps the window.
                    watcher.Answer = DialogResult.No
                    ' Counting texts before Close checks that the close raised exactly one
                    ' question.
                    Dim asked = watcher.Texts.Count
                    w.View.Close()
                    Assert.Equal(asked + 1, watcher.Texts.Count)
                    Assert.False(w.View.IsDisposed OrElse w.Exited)

                    ' Yes again, so every later dialog and the final close are answered Yes.
                    watcher.Answer = DialogResult.Yes
                    ' Three speed dials entered as the edit dialog flags them, and the first account removed.
                    For i As Integer = 0 To 2
                        ' Each slot gets all three addresses but only one send mode, taken from
                        ' the array by index: slot 0 is Email, slot 1 Ftp and slot 2 Smb.
                        With w.Device.DeviceData.Address.AbbrCollection(i)
                            .Name = "dial " & i
                            .SendConfiguration.AddressInfo.SendMode = {"Email", "Ftp", "Smb"}(i)
                            .SendConfiguration.AddressInfo.EmailMode.ToInfo = "d@example.com"
                            .SendConfiguration.AddressInfo.FtpServerMode.Address = "files.example.com"
                            .SendConfiguration.AddressInfo.SmbMode.Host = "files.example.com"
                            .EditFlag = CEnumDefine.EEditFlag.Add
                        End With
                    Next
                    w.SelectNode(NodeType.AuthAccountType)
                    Dim tracks = w.Find(Of ListView)("lstTrack")
                    Assert.Equal(2, tracks.Items.Count)
                    tracks.Items(0).Selected = True
                    ' Deleting a row read from the device keeps the row and marks it Delete, so
                    ' row 0 still exists for the next check.
                    w.Find(Of Button)("btnDelete_Acs").PerformClick()
                    Assert.Equal(Library.CResource.GetResource("EditMode_Delete", "", ""), tracks.Items(0).Text)
                    Assert.Contains("(Update)", NodeText(w, NodeType.AuthAccountType))

                    ' One write carries the lock time, the three dials and the account removal,
                    ' and the reads that follow check each of them on the device.
                    WriteToDevice(w, watcher)
                    Assert.Contains("FWriteConfirm", watcher.Texts)
                    Assert.False(write.Enabled)
                    Dim stored = mfp.Read()
                    Assert.Equal("300", stored.DeviceAdminSetting.PermanentSetting.Scan.ScanFunction.RealTwainDefault.PanelLockTimeOut)
                    Assert.Equal({"support"}, stored.Authentication.TrackCollection.Cast(Of CTrackInfo)().Select(Function(t) t.TrackSetting.TrackName))
                    ' Unused slots have an empty name, so counting non-empty names counts the
                    ' three new dials.
                    Assert.Equal(3, stored.Address.AbbrCollection.Cast(Of Device.Address.CAbbr)().Count(Function(a) a.Name <> ""))

                    ' As read back: counted, searchable and exportable.
                    w.SelectNode(NodeType.AddressSpeedDialType)
                    ' The label sets the stored dials against the list size: 3 of 2000 slots.
                    Assert.StartsWith("3 / 2000", w.Find(Of Label)("lblAbbrItemCount").Text)
                    Assert.True(w.FindMenu("mnuEditSearch").Enabled)
                    Assert.True(w.FindMenu("mnuFileExportAddress").Enabled)

                    ' A group and a text from the device renamed, another of each removed: alone they can be written.
                    w.SelectNode(NodeType.AddressGroupType)
                    ' The rename goes through the group's edit dialog and its txtName box. The
                    ' second group is then deleted, so after the next write only the renamed group
                    ' keeps a name.
                    Dim groups = w.Find(Of ListView)("lstGroup")
                    groups.SelectedItems.Clear()
                    groups.Items(0).Selected = True
                    EditInDialog(w, watcher, "txtName", "renamed group")
                    Assert.Equal(Library.CResource.GetResource("EditMode_Update", "", ""), groups.Items(0).Text)
                    Assert.Contains("(Update)", NodeText(w, NodeType.AddressGroupType))
                    groups.Items(0).Selected = False
                    groups.Items(1).Selected = True
                    w.Find(Of Button)("btnDelete_Acs").PerformClick()
                    w.SelectNode(NodeType.AddressTextType)
                    Dim texts = w.Find(Of ListView)("lstTitle")
                    ' Texts are edited in the txtMailInfo box. Rows 1 and 2 are the two seeded
                    ' texts, so 1 is renamed and 2 is deleted.
                    texts.SelectedItems.Clear()
                    texts.Items(1).Selected = True
                    EditInDialog(w, watcher, "txtMailInfo", "renamed text")
                    Assert.Equal(Library.CResource.GetResource("EditMode_Update", "", ""), texts.Items(1).Text)
                    texts.Items(1).Selected = False
                    texts.Items(2).Selected = True
                    w.Find(Of Button)("btnDelete_Acs").PerformClick()
                    ' A rename and a delete alone, with nothing else pending since the last write,
                    ' are enough to enable Write.
                    Assert.True(write.Enabled)
                    WriteToDevice(w, watcher)
                    stored = mfp.Read()
                    Assert.Equal({"renamed group"}, stored.Address.GroupAbbrCollection.Cast(Of Device.Address.CGroupAbbr)().Where(Function(g) g.Name <> "").Select(Function(g) g.Name))
                    Assert.Equal({"renamed text"}, stored.DeviceAdminSetting.PermanentSetting.Scan.ContentSettingList.Where(Function(t) t.Content <> "").Select(Function(t) t.Content))

                    ' A new scan group offers the e-mail, FTP and SMB dials.
                    Dim parameters As New GUI.CParameterInfo(info, w.Plugin.MessageBoxTitle, w.Plugin.DataFolderPath, w.Plugin.HelpFolderPath, w.Device)
                    ' The group dialog runs outside the window on its own parameter info, built
                    ' from the same info and plug-in paths. It is given the edited group from
                    ' DeviceData and the original group from DeviceDataB02.
                    Using group As New GUI.Setting.Address.Group.FSingleEdit(parameters, w.Device)
                        group.AbbrCollection = w.Device.DeviceData.Address.AbbrCollection.Copy()
                        group.EditGroupAbbr = w.Device.DeviceData.Address.GroupAbbrCollection(0).Copy()
                        group.OriginalGroupAbbr = w.Device.DeviceDataB02.Address.GroupAbbrCollection(0).Copy()
                        group.Show()
                        ' Checking rdoScan_Acs switches the group to Scan. DoEvents then lets
                        ' pending messages run before lstAbbr is counted.
                        DirectCast(group.Controls.Find("rdoScan_Acs", True).Single(), RadioButton).Checked = True
                        Application.DoEvents()
                        Assert.Equal(3, DirectCast(group.Controls.Find("lstAbbr", True).Single(), ListView).Items.Count)
                    End Using

                    ' Authentication-mode wizard: user authentication with accounts shows the allocation page.
                    Dim pages As New List(Of String)
                    ' Wizard is called with the wizard form. The current page is the first control
                    ' in pnlClient_No, and a page name is added only when it differs from the last
                    ' one added, so repeated calls on one page record it once.
                    watcher.Answer = DialogResult.Yes
                    watcher.Wizard = Sub(f)
                                         Dim page = f.Controls.Find("pnlClient_No", True).Single().Controls(0)
                                         If pages.LastOrDefault() <> page.GetType().Name Then pages.Add(page.GetType().Name)
                                         Dim nextButton = DirectCast(f.Controls.Find("btnNext_Acs", True).Single(), Button)
                                         ' Reaching the user-assign page is the goal, so the
                                         ' wizard is cancelled there. All clicks go through
                                         ' BeginInvoke so that the handler returns before the page
                                         ' changes.
                                         If TypeOf page Is ChangeAuthMode.ChangeAuthModeUserAssignPanel Then
                                             f.BeginInvoke(New Action(AddressOf DirectCast(f.Controls.Find("btnCancel", True).Single(), Button).PerformClick))
                                         ElseIf TypeOf page Is ChangeAuthMode.ChangeAuthModeSelectModePanel Then
                                             Dim list = DirectCast(page.Controls.Find("lstAuthTemplate", True).Single(), ListView)
                                             For Each item As ListViewItem In list.Items
                                                 ' Each item's Tag indexes the plug-in's template
                                                 ' list. Only the template whose auth and track types
                                                 ' read "Device/OnWithUserAuthentication" is left
                                                 ' selected before Next.
                                                 Dim mode = w.Plugin.Template.AuthSettingTemplateList(CInt(item.Tag)).Template
                                                 item.Selected = (mode.AuthMode.AuthType & "/" & mode.TrackMode.TrackType = "Device/OnWithUserAuthentication")
                                             Next
                                             f.BeginInvoke(New Action(AddressOf nextButton.PerformClick))
                                         ElseIf nextButton.Enabled AndAlso nextButton.Visible Then
                                             f.BeginInvoke(New Action(AddressOf nextButton.PerformClick))
                                         End If
                                     End Sub
                    w.SelectNode(NodeType.AuthRootType)
                    ' The menu click returns once the wizard has closed, so pages is complete when
                    ' it is checked.
                    w.FindMenu("mnuAuthModeChange").PerformClick()
                    Assert.Contains("ChangeAuthModeUserAssignPanel", pages)

                    ' File > Import from file all: an export of another address book can be written.
                    Dim other As CDevice = w.Device.Copy()
                    ' The export comes from a copy of the device with entries filled in slots 1
                    ' and 5 of DeviceDataB02, saved with key k1. The watcher holds the same file
                    ' name and key for the import to use.
                    For Each i In {1, 5}
                        With other.DeviceDataB02.Address.AbbrCollection(i)
                            .Name = "imported"
                            .SendConfiguration.AddressInfo.SendMode = "Email"
                            .SendConfiguration.AddressInfo.EmailMode.ToInfo = "i@example.com"
                        End With
                    Next
                    watcher.FileName = Path.Combine(env.Root, "all.dat")
                    watcher.Key = "k1"
                    Assert.True(CLocalFileConctol.ExportToFile(other, info, watcher.FileName, watcher.Key))
                    w.SelectNode(NodeType.AddressSpeedDialType)
                    w.FindMenu("mnuFileImportFromFileAll").PerformClick()
                    ' Slot 5 of the window's DeviceData holds the imported name, so the import
                    ' landed in the data that the window edits and writes.
                    Assert.Equal("imported", w.Device.DeviceData.Address.AbbrCollection(5).Name)
                    Assert.True(write.Enabled, "the import can be written")

                    ' Two new program keys, as the edit dialog flags them, are counted.
                    For i As Integer = 0 To 1
                        ' The flags are set directly on the data, as the edit dialog would set
                        ' them. The count label reads them when the program view is selected: 2 of
                        ' 400 slots.
                        w.Device.DeviceData.Address.ProgramKeyCollection(i).EditFlag = CEnumDefine.EEditFlag.Add
                    Next
                    w.SelectNode(NodeType.AddressProgramType)
                    Assert.StartsWith("2 / 400", w.Find(Of Label)("lblProgramItemCount").Text)
                End Sub)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub LimitOnAnAccountReadFromTheDevice_MarksItUpdated_AndIsWritten()
        Using env As New TestEnv()
            ' The device holds two accounts, each with a total limit of 100.
            Dim mfp = CSimulatedMfp.Connect("127.0.0.1")
            ' Both seeded accounts have the total limit on at 100, so the untouched first account
            ' must come back as 100.
            Dim seed = mfp.Read()
            AddAccounts(seed, "north", "south")
            For Each track As CTrackInfo In seed.Authentication.TrackCollection
                track.TrackSetting.TotalPrint.IsLimitOn = True
                track.TrackSetting.TotalPrint.Limit = "100"
            Next
            mfp.Write(seed)

            Dim w As New DeviceWindow(env, env.Info())
            Using watcher As New DialogWatcher(DialogResult.None), typing As New Timer With {.Interval = 50}
                Checking(w, watcher, Sub()
                    ' Edit > Setting limit > Account on the second account: its limit becomes 500.
                    AddHandler typing.Tick, Sub()
                                                ' The handler stops the timer when it first finds
                                                ' the dialog, so the limit dialog is filled and
                                                ' confirmed only once.
                                                Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.Modal AndAlso o.Visible AndAlso o.Controls.Find("cmbTotalLimit", True).Length > 0)
                                                If f Is Nothing Then Return
                                                typing.Stop()
                                                f.Controls.Find("cmbTotalLimit", True).Single().Text = "500"
                                                DirectCast(f.Controls.Find("btnOK", True).Single(), Button).PerformClick()
                                            End Sub
                    typing.Start()
                    w.SelectNode(NodeType.AuthAccountType)
                    Dim tracks = w.Find(Of ListView)("lstTrack")
                    ' Only the second account is selected, so the limit dialog acts on it alone
                    ' and the first keeps 100.
                    tracks.SelectedItems.Clear()
                    tracks.Items(1).Selected = True
                    w.FindMenu("mnuSettingLimitTrack").PerformClick()
                    Assert.Equal(Library.CResource.GetResource("EditMode_Update", "", ""), tracks.Items(1).Text)
                    Assert.Contains("(Update)", NodeText(w, NodeType.AuthAccountType))
                    Assert.True(w.Find(Of Button)("btnWrite_AcsD").Enabled)
                    WriteToDevice(w, watcher)
                    Assert.Equal({"100", "500"}, mfp.Read().Authentication.TrackCollection.Cast(Of CTrackInfo)().Select(Function(t) t.TrackSetting.TotalPrint.Limit))
                End Sub)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub NewLocalFile_TakesImportFromFile_SavedImportCountsAsSavedAfterRestart()
        Using env As New TestEnv()
            Dim info = env.Info(isLocal:=True)
            ' The local file is saved under the data folder with the plug-in's crypto key before
            ' any window opens it, and the save must report success.
            Assert.True(CLocalFileConctol.SaveLocalFile("", "", env.DataFolder & info.LocalFileName, env.Plugin(info).CryptoKey, info))
            Dim w As New DeviceWindow(env, info)
            Using watcher As New DialogWatcher(DialogResult.OK)
                Checking(w, watcher, Sub()
                    ' The watcher's FileName is the file given to the import. Each CSV has a
                    ' header row and two data rows.
                    watcher.FileName = Path.Combine(env.Root, "dials.csv")
                    File.WriteAllLines(watcher.FileName, {"name,mode,address", "north,Email,n@example.com", "south,Email,s@example.com"})
                    w.SelectNode(NodeType.AddressSpeedDialType)
                    w.FindMenu("mnuFileImportFromFile").PerformClick()
                    Assert.Equal({"north", "south"}, w.Device.DeviceData.Address.AbbrCollection.Cast(Of Device.Address.CAbbr)().Where(Function(a) a.Name <> "").Select(Function(a) a.Name))

                    watcher.FileName = Path.Combine(env.Root, "users.csv")
                    File.WriteAllLines(watcher.FileName, {"name,address,total,color,bw", "alice,a@example.com,,,", "bob,b@example.com,,,"})
                    w.SelectNode(NodeType.AuthUserType)
                    w.FindMenu("mnuFileImportFromFile").PerformClick()
                    ' Two data rows give two users, and the empty total, color and bw columns are
                    ' accepted.
                    Assert.Equal(2, w.Device.DeviceData.Authentication.UserCollection.Count)
                    ' The import marks the auth root "(Update)", so it counts as an edit that
                    ' still needs saving.
                    Assert.Contains("(Update)", NodeText(w, NodeType.AuthRootType))
                    WriteToDevice(w, watcher)
                End Sub)
            End Using

            ' Opened again, the saved file holds no unsaved edit: no mark, nothing to write, closing asks nothing.
            w = New DeviceWindow(env, info)
            ' A second window on the same info stands for the restart. With Answer set to No, a
            ' close question would have kept the window open, and the empty Texts shows that no
            ' question was asked.
            Using watcher As New DialogWatcher(DialogResult.No)
                Checking(w, watcher, Sub()
                    Assert.Equal(2, w.Device.DeviceData.Authentication.UserCollection.Count)
                    Assert.DoesNotContain("(Update)", NodeText(w, NodeType.AuthRootType))
                    Assert.False(w.Find(Of Button)("btnWrite_AcsD").Enabled)
                    w.View.Close()
                    Assert.Empty(watcher.Texts)
                End Sub)
            End Using
        End Using
    End Sub
End Class
