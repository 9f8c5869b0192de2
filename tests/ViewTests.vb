' Every node of the function tree shows its view; the counter-limit dialogs for users and tracks.
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.pluginAction.PluginImpl
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication
Imports EEditFlag = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag

''' <summary>
''' xUnit tests that open the plugin's device window and its counter-limit dialogs against a
''' TestEnv, closing each form they show in a Finally or Using block.
''' </summary>
Public Class ViewTests

    ''' <summary>
    ''' Searches the whole control tree below parent; Single throws when the name matches no control
    ''' or several, so a renamed or duplicated control fails the test instead of handing back the
    ''' wrong one.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(parent As Control, name As String) As T
        Return DirectCast(parent.Controls.Find(name, True).Single(), T)
    End Function

    <Fact>
    Public Sub EveryTreeNode_ShowsItsView()
        Using env As New TestEnv(), watcher As New DialogWatcher(DialogResult.Yes)
            Dim plugin As New CGsLpPh20Plugin(env.Info(), env.DataFolder)
            Dim action As pluginAction = plugin.CreatePluginAction()
            Dim loaded As Integer = 0
            ' OnAccess can fire more than once per load, so only events with IsEnd are counted;
            ' the test then waits for exactly one finished load.
            AddHandler action.OnAccess, Sub(s, e) If e.IsEnd Then loaded += 1
            Dim device As New Bean()
            device.SetValue("Key", "127.0.0.1")
            device.SetValue("RegistrationName", "mfp")
            device.SetValue("OpenAPI", New Bean())
            Dim appContext As New Bean()
            appContext.SetValue("pluginid", "GsLpPh20Plugin")
            ' The device bean needs a key, a registration name and an OpenAPI bean before Init
            ' runs; Init must return True before the action is cast to a Form and shown.
            action.SetTargetDevice(device)
            Assert.True(action.Init(appContext, New Bean()))
            Dim view = DirectCast(action, Form)
            view.Show()
            Try
                Assert.True(action.Execute(Nothing))
                ' Messages are pumped until the first load has ended, with 90 as PumpUntil's
                ' limit; the tree is only inspected after that.
                Assert.True(TestEnv.PumpUntil(Function() loaded = 1, 90), "the first load did not end")
                Dim tree = Find(Of TreeView)(view, "treFunc")
                Dim panel = Find(Of Panel)(view, "pnlView")
                tree.ExpandAll()
                Dim nodes = DeviceWindow.AllNodes(tree.Nodes).ToList()
                ' Requiring more than 40 nodes catches a tree that was only partly filled when the
                ' loop starts.
                Assert.True(nodes.Count > 40, "the tree has only " & nodes.Count & " nodes")
                Dim failed As New List(Of String)
                For Each node In nodes
                    ' Assigning the node that is already selected does not raise AfterSelect in
                    ' WinForms, so the selection is cleared first and every node, including the
                    ' one selected after loading, runs the handler.
                    If tree.SelectedNode Is node Then tree.SelectedNode = Nothing
                    tree.SelectedNode = node
                    ' DoEvents lets the selection handler and any posted messages finish before
                    ' the panel and cursor are checked.
                    Application.DoEvents()
                    ' A fault in AfterSelect leaves the panel empty and shows its message.
                    If panel.Controls.Count <> 1 OrElse Not TypeOf panel.Controls(0) Is GUI.MdiChild.AbstractMfpView _
                        OrElse Not panel.Controls(0).Visible OrElse view.Cursor IsNot Cursors.Default Then failed.Add(node.Tag.ToString())
                Next
                ' Failures are collected by node Tag, so one run reports every node whose view did
                ' not appear rather than stopping at the first.
                Assert.Empty(failed)
                ' Any message box raised while moving through the nodes is recorded by the watcher
                ' and fails the test here.
                Assert.Empty(watcher.Texts)
            Finally
                view.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TcpSocketOff_AsciiModeRow_ShowsItsStoredOnSettingAndPort()
        Using env As New TestEnv(), watcher As New DialogWatcher()
            ' The simulated device is seeded directly: Read returns its settings, they are edited,
            ' and Write stores them, so the window loads TCP socket off with ASCII mode on at port
            ' 9101.
            Dim mfp = DRADEVIO.bt.psa.v2.SdkLib.CSimulatedMfp.Connect("127.0.0.1")
            Dim seed = mfp.Read()
            With seed.DeviceAdminSetting.NetworkSetting.TcpSocket
                .IsEnable = False
                .IsAsciiMode = True
                .AsciiModePortNo = "9101"
            End With
            mfp.Write(seed)
            Dim w As New DeviceWindow(env, env.Info())
            Try
                ' The check reads the fifth row's third column and only requires the text to end
                ' with the stored port, which is shown even though TCP socket is off.
                w.SelectNode(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTcpSocketType)
                ' The row greys out with TCP socket off, but still shows the ASCII mode as stored.
                Assert.EndsWith("=9101", w.Find(Of ListView)("lstSetting").Items(4).SubItems(2).Text)
            Finally
                w.View.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CounterLimit_RefusesOutOfRangeLimit_AddsValidOneToCounterUpToMaximum()
        Using env As New TestEnv(), watcher As New DialogWatcher()
            Dim info = env.Info()
            Dim plugin = env.Plugin(info)
            TestEnv.InitDefinitions()
            Dim device As New CDevice
            Dim parameters As New GUI.CParameterInfo(info, plugin.MessageBoxTitle, plugin.DataFolderPath, plugin.HelpFolderPath, device)
            ' The same checks run for the user dialog and the track dialog, each with a fresh
            ' setting object.
            For Each forUsers In {True, False}
                Dim setting As New CResultCounterLimitSetting With {.SelectedItemCount = 2, .DataCount = 3,
                    .Target = CResultCounterLimitSetting.TargetType.SelectedItem}
                Dim max As Integer
                Using dialog As Form = If(forUsers, CType(New GUI.Setting.Authentication.User.FCounterLimit(parameters, device, setting), Form),
                                                    New GUI.Setting.Authentication.Track.FCounterLimit(parameters, device, setting))
                    dialog.Show()
                    ' The maximum comes from a label such as "(1-99999)": Trim drops the brackets,
                    ' and the part after the dash is parsed.
                    max = Integer.Parse(Find(Of Label)(dialog, "lblLimitTotalMaxLength").Text.Trim("("c, ")"c).Split("-"c)(1))
                    Assert.True(max >= 9999, "maximum " & max)
                    ' The total limit check box is turned on so the value in cmbTotalLimit is
                    ' validated when OK is clicked.
                    Find(Of CheckBox)(dialog, "chkLimitTotal_Acs").Checked = True
                    Dim combo = Find(Of ComboBox)(dialog, "cmbTotalLimit")
                    ' Clearing the recorded texts leaves only the messages raised by the four
                    ' wrong inputs for the comparison below.
                    watcher.Texts.Clear()
                    ' max + 1 is formed as a Long so it cannot overflow; each refused value leaves
                    ' DialogResult at None, so the dialog stays open for the next try.
                    For Each wrong In {(max + 1L).ToString(), "0", "-5", "abc"}
                        combo.Text = wrong
                        Find(Of Button)(dialog, "btnOK").PerformClick()
                        Assert.Equal(DialogResult.None, dialog.DialogResult)
                    Next
                    ' Order matters: max + 1 and 0 both give the limit-over message, -5 the minus
                    ' message, and abc the non-numeric message.
                    Assert.Equal({"Message_Limit_Over", "Message_Limit_Over", "Message_CannotInputMinus", "Message_NoNumeric"}.Select(Function(k) Library.CResource.GetResource(k)), watcher.Texts)
                    combo.Text = "500"
                    Find(Of Button)(dialog, "btnOK").PerformClick()
                    Assert.Equal(DialogResult.OK, dialog.DialogResult)
                End Using
                Assert.Equal(500, setting.SettingValueTotal)
                ' After a valid OK the setting holds 500 as the total and adds it to each counter
                ' rather than replacing it.
                Assert.Equal(CResultCounterLimitSetting.CalculationMethodType.AddCounterValue, setting.CalculationMethod)

                ' Limit on with counter 300, limit on near the maximum, limit off: only those that are on change.
                Dim limits As New List(Of CTotalPrint)
                ' Each entry is a counter value and a LimitOn flag; the user or track gets that
                ' counter and flag before the setting is applied to it.
                For Each entry In {({"300", "true"}), ({(max - 100).ToString(), "true"}), ({"300", "false"})}
                    Dim counter As New CCounter With {.CounterType = "Total", .Count = entry(0)}
                    If forUsers Then
                        Dim user As New CUserInfo With {.EditFlag = EEditFlag.Non}
                        user.AuthUserSetting.TotalPrint.LimitOn = entry(1)
                        user.AuthCounter.TotalCounterList.Add(counter)
                        setting.UpdateLimitSettingUser(user)
                        limits.Add(user.AuthUserSetting.TotalPrint)
                        ' For users, EditFlag turns to Update exactly when the limit was on; the
                        ' track branch does not check EditFlag.
                        Assert.Equal(entry(1) = "true", user.EditFlag = EEditFlag.Update)
                    Else
                        Dim track As New CTrackInfo With {.EditFlag = EEditFlag.Non}
                        track.TrackSetting.TotalPrint.LimitOn = entry(1)
                        track.TrackCounter.TotalCounterList.Add(counter)
                        setting.UpdateLimitSettingTrack(track)
                        limits.Add(track.TrackSetting.TotalPrint)
                    End If
                Next
                ' 300 + 500 gives 800; (max - 100) + 500 is above the maximum, so it is capped at
                ' max; the entry with the limit off keeps 0.
                Assert.Equal({"800", max.ToString(), "0"}, limits.Select(Function(l) l.Limit))
                Assert.Equal({True, True, False}, limits.Select(Function(l) l.IsLimitOn))
            Next
        End Using
    End Sub
End Class
