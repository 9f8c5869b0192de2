' Checks a destination device before a bulk copy and saves its fetched settings into the local
' encrypted data file. Execute loads the cached device from the data folder and calls
' LoadDeviceInfo. LoadDeviceInfo connects and, after a password mismatch, re-prompts for
' communication settings. It then logs in and reads the admin data, plus the authentication,
' address book and box data that the load configuration asks for. Its Finally logs out,
' disconnects, closes the logger and turns LastError into ErrorCode, and Execute turns the same
' LastError into the device's FaultStatus. DeviceManagementInfo must be set before Execute, and
' progress and completion are reported through the IExecutableTask events.
Imports System.Windows.Forms
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Converter
Imports DRADEVIO.bt.psa.v2.DeviceImportLib
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.CEnumDefine
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.SdkLib
Imports DRADEVIO.bt.psa.v2.SdkLib.ComSequence
Imports DRADEVIO.bt.psa.v2.SdkLib.Gui

Namespace MainControl


#Region "書き込みタスククラス"

    ''' <summary>
    ''' Runs as an IExecutableTask on top of the CSdkSequence communication base; m_targetDevice
    ''' receives what is read from the device, while m_ResultDevice is the merged copy handed back
    ''' through Device and DeviceDataList.
    ''' </summary>
    Public Class CBulkCopyDestinationConfirmTask
        Inherits CSdkSequence
        Implements IExecutableTask

#Region "Event Delegate"


#End Region

        ''' <summary>
        ''' Replaces any logger the base constructor left open with a file logger named by
        ''' logFileName in the base's log folder, so this task logs to its own file; the key is kept
        ''' for reading and writing the encrypted local data file.
        ''' </summary>
        Public Sub New(ByVal _LogFolder As String, ByVal logFileName As String, _DataFolder As String, ByVal _CryptoKey As String)
            MyBase.New(_LogFolder, _DataFolder)
            Me.m_CryptoKey = _CryptoKey
            If myLogger IsNot Nothing Then
                myLogger.Close()
                myLogger = Nothing
            End If
            Me.m_LogFileName = logFileName
            myLogger = New SdkLib.Logger.CFileLogger(Me.m_LogFolder, Me.m_LogFileName)
        End Sub

