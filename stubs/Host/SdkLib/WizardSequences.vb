' Stand-in for the device SDK's wizard sequences (DRADEVIO.bt.psa.v2.SdkLib.ComSequence): writing a new
' authentication mode or counter division to the simulated MFP or to the local file, and the super
' restore that writes a backup taken before such a change back to the device. Each runs on the
' wizard's thread, raises NextProgress and ends with TaskEnd.
Imports DRADEVIO.bt.psa.v2.Backup
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement

Namespace DRADEVIO.bt.psa.v2.SdkLib.ComSequence

    ''' <summary>
    ''' Writes the authentication (and, with WithBoxes, the boxes) of Device.DeviceData. Afterwards Device
    ''' holds the state before the write in DeviceDataB01 and the state after it in DeviceDataB02.
    ''' </summary>
    Public MustInherit Class CWizardSequence
        Inherits CSdkSequence
        Implements IComExecutable

        Protected m_CryptoKey As String

        Protected Sub New(ByVal device As CDevice, ByVal logFolder As String, ByVal dataFolder As String, ByVal cryptoKey As String)
            MyBase.New(logFolder, dataFolder)
            Me.Device = device
            m_CryptoKey = cryptoKey
            ' The path of the log the base sequence writes, which the wizard's "Show log" opens.
            LogFileName = System.IO.Path.Combine(If(logFolder, ""), "sdk.log")
        End Sub

        Public Event NextProgress(ByVal percent As Double) Implements IComExecutable.NextProgress
        Public Event PauseProgress(ByVal status As Boolean) Implements IComExecutable.PauseProgress
        Public Event TaskEnd() Implements IComExecutable.TaskEnd
        Public Property Device As CDevice Implements IComExecutable.Device
        Public Property DeviceManagementInfo As CDeviceManagementInfo Implements IComExecutable.DeviceManagementInfo
        Public Property ExecuteResult As Boolean Implements IComExecutable.ExecuteResult
        Public Property LogFileName As String Implements IComExecutable.LogFileName

        Public Sub Execute() Implements IComExecutable.Execute
            Try
                RaiseEvent NextProgress(10)
                ExecuteResult = Run()
                RaiseEvent NextProgress(100)
            Catch ex As Exception
                ExecuteResult = False
            Finally
                myLogger.Write(Me.GetType().Name & If(ExecuteResult, " ended", " failed"))
                DisConnect()
                RaiseEvent TaskEnd()
            End Try
        End Sub

        Protected MustOverride Function Run() As Boolean

        Protected Sub Progress(ByVal percent As Double)
            RaiseEvent NextProgress(percent)
        End Sub
        Protected Overridable ReadOnly Property WithBoxes As Boolean = True
        Protected Overridable ReadOnly Property FunctionType As CBackupConst.EFunctionType = CBackupConst.EFunctionType.ChangeMode

        ''' <summary>The written parts of Device.DeviceData put into target (as the device keeps them).</summary>
        Protected Sub ApplyTo(ByVal target As CDeviceData)
            Dim written As CDeviceData = Device.DeviceData.Copy()
            target.Authentication = written.Authentication
            If WithBoxes Then target.DeviceBox = written.DeviceBox
            SettleEdits(target)
        End Sub

        Protected Sub SetResult(ByVal before As CDeviceData, ByVal after As CDeviceData)
            Dim result As CDevice = Device.Copy()
            result.DeviceDataB01 = before
            result.DeviceDataB02 = after
            Device = result
        End Sub

        ''' <summary>Same steps on the device: a super-restore backup of the state before, the write, then the backup is no longer needed.</summary>
        Protected Function RunOnDevice() As Boolean
            If Not Open(DeviceManagementInfo) Then Return False
            Dim before As CDeviceData = ReadDevice()
            If before Is Nothing Then Return False
            RaiseEvent NextProgress(30)
            Dim restore As CSuperRestoreInfo = DeviceManagementInfo.SuperRestoreInfo
            Dim backupDevice As CDevice = Device.Copy()
            backupDevice.DeviceDataB02 = before.Copy()
            Dim container As CCommonBackupContainer = CBackupDataFactory.CreateBackupContainer(DeviceManagementInfo.ToBackupDeviceManagementInfo(), backupDevice)
            container.FileHeader.FunctionType = FunctionType
            restore.FileName = "superrestore-" & Now.ToString("yyyyMMddHHmmss") & ".bak"
            restore.Enable = CBackupDataFactory.SaveWithCryptoTo(container, m_DataFolder & "\" & restore.FileName, m_CryptoKey)
            Dim after As CDeviceData = before.Copy()
            ApplyTo(after)
            RaiseEvent NextProgress(60)
            If Not WriteDevice(after) Then Return False
            restore.Enable = False
            SetResult(before, after)
            Return True
        End Function

        ''' <summary>Same steps on the local file (data folder + LocalFileName).</summary>
        Protected Function RunOnLocalFile() As Boolean
            Dim path As String = m_DataFolder + DeviceManagementInfo.LocalFileName
            Dim container As CCommonBackupContainer = CBackupDataFactory.LoadFromFileWithCrypto(path, m_CryptoKey)
            If container Is Nothing Then Return Fail(ESDKLIBERROR.SdkFailedLoadFromDevice, SDK_ERR.ACCESS_FAILED)
            Dim fileDevice As CDevice = container.MfpDataList(0).IntegratedMfpData.Device
            Dim before As CDeviceData = fileDevice.DeviceDataB02.Copy()
            RaiseEvent NextProgress(50)
            ApplyTo(fileDevice.DeviceDataB02)
            fileDevice.DeviceData = fileDevice.DeviceDataB02.Copy()
            fileDevice.DeviceDataB01 = fileDevice.DeviceDataB02.Copy()
            If Not CBackupDataFactory.SaveWithCryptoTo(container, path, m_CryptoKey) Then Return Fail(ESDKLIBERROR.SdkFailedWriteToDevice, SDK_ERR.ACCESS_FAILED)
            SetResult(before, fileDevice.DeviceDataB02.Copy())
            Return True
        End Function
    End Class

    Public Class CChangeAuthModeWriteSequence
        Inherits CWizardSequence
        Public Sub New(ByVal device As CDevice, ByVal logFolder As String, ByVal dataFolder As String, ByVal cryptoKey As String)
            MyBase.New(device, logFolder, dataFolder, cryptoKey)
        End Sub
        Protected Overrides Function Run() As Boolean
            Return RunOnDevice()
        End Function
    End Class

    Public Class CChangeAuthModeWriteLocal
        Inherits CWizardSequence
        Public Sub New(ByVal device As CDevice, ByVal logFolder As String, ByVal dataFolder As String, ByVal cryptoKey As String)
            MyBase.New(device, logFolder, dataFolder, cryptoKey)
        End Sub
        Protected Overrides Function Run() As Boolean
            Return RunOnLocalFile()
        End Function
    End Class

    ''' <summary>The counter division changes the authentication data only.</summary>
    Public Class CChangeCounterWriteSequence
        Inherits CWizardSequence
        Public Sub New(ByVal device As CDevice, ByVal logFolder As String, ByVal dataFolder As String, ByVal cryptoKey As String)
            MyBase.New(device, logFolder, dataFolder, cryptoKey)
        End Sub
        Protected Overrides ReadOnly Property WithBoxes As Boolean = False
        Protected Overrides ReadOnly Property FunctionType As CBackupConst.EFunctionType = CBackupConst.EFunctionType.ChangeCounter
        Protected Overrides Function Run() As Boolean
            Return RunOnDevice()
        End Function
    End Class

    Public Class CChangeCounterWriteLocal
        Inherits CWizardSequence
        Public Sub New(ByVal device As CDevice, ByVal logFolder As String, ByVal dataFolder As String, ByVal cryptoKey As String)
            MyBase.New(device, logFolder, dataFolder, cryptoKey)
        End Sub
        Protected Overrides ReadOnly Property WithBoxes As Boolean = False
        Protected Overrides Function Run() As Boolean
            Return RunOnLocalFile()
        End Function
    End Class

    ''' <summary>Writes the authentication and boxes of a super-restore backup (Device.DeviceDataB02) back to the device and switches super restore off.</summary>
    Public Class CSuperRestoreSequence
        Inherits CWizardSequence
        Public Sub New(ByVal logFolder As String, ByVal logFileName As String, ByVal dataFolder As String)
            MyBase.New(Nothing, logFolder, dataFolder, "")
            Me.LogFileName = System.IO.Path.Combine(If(logFolder, ""), logFileName)
            myLogger = New Logger.CFileLogger(logFolder, logFileName)
        End Sub
        Protected Overrides Function Run() As Boolean
            If Not Open(DeviceManagementInfo) Then Return False
            Dim stored As CDeviceData = ReadDevice()
            If stored Is Nothing Then Return False
            Progress(50)
            stored.Authentication = Device.DeviceDataB02.Authentication.Copy()
            stored.DeviceBox = Device.DeviceDataB02.DeviceBox.Copy()
            If Not WriteDevice(stored) Then Return False
            DeviceManagementInfo.SuperRestoreInfo.Enable = False
            Return True
        End Function
    End Class
End Namespace
