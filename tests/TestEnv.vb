' Test helpers: a fresh simulated printer and data folder per test, the device's management info as
' the host registers it, a window pump and a watcher that answers the plug-in's message boxes.
Imports System.IO
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.CEnumDefine
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement

' The plug-in keeps shared state (Define.Validater, the definition files, the clipboard), so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Class TestEnv
    Implements IDisposable

    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "gslp-test-" & Guid.NewGuid().ToString("N"))
    ''' <summary>Ends with a separator, as the host passes it.</summary>
    Public ReadOnly DataFolder As String = Path.Combine(Root, "data") & Path.DirectorySeparatorChar

    Public Sub New()
        Environment.SetEnvironmentVariable("MFP_DEVICE_FOLDER", Path.Combine(Root, "devices"))
        Dim shipped As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data")
        For Each source As String In Directory.GetFiles(shipped, "*", SearchOption.AllDirectories)
            Dim target As String = DataFolder & source.Substring(shipped.Length + 1)
            Directory.CreateDirectory(Path.GetDirectoryName(target))
            File.Copy(source, target)
        Next
    End Sub

    ''' <summary>The registered device (this machine) with every function to be loaded and written.</summary>
    Public Function Info(Optional password As String = "admin", Optional isLocal As Boolean = False) As CDeviceManagementInfo
        Dim result As New CDeviceManagementInfo With {.GroupName = "Tests", .RegisterName = "mfp", .HostAddress = "127.0.0.1",
            .IsLocalFileManagement = isLocal, .LocalFileName = "local-127.0.0.1.dat"}
        result.AdminInfo.Password = password
        result.AdminInfo.SavePassword = True
        For Each kind As EFunction In [Enum].GetValues(GetType(EFunction)).Cast(Of EFunction)().Distinct().OrderBy(Function(f) f)
            result.LoadConfigList.Add(New CLoadConfig With {.FunctionKind = kind, .CanOperate = True, .DoLoad = True, .DoWrite = True, .LoadOption = ELoadOption.FromDevice})
        Next
        Return result
    End Function

    ''' <summary>The plug-in for the device with its definitions read, as CreatePluginAction and the first load set them up.</summary>
    Public Function Plugin(info As CDeviceManagementInfo) As CGsLpPh20Plugin
        Dim result As New CGsLpPh20Plugin(info, DataFolder)
        Define.Validater.Init(result.DataFolderPath, info.MarketArea, info.IsLocalFileManagement, info.HostAddress)
        Return result
    End Function

    ''' <summary>Reads every setting definition, as the device view does after the first load.</summary>
    Public Shared Sub InitDefinitions()
        For Each init In GetType(Define.Validater).GetMethods().Where(Function(m) m.Name.StartsWith("Init") AndAlso m.GetParameters().Length = 0)
            init.Invoke(Nothing, Nothing)
        Next
    End Sub

    Public Sub SetDevicePassword(password As String)
        Dim folder As String = Path.Combine(Root, "devices", "127.0.0.1")
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "admin-password.txt"), password)
    End Sub

    ''' <summary>Pumps the window messages until the condition holds or the time is up; returns the condition.</summary>
    Public Shared Function PumpUntil(condition As Func(Of Boolean), seconds As Integer) As Boolean
        Dim limit As Date = Now.AddSeconds(seconds)
        Do Until condition() OrElse Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Windows the test left open or dropped are disposed and finalized now, while the display is still open:
        ' Mono's finalizer fails on them once the display has gone at the end of the run, and the runner then ends
        ' without its totals.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Try
            Directory.Delete(Root, True)
        Catch ex As IOException
        End Try
    End Sub
End Class

''' <summary>Answers every modal dialog the plug-in opens on this thread and keeps its text: a file dialog gets
''' FileName, the key dialog gets Key, any other dialog (message boxes) is closed with the given answer.</summary>
Friend Class DialogWatcher
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Public Property FileName As String
    Public Property Key As String
    ''' <summary>Called on every tick for an open wizard (a modal form that stays open over several steps).</summary>
    Public Property Wizard As Action(Of Form)
    Public Property Answer As DialogResult
    Private ReadOnly m_Handled As New HashSet(Of Form)
    Private WithEvents m_Timer As New Timer With {.Interval = 50}

    Public Sub New(Optional answer As DialogResult = DialogResult.OK)
        Me.Answer = answer
        m_Timer.Start()
    End Sub

    Private Shared Function Field(target As Object, name As String) As Object
        Return target.GetType().BaseType.GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(target)
    End Function

    ''' <summary>The text of a message box (kept in a field of its own form); Nothing for any other form.</summary>
    Public Shared Function MessageText(f As Form) As String
        Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(text Is Nothing, Nothing, CStr(text.GetValue(f)))
    End Function

    Private Sub Tick(sender As Object, e As EventArgs) Handles m_Timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Wizard IsNot Nothing AndAlso f.GetType().Name = "FWizardMain" Then
                ' Its steps are driven only while no message box of its own is open.
                If f.Visible AndAlso Not Application.OpenForms.Cast(Of Form)().Any(Function(o) o IsNot f AndAlso o.Modal AndAlso o.Visible) Then Wizard.Invoke(f)
                Continue For
            End If
            If Not f.Modal OrElse Not f.Visible OrElse Not m_Handled.Add(f) Then Continue For
            Texts.Add(f.GetType().Name)
            If f.GetType().Name = "DialogForm" Then
                ' Mono's file dialog form: type the name and press Save/Open as a user does.
                Dim dialog = f.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                DirectCast(Field(dialog, "fileNameComboBox"), ComboBox).Text = FileName
                DirectCast(Field(dialog, "openSaveButton"), Button).PerformClick()
            ElseIf TypeOf f Is DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main.FileIO.FInputCryptoKey Then
                For Each box In {"txtPassword", "txtPasswordConfirm"}
                    f.Controls.Find(box, True).Single().Text = Key
                Next
                DirectCast(f.Controls.Find("btnOK", True).Single(), Button).PerformClick()
            Else
                Dim text = MessageText(f)
                If text IsNot Nothing Then Texts(Texts.Count - 1) = text
                f.DialogResult = Answer
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Timer.Dispose()
    End Sub
End Class