#Region "実行する処理が記述される部分"
        Private m_CryptoKey As String
        ''' <summary>
        ''' Set from LoadDeviceInfo's return in Execute and forced to False when Execute catches an
        ''' exception; exposed through ExecuteResult.
        ''' </summary>
        Private m_ExecuteResult As Boolean
        ''' <summary>
        ''' Owner of the communication-settings dialog; progressSuspend and progressResume disable
        ''' and re-enable it, so it must be set before a password-mismatch retry can prompt.
        ''' </summary>
        Private m_Parent As Form

        Public Event OnProgress(ByVal percentage As Integer)

        ''' <summary>
        ''' バルクコピー時用のデバイス情報確認処理
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Execute() Implements IExecutableTask.Execute
            ' Reset to Success on each run; LoadDeviceInfo's Finally overwrites it whenever
            ' LastError is not NON, and the Catch below sets Others.
            m_ErrorCode = IExecutableTask.EErrorCode.Success
            Try
                Application.DoEvents()
                RaiseEvent NextProgress(10)
                'デバイス情報取得
                Me.m_targetDevice = CLocalFileConctol.LoadLocalFile(Me.m_DataFolder, Me.m_DeviceManagementInfo, Me.m_CryptoKey)
                If Me.m_targetDevice Is Nothing Then
                    Me.m_targetDevice = New CDevice
                End If
                ' m_ResultDevice starts as a snapshot of the cached data, so sections that are not
                ' re-read from the device keep their cached values in the file written below.
                Me.m_ResultDevice = Me.m_targetDevice.Copy
                Me.m_LastError = ESDKLIBERROR.NON

                Me.m_ExecuteResult = LoadDeviceInfo()
                '処理自体は成功しているときはここまで来る
                If Me.m_ExecuteResult Then
                    ' Admin settings are always taken from the fresh read; authentication and
                    ' address book are copied only when their load configuration says
                    ' LoadFromDevice, otherwise the cached sections stay.
                    Me.m_ResultDevice.DeviceDataB02.DeviceAdminSetting = Me.m_targetDevice.DeviceDataB02.DeviceAdminSetting.Copy
                    If isLoadFromDevice(Me.m_DeviceManagementInfo, EFunction.AuthDevice) Then
                        Me.m_ResultDevice.DeviceDataB02.Authentication = Me.m_targetDevice.DeviceDataB02.Authentication.Copy
                    End If

                    If isLoadFromDevice(Me.m_DeviceManagementInfo, EFunction.AddressBook) Then
                        Me.m_ResultDevice.DeviceDataB02.Address = Me.m_targetDevice.DeviceDataB02.Address.Copy
                    End If
                    ' After the section copies, DeviceData is replaced by a copy of the whole
                    ' fresh DeviceDataB02, and the merged result is written back to the local
                    ' file.
                    Me.m_ResultDevice.DeviceData = Me.m_targetDevice.DeviceDataB02.Copy
                    CLocalFileConctol.WriteToLocalFile(Me.m_ResultDevice, Me.m_DeviceManagementInfo, Me.m_DataFolder, Me.m_CryptoKey, False)
                Else
                    ' Any LastError not listed here is reported as OtherError, unless NoHddError
                    ' was already set.
                    Select Case Me.m_LastError
                        ' Maps the LastError left by LoadDeviceInfo onto the fault status reported
                        ' for the device; a cancelled settings dialog (ComSequenceCancel) has no
                        ' case of its own and becomes OtherError.
                        Case ESDKLIBERROR.ComSequenceAdminAuth
                            Me.m_DeviceManagementInfo.FaultStatus = CDeviceManagementInfo.EFaultStatus.AuthError
                        Case ESDKLIBERROR.ComSequenceFormatError
                            Me.m_DeviceManagementInfo.FaultStatus = CDeviceManagementInfo.EFaultStatus.PrivilegeError
                        Case ESDKLIBERROR.ComSequencConnectError
                            Me.m_DeviceManagementInfo.FaultStatus = CDeviceManagementInfo.EFaultStatus.CommunicationError
                        Case ESDKLIBERROR.ComSequencLoginError
                            Me.m_DeviceManagementInfo.FaultStatus = CDeviceManagementInfo.EFaultStatus.LoginError
                        Case Else
                            If Me.m_DeviceManagementInfo.FaultStatus <> CDeviceManagementInfo.EFaultStatus.NoHddError Then
                                Me.m_DeviceManagementInfo.FaultStatus = CDeviceManagementInfo.EFaultStatus.OtherError
                            End If
                    End Select
                End If
            Catch ex As Exception

                ' Any exception here, including one from the local file write, marks the run
                ' failed with ErrorCode Others; FaultStatus is not changed on this path.
                Me.m_ExecuteResult = False
                m_ErrorCode = IExecutableTask.EErrorCode.Others
            Finally
                Try
                    ' Runs on both success and failure; the inner Try keeps a failing progress
                    ' handler or the half-second pause from preventing TaskEnd from being raised.
                    RaiseEvent PauseProgress(False)
                    System.Threading.Thread.Sleep(500)
                Catch ex As Exception
                End Try
                RaiseEvent TaskEnd()
            End Try


        End Sub

        ''' <summary>
        ''' Returns True only when every configured read succeeds; on False the cause is left in
        ''' LastError, and also in FaultStatus for a missing hard disk or wrong auth mode. An
        ''' exception also yields False, because the Catch sets no return value and a Boolean
        ''' function returns False by default.
        ''' </summary>
        Public Function LoadDeviceInfo() As Boolean
            MyBase.LastError = ESDKLIBERROR.NON
            MyBase.LastSdkError = CSdkSequence.SDK_ERR.SUCCESS

            If Me.m_targetDevice Is Nothing Then
                Me.m_targetDevice = New CDevice()
            End If

            Try
                RaiseEvent NextProgress(30)

                ' After a failed connection, only a password mismatch gets a second chance: the
                ' user edits the settings in a modal dialog and the connection is tried exactly
                ' once more with the edited info; any other connect error, or a second failure,
                ' ends with ComSequencConnectError.
                If Connect(Me.m_DeviceManagementInfo) = False Then
                    'リトライ
                    ' コネクションエラーの場合の再処理
                    GetLastOpenApiError()
                    If Not LastOapError_ErrorDetails.Equals(COapError.PasswordMismatch) Then
                        MyBase.LastError = ESDKLIBERROR.ComSequencConnectError
                        Return False
                    End If
                    If LastOapError_ErrorDetails.Equals(COapError.PasswordMismatch) Then
                        Using oFCSettting As New FCommunicationSetting()
                        oFCSettting.DeviceManagementInfoData = Me.m_DeviceManagementInfo
                        ' ダイアログを表示するためProgressを一時停止する

                        progressSuspend()
                        If oFCSettting.ShowDialog(Me.m_Parent) = DialogResult.Cancel Then
                            ' Progressを再開する
                            progressResume()

                            MyBase.LastError = ESDKLIBERROR.ComSequenceCancel
                            Return False
                        End If
                        ' Progressを再開する
                        progressResume()

                        'リトライしない場合(リトライ回数以上エラー発生）
                        Me.m_DeviceManagementInfo = oFCSettting.DeviceManagementInfoData
                        If Connect(Me.m_DeviceManagementInfo) = False Then
                            MyBase.LastError = ESDKLIBERROR.ComSequencConnectError
                            Return False
                        End If
                        End Using


                    End If
                End If

                ' The device's SSL certificate is fetched only when SSL is on, and before login.
                If Me.m_DeviceManagementInfo.OpenApiInfo.SSLOn Then
                    Dim isValidate As Boolean = GetDevSSLCertificate()
                End If

                If Login(Me.m_DeviceManagementInfo) = False Then
                    'リトライしない場合(リトライ回数以上エラー発生）
                    MyBase.LastError = ESDKLIBERROR.ComSequencLoginError
                    Return False
                End If

                ' AFTER_LOGIN_WAIT is in milliseconds and zero skips the pause; the same wait is
                ' applied before logout and before disconnect in the Finally.
                If Me.AFTER_LOGIN_WAIT <> 0 Then
                    Threading.Thread.Sleep(Me.AFTER_LOGIN_WAIT)
                End If

                '基本情報取得
                GetWsdlInf()
                If GetAdminDataCommon() = False Then
                    Return False
                End If

                ' When the converted HDD flag is False the device is marked NoHddError, which
                ' Execute keeps instead of reporting OtherError; the Finally maps this LastError
                ' to ErrorCode Others.
                If Convert.ToBoolean(Me.m_targetDevice.DeviceDataB02.DeviceAdminSetting.DeviceDetailInfo.LoadingOption.Hdd.Installed) = False Then
                    Me.m_DeviceManagementInfo.FaultStatus = CDeviceManagementInfo.EFaultStatus.NoHddError
                    MyBase.LastError = ESDKLIBERROR.SdkFailedLoadFromDevice
                    Return False
                End If

                RaiseEvent NextProgress(60)
                ' Authentication data is read only when its load config has DoLoad set and
                ' LoadFromDevice, the same test isLoadFromDevice(info, AuthDevice) makes.
                Dim authDevice As CLoadConfig = Me.m_DeviceManagementInfo.LoadConfigList.ItemByFunction(EFunction.AuthDevice)
                If authDevice.DoLoad AndAlso authDevice.LoadOption = ELoadOption.LoadFromDevice Then
                    'ローカルユーザー認証情報取得
                    If Not GetAuthData() Then
                        MyBase.LastError = ESDKLIBERROR.SdkFailedLoadFromDevice
                        Return False
                    End If

                    ' A simple authentication mode other than CardAuth fails with AuthError and
                    ' ComSequenceAdminAuth, which the Finally turns into ErrorCode
                    ' InvalidAuthority.
                    If Me.m_targetDevice.DeviceDataB02.Authentication.AuthSetting.SimpleAuthenticateMode <> DataObject.Device.UserAuth.CAuthSetting.EAuthModeSimple.CardAuth Then
                        MyBase.LastError = ESDKLIBERROR.ComSequenceAdminAuth
                        Me.m_DeviceManagementInfo.FaultStatus = CDeviceManagementInfo.EFaultStatus.AuthError
                        Return False
                    End If

                End If

                RaiseEvent NextProgress(80)
                Dim addressBook As CLoadConfig = Me.m_DeviceManagementInfo.LoadConfigList.ItemByFunction(EFunction.AddressBook)
                If addressBook.DoLoad AndAlso addressBook.LoadOption = ELoadOption.LoadFromDevice Then
                    'アドレス帳データ情報取得
                    If Not GetAddressData() Then
                        Return False
                    End If
                End If

                RaiseEvent NextProgress(95)
                If Me.m_DeviceManagementInfo.IsLoadFunction(EFunction.AddressBook) OrElse Me.m_DeviceManagementInfo.IsLoadFunction(EFunction.AuthDevice) Then
                    ' Box data is read when either the address book or authentication is a load
                    ' function, sized by the user box maximum taken from the admin data.
                    If Not GetBoxData(Convert.ToInt32(Me.m_targetDevice.DeviceDataB02.DeviceBox.BoxConfigurationInfo.BoxConfiguration.User.MaxNumberOfBox)) Then
                        Return False
                    End If
                End If

                Return True
            Catch ex As Exception
                MyBase.LastError = ESDKLIBERROR.SdkFailedLoadFromDevice
            Finally
                Try
                    RaiseEvent NextProgress(98)
                    ' ErrorCode is translated only when an error was recorded, and success leaves
                    ' the value Execute set. For example, ComSequenceAdminAuth gives
                    ' InvalidAuthority, while ComSequenceCancel or SdkFailedLoadFromDevice give
                    ' Others.
                    If LastError = ESDKLIBERROR.NON Then
                    Else
                        GetLastOpenApiError()
                        Select Case LastError
                            Case ESDKLIBERROR.ComSequencConnectError
                                m_ErrorCode = IExecutableTask.EErrorCode.ConextionError
                            Case ESDKLIBERROR.ComSequencLoginError
                                m_ErrorCode = IExecutableTask.EErrorCode.LoginError
                            Case ESDKLIBERROR.ComSequenceAdminAuth
                                m_ErrorCode = IExecutableTask.EErrorCode.InvalidAuthority
                            Case Else
                                m_ErrorCode = IExecutableTask.EErrorCode.Others
                        End Select
                    End If
                    If Me.AFTER_LOGIN_WAIT <> 0 Then
                        Threading.Thread.Sleep(Me.AFTER_LOGIN_WAIT)
                    End If
                    ' Logout and disconnect run on every exit path, including early Returns and
                    ' exceptions, each preceded by the configured wait.
                    Me.Logout()
                    If Me.AFTER_LOGIN_WAIT <> 0 Then
                        Threading.Thread.Sleep(Me.AFTER_LOGIN_WAIT)
                    End If
                    Me.DisConnect()
                    ' The task's file logger is closed at the end of every load; a failure to
                    ' close is ignored so the sdk reference is still cleared.
                    Try
                        If Not myLogger Is Nothing Then
                            myLogger.Close()
                        End If
                    Catch ex As Exception

                    End Try

                    m_sdk = Nothing
                Catch exFinally As Exception

                End Try
            End Try
        End Function

        ''' <summary>
        ''' True when any of Panel, AuthDevice or AddressBook is configured to load from the device,
        ''' tested in that order.
        ''' </summary>
        Private Function isLoadFromDevice(_DeviceManagementInfo As CDeviceManagementInfo) As Boolean
            If isLoadFromDevice(_DeviceManagementInfo, EFunction.Panel) Then
                Return True
            End If
            If isLoadFromDevice(_DeviceManagementInfo, EFunction.AuthDevice) Then
                Return True
            End If
            If isLoadFromDevice(_DeviceManagementInfo, EFunction.AddressBook) Then
                Return True
            End If
            Return False
        End Function


        ''' <summary>
        ''' True only when the function's load config has DoLoad set and LoadOption LoadFromDevice;
        ''' Execute uses it to decide which sections of the fresh read replace the cached ones.
        ''' </summary>
        Private Function isLoadFromDevice(_DeviceManagementInfo As CDeviceManagementInfo, _Function As EFunction) As Boolean
            Dim oLoadConfig As CLoadConfig = _DeviceManagementInfo.LoadConfigList.ItemByFunction(_Function)
            If oLoadConfig.DoLoad AndAlso oLoadConfig.LoadOption = ELoadOption.LoadFromDevice Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' PauseProgress(False) pauses and PauseProgress(True) resumes, as this pair and its
        ''' partner below use them; m_Parent must not be Nothing here.
        ''' </summary>
        Private Sub progressSuspend()
            RaiseEvent PauseProgress(False)
            m_Parent.Enabled = False
        End Sub

        Private Sub progressResume()
            m_Parent.Enabled = True
            RaiseEvent PauseProgress(True)
        End Sub

