' Test helper: the device window as the host opens it (SetTargetDevice, Init, Execute), with the events it reports.
Imports System.Reflection
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.pluginAction.PluginImpl
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement

''' <summary>The device window as the host opens it, with the events it reports.</summary>
Friend Class DeviceWindow
    Public Plugin As CGsLpPh20Plugin
    Public View As Form
    ''' <summary>The launcher's host window the view is opened in; Nothing for the view shown on its own.</summary>
    Public Host As Launcher.FHostWindow
    Public ReadOnly AccessEnds As New List(Of String)
    Public ReadOnly Locks As New List(Of Boolean)
    Public Exited As Boolean

    Public Sub New(env As TestEnv, info As CDeviceManagementInfo, Optional inHostWindow As Boolean = False)
        Plugin = New CGsLpPh20Plugin(info, env.DataFolder)
        Dim action As pluginAction = Plugin.CreatePluginAction()
        Assert.NotNull(action)
        AddHandler action.OnAccess, Sub(s, e) If e.IsEnd Then AccessEnds.Add(e.AccessInfo.GetValueAsString("Status"))
        AddHandler action.OnDeviceInfoEditLock, Sub(s, e) Locks.Add(e.IsRelease)
        AddHandler action.OnExit, Sub(s, e) Exited = True
        Dim device As New Bean()
        device.SetValue("Key", info.HostAddress)
        device.SetValue("RegistrationName", info.RegisterName)
        device.SetValue("OpenAPI", New Bean())
        Dim appContext As New Bean()
        appContext.SetValue("pluginid", "GsLpPh20Plugin")
        action.SetTargetDevice(device)
        Assert.True(action.Init(appContext, New Bean()))
        View = DirectCast(action, Form)
        If inHostWindow Then
            Host = New Launcher.FHostWindow()
            Host.Show()
            Assert.True(Host.Open(action))
        Else
            View.Show()
            Assert.True(action.Execute(Nothing))
        End If
        Assert.True(TestEnv.PumpUntil(Function() AccessEnds.Count = 1, 90), "the first load did not end")
    End Sub

    Public Function Find(Of T As Control)(name As String) As T
        Return DirectCast(View.Controls.Find(name, True).Single(), T)
    End Function

    Public Shared Function AllNodes(nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Return nodes.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(AllNodes(n.Nodes)))
    End Function

    ''' <summary>Selects the function tree's node of the type, as a click on it does.</summary>
    Public Sub SelectNode(type As CGsLpPh20PluginTypes.FunctionTreeNodeType)
        Dim tree = Find(Of TreeView)("treFunc")
        tree.SelectedNode = AllNodes(tree.Nodes).First(Function(n) n.Tag.Equals(type))
        Application.DoEvents()
    End Sub

    ''' <summary>The menu item in the view's own menu strip, or in the host window's, where it merged.</summary>
    Public Function FindMenu(name As String) As ToolStripItem
        Dim all As Func(Of ToolStripItemCollection, IEnumerable(Of ToolStripItem)) = Function(items) items.Cast(Of ToolStripItem)().SelectMany(Function(i) {i}.Concat(If(TypeOf i Is ToolStripMenuItem, all(DirectCast(i, ToolStripMenuItem).DropDownItems), {})))
        Return all(If(Host Is Nothing, Find(Of MenuStrip)("mnuMain"), Host.MainMenuStrip).Items).Single(Function(i) i.Name = name)
    End Function

    ''' <summary>The settings the window works on (what its views show and edit).</summary>
    Public ReadOnly Property Device As CDevice
        Get
            Return DirectCast(GetType(FDeviceView).GetField("m_DeviceInfo", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(View), CDevice)
        End Get
    End Property
End Class
