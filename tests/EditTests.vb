' The rules of the plug-in's own edit code (paste, defaults, links, search, counters, list columns).
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.SdkLib
Imports EEditFlag = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag

''' <summary>
''' Checks the plug-in's edit rules, mostly by calling its shared methods and dialogs on objects
''' built inside each test, and partly through a device window over the simulated device. The
''' assertions trace worked numbers: which slots a paste fills, how many slots remain, and which
''' flag each entry ends with. Tests that go through the window or a modal dialog drive it from a 50
''' ms timer. The timer finds the open modal form, fills its fields and clicks OK through
''' BeginInvoke, so a click's own modal loop starts only after the tick returns.
''' </summary>
Public Class EditTests

    ''' <summary>
    ''' Setting is the default flag, and callers pass other flags to see how each one is treated.
    ''' </summary>
    Private Shared Function NewUser(name As String, Optional flag As EEditFlag = EEditFlag.Setting) As CUserInfo
        Dim user As New CUserInfo With {.EditFlag = flag}
        user.AuthUserSetting.UserName = name
        Return user
    End Function

    <Fact>
    Public Sub AbbrPaste_TakesOnlyFreeSlotsFromStartRow_AndDropsWhatDoesNotFit()
        ' Six slots are numbered 1 to 6. Only the fifth, at index 4, is flagged Setting and taken;
        ' the others are None and free.
        Dim target As New Address.CAbbrCollection
        For i As Integer = 1 To 6
            target.Add(New Address.CAbbr With {.AbbrNo = i.ToString(), .EditFlag = If(i = 5, EEditFlag.Setting, EEditFlag.None)})
        Next
        Dim copied As New Address.CAbbrCollection
        For Each name As String In {"a", "b", "c"}
            ' All three copies carry slot number 99, so the assertions show that pasting renumbers
            ' each copy to the slot it lands in.
            copied.Add(New Address.CAbbr With {.AbbrNo = "99", .Name = name, .EditFlag = EEditFlag.Setting})
        Next

        ' Start row 3 is slot 4. a goes to index 3, index 4 is taken and skipped, b goes to index
        ' 5, and c finds no free slot, so the count is 2 and c is dropped.
        Assert.Equal(2, CAbbr.AddressAbbr(copied, target, 3))
        Assert.Equal({"", "", "", "a", "", "b"}, target.Select(Function(a) a.Name))
        Assert.Equal("4", target(3).AbbrNo)
        Assert.Equal("6", target(5).AbbrNo)
        Assert.Equal(EEditFlag.Add, target(5).EditFlag)
        ' The list is full from the start row on: nothing more is pasted.
        Assert.Equal(0, CAbbr.AddressAbbr(copied, target, 3))
    End Sub

    <Fact>
    Public Sub UserPaste_SkipsDuplicates_ClearsPasswordForServerAuth_KeepsOnlyKnownTrack_ZeroesLimitsOff()
        Dim device As New CDevice
        With device.DeviceData.Authentication
            .AuthSetting.AuthMode.AuthType = "Server"
            .AuthSetting.TrackMode.TrackType = "OnWithUserAuthentication"
            .UserCollection.Add(NewUser("alice"))
            Dim track As New CTrackInfo With {.EditFlag = EEditFlag.Setting}
            track.TrackSetting.TrackName = "sales"
            .TrackCollection.Add(track)
        End With
        Dim copied As New CUserInfoCollection
        copied.Add(NewUser("alice"))
        ' bob names the existing account sales and carol names an unknown one. Both have a
        ' password, the total limit off at 500 and the black-and-white limit on at 300.
        For Each pair In {({"bob", "sales"}), ({"carol", "unknown"})}
            Dim copy = NewUser(pair(0))
            With copy.AuthUserSetting
                .Password = "pw"
                .TrackName = pair(1)
                .TotalPrint.IsLimitOn = False
                .TotalPrint.Limit = "500"
                .BwPrint.IsLimitOn = True
                .BwPrint.Limit = "300"
            End With
            copied.Add(copy)
        Next

        ' alice already exists and is skipped, which leaves bob and carol. Server authentication
        ' clears both passwords, carol's unknown track name becomes empty, and the limit that is
        ' off is reset to 0 while the one that is on keeps 300.
        Dim pasted = CUser.GetPasteEnableData(New CDeviceManagementInfo, copied, device, New CDeviceManagementInfo)
        Assert.Equal({"bob", "carol"}, pasted.Cast(Of CUserInfo)().Select(Function(u) u.AuthUserSetting.UserName))
        Assert.All(pasted.Cast(Of CUserInfo)(), Sub(u) Assert.Equal("", u.AuthUserSetting.Password))
        Assert.Equal("sales", pasted(0).AuthUserSetting.TrackName)
        Assert.Equal("", pasted(1).AuthUserSetting.TrackName)
        Assert.Equal("0", pasted(0).AuthUserSetting.TotalPrint.Limit)
        Assert.Equal("300", pasted(0).AuthUserSetting.BwPrint.Limit)
    End Sub

    <Fact>
    Public Sub TrackSlots_FollowAuthenticationAndTrackModes()
        Dim auth As New CAuthentication
        auth.AuthCapability.MaxEntry = "1000"
        auth.AuthSetting.AuthMode.AssignedAuthUser = "200"
        ' Each row holds the auth type, the track type and the expected slot count. Without a
        ' track type the count is 0. With one it is MaxEntry, less AssignedAuthUser under Device
        ' authentication: 1000 - 200 = 800.
        For Each modes In {({"None", "None", 0}), ({"None", "Name", 1000}), ({"Device", "None", 0}), ({"Device", "Name", 800})}
            auth.AuthSetting.AuthMode.AuthType = CStr(modes(0))
            auth.AuthSetting.TrackMode.TrackType = CStr(modes(1))
            Assert.Equal(CInt(modes(2)), CTrack.GetMaxCount(auth))
        Next
        ' Entries and entries in error both take slots.
        auth.TrackCollection.Add(New CTrackInfo With {.EditFlag = EEditFlag.Setting})
        ' With Device and Name left over from the loop, 800 slots less these two entries gives
        ' 798.
        auth.TrackCollection.Add(New CTrackInfo With {.EditFlag = EEditFlag.Error})
        Assert.Equal(798, CTrack.GetEmptyCount(auth))
    End Sub

    <Fact>
    Public Sub GroupLosingItsLastSpeedDial_IsDeleted_AndItsProgramKeyRemoved()
        ' Group 1 holds dials 7 and 8 and group 2 holds only dial 7, so removing dial 7 empties
        ' group 2 alone.
        Dim groups As New Address.CGroupAbbrCollection
        groups.Add(New Address.CGroupAbbr With {.GroupAbbrNo = "1", .Name = "two", .EditFlag = EEditFlag.Setting})
        groups(0).AbbrNoList.AddRange({"7", "8"})
        groups.Add(New Address.CGroupAbbr With {.GroupAbbrNo = "2", .Name = "one", .EditFlag = EEditFlag.Setting})
        groups(1).AbbrNoList.Add("7")
        Dim keys As New Address.CProgramKeyCollection
        ' A key before it that names no group does not hide the link.
        keys.Add(New Address.CProgramKey With {.KeyNo = "1", .Name = "no group", .EditFlag = EEditFlag.Setting})
        keys(0).SendConfiguration.AddressInfo.SendMode = "GroupAbbr"
        keys.Add(New Address.CProgramKey With {.KeyNo = "2", .Name = "to group 2", .EditFlag = EEditFlag.Setting})
        keys(1).SendConfiguration.AddressInfo.SendMode = "GroupAbbr"
        keys(1).SendConfiguration.AddressInfo.GroupAbbrNo = "2"

        ' The search passes over key 1, which has GroupAbbr mode but no group number, and finds
        ' key 2, which points at group 2.
        Assert.True(CProgramKey.IsFoundLinkGroupAbbrData(keys, "2"))
        ' "007" matches the stored "7" despite the leading zeros.
        Assert.True(CGroupAbbr.IsFoundLinkAbbrData(groups, "007"))
        ' Removal leaves group 1 holding only 8 and flagged Edit, and deletes the emptied group 2.
        ' Through the keys passed in, it also resets key 2, which named group 2, while key 1 keeps
        ' Setting.
        CGroupAbbr.RemoveAbbrData(groups, "007", keys)

        Assert.Equal({"8"}, groups(0).AbbrNoList.Cast(Of String)())
        Assert.Equal(EEditFlag.Edit, groups(0).EditFlag)
        Assert.Equal(EEditFlag.Delete, groups(1).EditFlag)
        Assert.Equal("", groups(1).Name)
        Assert.Equal(EEditFlag.Setting, keys(0).EditFlag)
        Assert.Equal(EEditFlag.RemoveOrdersBy1stImport, keys(1).EditFlag)
        Assert.Equal("", keys(1).Name)
        Assert.False(CGroupAbbr.IsFoundLinkAbbrData(groups, "7"))
    End Sub

    <Fact>
    Public Sub CounterClear_MarksOnlyEntries_AndFlagsUneditedOnesUpdated()
        Dim setting As New CResultCounterLimitSetting
        ' Non, Add and Delete each take a different path through UpdateCounterClearSettingUser.
        Dim users = {NewUser("a", EEditFlag.Non), NewUser("b", EEditFlag.Add), NewUser("c", EEditFlag.Delete)}
        For Each u In users
            setting.UpdateCounterClearSettingUser(u)
        Next
        ' A deleted user gets no counter clear. Non becomes Update so the user counts as edited,
        ' while Add stays Add.
        Assert.Equal({True, True, False}, users.Select(Function(u) u.IsExecuteCounterClear))
        Assert.Equal(New EEditFlag() {EEditFlag.Update, EEditFlag.Add, EEditFlag.Delete}, users.Select(Function(u) u.EditFlag).ToArray())
    End Sub

    <Fact>
    Public Sub ListColumnSetting_MovesAndHidesColumns_WithinBounds_FirstColumnFixed()
        ' Header titles are read late-bound through Object.
        Dim columns = CUser.CreateListColumns()
        Dim titles = columns.Cast(Of Object)().Select(Function(c) CStr(c.HeaderTitle)).ToList()
        Using dialog As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Common.FListColumnSetting(columns, "")
            dialog.Show()
            Dim list = DirectCast(dialog.Controls.Find("clbListColumn", True).Single(), ListBox)
            Dim click = Sub(name As String) DirectCast(dialog.Controls.Find(name, True).Single(), Button).PerformClick()
            ' The first column is fixed and left out of the list, so item i stands for titles(i +
            ' 1).
            Assert.Equal(titles.Count - 1, list.Items.Count)
            ' Item 1 is titles(2). Up moves it to the top and Unset hides it. A second Up at the
            ' top changes nothing, and Down on the last item changes nothing either, so both
            ' bounds hold.
            list.SelectedIndex = 1
            click("btnUp")
            click("btnUnset")
            click("btnUp")
            list.SelectedIndex = list.Items.Count - 1
            click("btnDown")
            click("btnOK")
            Assert.Equal(DialogResult.OK, dialog.DialogResult)
            Dim result = dialog.ListColumnCollection.Cast(Of Object)().ToList()
            ' The result is titles 0, 2 and 1, then the rest unchanged, with titles(2) hidden and
            ' titles(1) still visible.
            Assert.Equal({titles(0), titles(2), titles(1)}.Concat(titles.Skip(3)), result.Select(Function(c) CStr(c.HeaderTitle)))
            Assert.False(CBool(result(1).ColumnVisible))
            Assert.True(CBool(result(2).ColumnVisible))
        End Using
    End Sub

    <Fact>
    Public Sub ProgramKeyDelete_KeepsNumberAndGroup_ResetsToTheGroupsDefaults()
        ' The two keys differ in group and flag: scan has Setting and e-mail PDF settings, while
        ' fax has Updated.
        Dim scan As New Address.CProgramKey With {.KeyNo = "7", .Name = "to sales", .EditFlag = EEditFlag.Setting}
        scan.SendConfiguration.SendGroup = "Scan"
        scan.SendConfiguration.AddressInfo.SendMode = "Email"
        scan.ScanConfiguration.FileFormat = "Pdf"
        Dim fax As New Address.CProgramKey With {.KeyNo = "8", .Name = "fax", .EditFlag = EEditFlag.Updated}
        fax.SendConfiguration.SendGroup = "Fax"

        CProgramKey.DeleteProgramKey(scan)
        CProgramKey.DeleteProgramKey(fax)

        ' Deleting keeps the number and group and clears the name. A Setting key becomes
        ' RemoveOrdersBy1stImport while an Updated one becomes Removed, and each is reset to its
        ' group's defaults: Tiff and TextPhoto for Scan, Fine and Text for Fax.
        Assert.Equal({"7", "", "Scan", "RemoveOrdersBy1stImport"}, {scan.KeyNo, scan.Name, scan.SendConfiguration.SendGroup, scan.EditFlag.ToString()})
        Assert.NotEqual("Email", scan.SendConfiguration.AddressInfo.SendMode)
        Assert.Equal({"Tiff", "TextPhoto"}, {scan.ScanConfiguration.FileFormat, scan.ScanConfiguration.OriginalImage.Type})
        Assert.Equal({"8", "Fax", "Removed"}, {fax.KeyNo, fax.SendConfiguration.SendGroup, fax.EditFlag.ToString()})
        Assert.Equal({"Fine", "Text"}, {fax.ScanConfiguration.Resolution.Type, fax.ScanConfiguration.OriginalImage.Type})

        ' Set default keeps the key's name.
        fax.Name = "fax 2"
        ' Fax was reset on delete, so this checks that the name survives a reset to defaults.
        CProgramKey.SettingDefault(fax)
        Assert.Equal("fax 2", fax.Name)
    End Sub

    <Fact>
    Public Sub Search_FindsNextMatchIgnoringCase_WrapsAround_ReportsNoMatch()
        ' The list sits on a form that is shown, and the watcher collects message texts so the
        ' not-found message can be checked.
        Using owner As New Form With {.Size = New Size(400, 300)}, list As New ListView With {.View = View.Details, .Dock = DockStyle.Fill, .Parent = owner}, watcher As New DialogWatcher()
            list.Columns.Add("state", 60)
            list.Columns.Add("name", 150)
            For Each name In {"Sales", "Admin", "sales team"}
                list.Items.Add(New ListViewItem({"", name}))
            Next
            owner.Show()
            ' The dialog searches column 1, the name column, for SALES.
            Using dialog As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Common.FFindKeyWord("title", "", list, 1, -1, "SALES")
                dialog.Show()
                Dim find = DirectCast(dialog.Controls.Find("btnFind_AcsD", True).Single(), Button)
                ' The search starts after the focused row.
                list.Items(1).Focused = True
                Dim found As New List(Of Integer)
                ' From focused row 1, the first match is "sales team" at row 2. The next wraps
                ' round to "Sales" at row 0, and the third comes back to row 2, with case ignored
                ' throughout.
                For i As Integer = 1 To 3
                    find.PerformClick()
                    found.Add(list.SelectedIndices(0))
                Next
                Assert.Equal({2, 0, 2}, found)
                Assert.Empty(watcher.Texts)
                dialog.FindWord = "zzz"
                find.PerformClick()
                ' A word with no match shows exactly one not-found message and leaves the
                ' selection on row 2.
                Assert.Equal({DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library.CResource.GetResource("Message_FindKeyWordNotFound")}, watcher.Texts)
                Assert.Equal(2, list.SelectedIndices(0))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub TrackAndUserAdd_InTheWindow_RefuseLongNameAndWeakPassword_AreWrittenToDevice()
        Using env As New TestEnv()
            ' A device with users and accounts, where passwords must follow the rule.
            Dim mfp = CSimulatedMfp.Connect("127.0.0.1")
            ' Device authentication with account tracking and the password rule switched on is
            ' stored before the window reads it.
            Dim seed = mfp.Read()
            seed.Authentication.AuthSetting.AuthMode.AuthType = "Device"
            seed.Authentication.AuthSetting.TrackMode.TrackType = "OnWithUserAuthentication"
            seed.DeviceAdminSetting.PermanentSetting.Security.IsPasswordAgreement = True
            mfp.Write(seed)
            Dim w As New DeviceWindow(env, env.Info())
            ' What the user types into each edit dialog in turn before pressing OK: first a refused entry, then a good one.
            Dim entries As New Queue(Of String())({({"txtTrackName", New String("S"c, 20)}), ({"txtTrackName", "Sales", "txtPassword", "sales123"}),
                                                   ({"txtName", "alice", "txtPassword", "abc"}), ({"txtName", "alice", "txtPassword", "alice123"})})
            ' Each array alternates a field name with the text typed into that field's txtData
            ' box. The 20-character account name and the password abc are the entries that get
            ' refused.
            Dim messages As New List(Of String)
            ' waiting holds the form last filled and confirmed. It is skipped on later ticks until
            ' a message box shows, so a dialog is not filled twice while its OK is pending.
            Dim waiting As Form = Nothing
            Using answer As New Timer With {.Interval = 50}
                AddHandler answer.Tick, Sub()
                                            For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal AndAlso o.Visible AndAlso o IsNot waiting).ToList()
                                                Dim text = DialogWatcher.MessageText(f)
                                                ' A form with message text is a message box. Its
                                                ' text is recorded, it is answered OK, and waiting
                                                ' is cleared so the refused edit dialog under it
                                                ' takes the next entry on a later tick.
                                                If text IsNot Nothing Then
                                                    messages.Add(text)
                                                    f.DialogResult = DialogResult.OK
                                                    waiting = Nothing
                                                    Exit For
                                                End If
                                                waiting = f
                                                If f.GetType().Name = "FEdit" Then
                                                    Dim entry = entries.Dequeue()
                                                    For i As Integer = 0 To entry.Length - 1 Step 2
                                                        f.Controls.Find(entry(i), True).Single().Controls.Find("txtData", True).OfType(Of TextBox)().Single().Text = entry(i + 1)
                                                    Next
                                                ElseIf f.GetType().Name = "FList" Then
                                                    ' FList gets its first template row selected before
                                                    ' OK. Any other modal form is answered OK at once.
                                                    DirectCast(f.Controls.Find("lstAuthTemplate", True).Single(), ListView).Items(0).Selected = True
                                                Else
                                                    f.DialogResult = DialogResult.OK
                                                    Continue For
                                                End If
                                                ' OK is clicked through BeginInvoke, so a message
                                                ' box raised by it opens after the tick returns.
                                                f.BeginInvoke(New Action(AddressOf DirectCast(f.Controls.Find("btnOK", True).Single(), Button).PerformClick))
                                            Next
                                        End Sub
                answer.Start()
                Try
                    For Each node In {CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthAccountType, CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthUserType}
                        w.SelectNode(node)
                        ' Add opens the edit dialog modally, so each click returns only once the
                        ' timer's entries for it have gone through.
                        w.Find(Of Button)("btnAdd_AcsD").PerformClick()
                    Next
                    ' All four entries are used, and exactly two messages appear in order: the
                    ' over-long account name, then the password that breaks the rule.
                    Assert.Empty(entries)
                    Assert.Equal({"ValidateError_OverLength", "Error_PasswordAgreement"}.Select(Function(k) Library.CResource.GetResource(k)), messages)
                    Assert.Equal({"Sales"}, w.Device.DeviceData.Authentication.TrackCollection.Cast(Of CTrackInfo)().Select(Function(t) t.TrackSetting.TrackName))
                    Assert.Equal({"alice"}, w.Device.DeviceData.Authentication.UserCollection.Cast(Of CUserInfo)().Select(Function(u) u.AuthUserSetting.UserName))

                    w.Find(Of Button)("btnWrite_AcsD").PerformClick()
                    Assert.True(TestEnv.PumpUntil(Function() w.AccessEnds.Count = 2, 90), "the write did not end")
                    ' Index 1 is the second access end, the one the write produced.
                    Assert.Equal("0", w.AccessEnds(1))
                Finally
                    w.View.Close()
                End Try
            End Using
            ' Read after the window has closed, the device holds only the accepted account and the
            ' accepted user, each with its password.
            With mfp.Read().Authentication
                Assert.Equal({"Sales/sales123"}, .TrackCollection.Cast(Of CTrackInfo)().Select(Function(t) t.TrackSetting.TrackName & "/" & t.TrackSetting.TrackPassword))
                Assert.Equal({"alice/alice123"}, .UserCollection.Cast(Of CUserInfo)().Select(Function(u) u.AuthUserSetting.UserName & "/" & u.AuthUserSetting.Password))
            End With
        End Using
    End Sub

    <Fact>
    Public Sub TrackAndUserPaste_InTheWindow_FillTheLastFreeSlotAndNoMore()
        Using env As New TestEnv()
            ' Four slots, two of them for users: one user and one account leave one free slot each.
            Dim mfp = CSimulatedMfp.Connect("127.0.0.1")
            ' The seeded account and user are the ones that take one slot each.
            Dim seed = mfp.Read()
            With seed.Authentication
                .AuthSetting.AuthMode.AuthType = "Device"
                .AuthSetting.TrackMode.TrackType = "OnWithUserAuthentication"
                .AuthCapability.MaxEntry = "4"
                .AuthSetting.AuthMode.AssignedAuthUser = "2"
                .UserCollection.Add(NewUser("alice"))
                .TrackCollection.Add(New CTrackInfo With {.EditFlag = EEditFlag.Setting})
                .TrackCollection(0).TrackSetting.TrackName = "Sales"
            End With
            mfp.Write(seed)
            Dim w As New DeviceWindow(env, env.Info())
            Using watcher As New DialogWatcher(DialogResult.No)
                Try
                    ' The clipboard methods are members of FDeviceView, so the view is cast to
                    ' reach them.
                    Dim view = DirectCast(w.View, GUI.Main.FDeviceView)
                    Dim tracks As New CTrackInfoCollection
                    Dim users As New CUserInfoCollection
                    For Each name In {"bob", "carol"}
                        tracks.Add(New CTrackInfo With {.EditFlag = EEditFlag.Setting})
                        tracks(tracks.Count - 1).TrackSetting.TrackName = name
                        users.Add(NewUser(name))
                    Next
                    ' Two of each are copied but each list has one free slot, so only bob goes in
                    ' and carol is dropped with no message, as the empty Texts shows.
                    view.ClipBoardCopyTrack(tracks)
                    w.SelectNode(CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthAccountType)
                    w.FindMenu("mnuEditPaste").PerformClick()
                    view.ClipBoardCopyUser(users)
                    w.SelectNode(CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthUserType)
                    w.FindMenu("mnuEditPaste").PerformClick()
                    Assert.Empty(watcher.Texts)
                    Assert.Equal({"Sales", "bob"}, w.Device.DeviceData.Authentication.TrackCollection.Cast(Of CTrackInfo)().Select(Function(t) t.TrackSetting.TrackName))
                    Assert.Equal({"alice", "bob"}, w.Device.DeviceData.Authentication.UserCollection.Cast(Of CUserInfo)().Select(Function(u) u.AuthUserSetting.UserName))
                Finally
                    w.View.Close()
                End Try
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub EmailSmtp_SendingOnAndNewServer_IsWritten_AndOpensAgainWithItsValues()
        Using env As New TestEnv(), watcher As New DialogWatcher()
            For Each pass In {1, 2}
                ' The second window is the restart: the view opens again from what the device stored.
                Dim w As New DeviceWindow(env, env.Info())
                ' One env and one watcher serve both passes.
                Try
                    w.SelectNode(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailSmtpType)
                    ' part takes the last control found under the field name in the view, then the
                    ' named control inside it.
                    Dim part = Function(field As String, name As String) w.View.Controls.Find(field, True).Last().Controls.Find(name, True)
                    Dim sending = part("ctlMailSendEnable", "chkData_Acs").OfType(Of CheckBox)().Single()
                    Dim server = part("ctlMailSendServerAddress", "txtData").OfType(Of TextBox)().Single()
                    If pass = 2 Then
                        Assert.True(sending.Checked)
                        Assert.Equal("smtp.example.com", server.Text)
                        Assert.Equal("Off", part("ctlMailSendAuthSetting", "cmbAuthenticationType").OfType(Of ComboBox)().Single().SelectedValue)
                        ' Exit For ends the loop after the checks, and the Finally still closes
                        ' the second window.
                        Exit For
                    End If
                    sending.Checked = True
                    server.Text = "smtp.example.com"
                    w.Find(Of Button)("btnWrite_AcsD").PerformClick()
                    Assert.True(TestEnv.PumpUntil(Function() w.AccessEnds.Count = 2, 90), "the write did not end")
                    Assert.Equal("0", w.AccessEnds(1))
                    ' The authentication type, not touched in the view, is stored as Off, and the
                    ' second pass finds it shown as Off.
                    Assert.Equal("Off", CSimulatedMfp.Connect("127.0.0.1").Read().DeviceAdminSetting.NetworkSetting.MailSend.Authentication.Type)
                Finally
                    w.View.Close()
                End Try
            Next
        End Using
    End Sub

    <Fact>
    Public Sub KeyDialog_MismatchedConfirmation_StaysOpenForReentry()
        ' EnableConfirm turns on the confirmation box. The dialog runs through ShowDialog, so all
        ' typing comes from the timer.
        Using dialog As New GUI.Main.FileIO.FInputCryptoKey("") With {.EnableConfirm = True}, typing As New Timer With {.Interval = 50}
            ' The first confirmation, secret2, does not match secret1 and is refused; the second
            ' one matches.
            Dim confirmations As New Queue(Of String)({"secret2", "secret1"})
            Dim messages As New List(Of String)
            Dim waiting As Boolean = False
            AddHandler typing.Tick, Sub()
                                        ' Any other modal form is the error message. Its text is
                                        ' recorded, it is answered OK, and waiting is cleared so
                                        ' the key dialog is filled again.
                                        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(o) o IsNot dialog AndAlso o.Modal AndAlso o.Visible).ToList()
                                            messages.Add(DialogWatcher.MessageText(f))
                                            f.DialogResult = DialogResult.OK
                                            waiting = False
                                        Next
                                        ' Nothing is typed while an OK is pending or after the
                                        ' dialog has closed.
                                        If waiting OrElse Not dialog.Visible Then Return
                                        dialog.Controls.Find("txtPassword", True).Single().Text = "secret1"
                                        dialog.Controls.Find("txtPasswordConfirm", True).Single().Text = confirmations.Dequeue()
                                        waiting = True
                                        dialog.BeginInvoke(New Action(AddressOf DirectCast(dialog.Controls.Find("btnOK", True).Single(), Button).PerformClick))
                                    End Sub
            typing.Start()
            Assert.Equal(DialogResult.OK, dialog.ShowDialog())
            Assert.Equal({Library.CResource.GetResource("GUI.Main.FileIO.FInputCryptoKey.PasswordError")}, messages)
            ' Only the password error was shown, and the key kept is the matching secret1.
            Assert.Equal("secret1", dialog.Key)
        End Using
    End Sub
End Class