#End Region

#Region "IExecutableTaskの実装"
        Private m_ResultDevice As CDevice
        ''' <summary>
        ''' Holds the merged device after Execute; before that it is Nothing unless a caller assigns
        ''' it.
        ''' </summary>
        Public Property Device() As CDevice Implements IExecutableTask.Device
            Get
                Return Me.m_ResultDevice
            End Get
            Set(ByVal Value As CDevice)
                Me.m_ResultDevice = Value
            End Set
        End Property

        Public ReadOnly Property ExecuteResult As Boolean Implements IExecutableTask.ExecuteResult
            Get
                Return Me.m_ExecuteResult
            End Get
        End Property
        Public Property Parent As Form Implements IExecutableTask.Parent
            Get
                Return Me.m_Parent
            End Get
            Set(Value As Form)
                Me.m_Parent = Value

            End Set
        End Property

        Public Event PauseProgress(ByVal status As Boolean) Implements IExecutableTask.PauseProgress
        Public Event TaskEnd() Implements IExecutableTask.TaskEnd


        Private m_DeviceManagementInfo As CDeviceManagementInfo
        Public Property DeviceManagementInfo As CDeviceManagementInfo Implements IExecutableTask.DeviceManagementInfo
            Get
                Return Me.m_DeviceManagementInfo
            End Get
            Set(Value As CDeviceManagementInfo)
                Me.m_DeviceManagementInfo = Value
            End Set
        End Property
        Public Event NextProgress(ByVal percent As Double) Implements IExecutableTask.NextProgress

        Private m_LogFileName As String
        Public Property LogFileName() As String Implements IExecutableTask.LogFileName
            Get
                Return Me.m_LogFileName
            End Get
            Set(ByVal Value As String)
                Me.m_LogFileName = Value
            End Set
        End Property

        Private m_ErrorCode As IExecutableTask.EErrorCode
        Public Property ErrorCode() As IExecutableTask.EErrorCode Implements IExecutableTask.ErrorCode
            Get
                Return Me.m_ErrorCode
            End Get
            Set(ByVal Value As IExecutableTask.EErrorCode)
                Me.m_ErrorCode = Value
            End Set
        End Property

        Private m_DeviceDataList As IDevice()
        ''' <summary>
        ''' 情報を取得したデバイス群の取得
        ''' </summary>
        ''' <remarks></remarks>
        Public Property DeviceDataList() As IDevice() Implements IExecutableTask.DeviceDataList
            Get
                Me.m_DeviceDataList = {Me.m_ResultDevice}
                Return Me.m_DeviceDataList
            End Get
            Set(ByVal Value As IDevice())
                Me.m_DeviceDataList = Value
            End Set
        End Property

        ''' <summary>
        ''' Searches the array last assigned or last read through DeviceDataList for an exact key
        ''' match; returns Nothing when no device has that key.
        ''' </summary>
        Public Function GetDevice(key As String) As IDevice
            For Each retDevice As IDevice In m_DeviceDataList

                If retDevice.Key.Equals(key) Then
                    Return retDevice
                End If
            Next
            Return Nothing
        End Function
#End Region

    End Class

#End Region
End Namespace
