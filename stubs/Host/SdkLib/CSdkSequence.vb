' Stand-in for the device SDK's communication sequences (DRADEVIO.bt.psa.v2.SdkLib.ComSequence): the base
' sequence (connect, log in, read and write a device's settings, error codes) over the simulated MFP,
' and the interface of the sequences the wizards run on a thread with progress events.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement

Namespace DRADEVIO.bt.psa.v2.SdkLib

    ''' <summary>Error details of the device's OpenAPI login.</summary>
    Public Class COapError
        Public Const PasswordMismatch As String = "PasswordMismatch"
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.SdkLib.Logger
    ''' <summary>Appends the sequence's steps to a log file in the log folder (none without a folder).</summary>
    Public Class CFileLogger
        Private ReadOnly m_Path As String

        Public Sub New(ByVal logFolder As String, ByVal logFileName As String)
            If Not String.IsNullOrEmpty(logFolder) Then m_Path = System.IO.Path.Combine(logFolder, If(String.IsNullOrEmpty(logFileName), "sdk.log", logFileName))
        End Sub

        Public Sub Write(ByVal message As String)
            If m_Path Is Nothing Then Return
            Try
                System.IO.File.AppendAllText(m_Path, Now.ToString("s") & " " & message & Environment.NewLine)
            Catch ex As Exception
            End Try
        End Sub

        Public Sub Close()
        End Sub
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.SdkLib.ComSequence

    ''' <summary>A sequence a wizard runs on its own thread; it raises NextProgress (0-100) and ends with TaskEnd.</summary>
    Public Interface IComExecutable
        Event NextProgress(ByVal percent As Double)
        Event PauseProgress(ByVal status As Boolean)
        Event TaskEnd()
        Sub Execute()
        Property Device As CDevice
        Property DeviceManagementInfo As CDeviceManagementInfo
        ReadOnly Property ExecuteResult As Boolean
        ReadOnly Property LogFileName As String
    End Interface

    Public Class CSdkSequence

        Public Enum ESDKLIBERROR
            None = 0
            NON = 0
            ERROR_NONE = 0
            WORNING_LOAD
            UserCancel
            ComSequenceCancel
            ComSequencConnectError
            ComSequencLoginError
            ComSequenceAdminAuth
            ComSequenceFormatError
            SdkFailedLoadFromDevice
            SdkFailedWriteToDevice
            DeviceLockError
            RevisionConflict
            DataConflictError
        End Enum

        ''' <summary>The SDK's own numeric result of the last device call.</summary>
        Public Enum SDK_ERR
            SUCCESS = 0
            CONNECT_FAILED = -1
            LOGIN_FAILED = -2
            ACCESS_FAILED = -3
        End Enum

        Protected m_LogFolder As String
        Protected m_DataFolder As String
        Protected myLogger As Logger.CFileLogger
        Protected m_LastError As ESDKLIBERROR
        Protected m_targetDevice As CDevice
        ''' <summary>The connected device; Nothing while not connected.</summary>
        Protected m_sdk As CSimulatedMfp
        Protected AFTER_LOGIN_WAIT As Integer = 0
        Protected LastOapError_ErrorDetails As String = ""

        Public Sub New(ByVal logFolder As String, ByVal dataFolder As String)
            m_LogFolder = logFolder
            m_DataFolder = dataFolder
            myLogger = New Logger.CFileLogger(logFolder, "sdk.log")
        End Sub

        Public Property LastError As ESDKLIBERROR
            Get
                Return m_LastError
            End Get
            Set(ByVal value As ESDKLIBERROR)
                m_LastError = value
            End Set
        End Property

        Public Property LastSdkError As Integer

        Protected Function Fail(ByVal err As ESDKLIBERROR, ByVal sdkErr As SDK_ERR) As Boolean
            m_LastError = err
            LastSdkError = sdkErr
            If myLogger IsNot Nothing Then myLogger.Write("error " & err.ToString())
            Return False
        End Function

        Protected Function Connect(ByVal info As CDeviceManagementInfo) As Boolean
            m_sdk = CSimulatedMfp.Connect(info.HostAddress)
            If m_sdk Is Nothing Then Return Fail(ESDKLIBERROR.ComSequencConnectError, SDK_ERR.CONNECT_FAILED)
            If myLogger IsNot Nothing Then myLogger.Write("connected " & info.HostAddress)
            Return True
        End Function

        ''' <summary>Logs in with the admin password of the management info.</summary>
        Protected Function Login(ByVal info As CDeviceManagementInfo) As Boolean
            If m_sdk Is Nothing Then Return Fail(ESDKLIBERROR.ComSequencConnectError, SDK_ERR.CONNECT_FAILED)
            If Not m_sdk.CheckAdminPassword(info.AdminInfo.Password) Then
                LastOapError_ErrorDetails = COapError.PasswordMismatch
                Return Fail(ESDKLIBERROR.ComSequencLoginError, SDK_ERR.LOGIN_FAILED)
            End If
            LastOapError_ErrorDetails = ""
            Return True
        End Function

        ''' <summary>Connects and logs in; False with LastError set when either fails.</summary>
        Protected Function Open(ByVal info As CDeviceManagementInfo) As Boolean
            m_LastError = ESDKLIBERROR.None
            LastSdkError = SDK_ERR.SUCCESS
            Return Connect(info) AndAlso Login(info)
        End Function

        Protected Sub Logout()
        End Sub

        Protected Sub DisConnect()
            m_sdk = Nothing
        End Sub

        Protected Sub GetLastOpenApiError()
        End Sub

        Protected Function GetDevSSLCertificate() As Boolean
            Return True
        End Function

        ''' <summary>The device's basic information.</summary>
        Protected Sub GetWsdlInf()
            If m_targetDevice Is Nothing Then m_targetDevice = New CDevice
            m_targetDevice.HostAddress = m_sdk.HostAddress
        End Sub

        ''' <summary>The device's current settings; Nothing (LastError set) when they cannot be read.</summary>
        Protected Function ReadDevice() As CDeviceData
            Try
                Return m_sdk.Read()
            Catch ex As Exception
                Fail(ESDKLIBERROR.SdkFailedLoadFromDevice, SDK_ERR.ACCESS_FAILED)
                Return Nothing
            End Try
        End Function

        Private Function GetPart(ByVal copyPart As Action(Of CDeviceData)) As Boolean
            Dim data As CDeviceData = ReadDevice()
            If data Is Nothing Then Return False
            If m_targetDevice Is Nothing Then m_targetDevice = New CDevice
            copyPart(data)
            Return True
        End Function

        Protected Function GetAdminDataCommon() As Boolean
            Return GetPart(Sub(d) m_targetDevice.DeviceDataB02.DeviceAdminSetting = d.DeviceAdminSetting)
        End Function

        Protected Function GetAuthData() As Boolean
            Return GetPart(Sub(d) m_targetDevice.DeviceDataB02.Authentication = d.Authentication)
        End Function

        Protected Function GetAddressData() As Boolean
            Return GetPart(Sub(d) m_targetDevice.DeviceDataB02.Address = d.Address)
        End Function

        Protected Function GetBoxData(ByVal maxNumberOfBox As Integer) As Boolean
            Return GetPart(Sub(d) m_targetDevice.DeviceDataB02.DeviceBox = d.DeviceBox)
        End Function

        ''' <summary>Stores the data on the device; False (LastError set) when it cannot be written.</summary>
        Protected Function WriteDevice(ByVal data As CDeviceData) As Boolean
            Try
                m_sdk.Write(data)
                If myLogger IsNot Nothing Then myLogger.Write("written " & m_sdk.HostAddress)
                Return True
            Catch ex As Exception
                Return Fail(ESDKLIBERROR.SdkFailedWriteToDevice, SDK_ERR.ACCESS_FAILED)
            End Try
        End Function

        ''' <summary>
        ''' What the device keeps of written entries: every kept one is Setting; deleted address entries (Delete or
        ''' RemoveOrdersBy1stImport) and unnamed ones become free (None) slots with their number, title/text/prefix/suffix slots
        ''' in the empty state (None) are emptied (no text, not registered), deleted users and accounts are removed (the rest renumbered).
        ''' </summary>
        Protected Shared Sub SettleEdits(ByVal data As CDeviceData)
            With data.Address
                Settle(.AbbrCollection, Function(o) New Address.CAbbr With {.AbbrNo = o.AbbrNo})
                Settle(.GroupAbbrCollection, Function(o) New Address.CGroupAbbr With {.GroupAbbrNo = o.GroupAbbrNo})
                Settle(.ProgramKeyCollection, Function(o) New Address.CProgramKey With {.KeyNo = o.KeyNo})
                .HandOut(CEnumDefine.EEditFlag.Setting)
            End With
            With data.Authentication
                Settle(.UserCollection, Nothing)
                Settle(.TrackCollection, Nothing)
                For i As Integer = 0 To .UserCollection.Count - 1
                    .UserCollection(i).AuthUserSetting.AuthNo = (i + 1).ToString()
                    .UserCollection(i).AuthCounter.AuthNo = (i + 1).ToString()
                Next
                For i As Integer = 0 To .TrackCollection.Count - 1
                    .TrackCollection(i).TrackSetting.TrackID = (i + 1).ToString()
                    .TrackCollection(i).TrackCounter.TrackID = (i + 1).ToString()
                Next
            End With
            With data.DeviceAdminSetting.PermanentSetting.Scan
                For Each list As IList In New IList() {.ContentSettingList, .SubjectSettingList, .PrefixSettingList, .SuffixSettingList}
                    Settle(list, Function(o)
                                     o.EditFlag = CEnumDefine.EEditFlag.None
                                     Return o
                                 End Function, False)
                    ' Every slot now empty (deleted, or erased before it was ever written) holds nothing.
                    For Each o As Object In list
                        If o.EditFlag <> CEnumDefine.EEditFlag.None Then Continue For
                        o.ClearData()
                        If TypeOf o Is AdminSetting.Permanent.Parameter.CMailTextSetting Then o.IsEntry = False
                    Next
                Next
            End With
        End Sub

        ''' <summary>blank gives what a deleted entry becomes; Nothing removes it. Kept entries become Setting (only added and changed ones unless all).</summary>
        Private Shared Sub Settle(ByVal list As IList, ByVal blank As Func(Of Object, Object), Optional ByVal all As Boolean = True)
            For i As Integer = list.Count - 1 To 0 Step -1
                Dim item As Object = list(i)
                Select Case CType(item.EditFlag, CEnumDefine.EEditFlag)
                    Case CEnumDefine.EEditFlag.Delete, CEnumDefine.EEditFlag.RemoveOrdersBy1stImport
                        If blank Is Nothing Then list.RemoveAt(i) Else list(i) = blank(item)
                    Case CEnumDefine.EEditFlag.Add, CEnumDefine.EEditFlag.Edit
                        item.EditFlag = CEnumDefine.EEditFlag.Setting
                    Case Else
                        If all Then item.EditFlag = CEnumDefine.EEditFlag.Setting
                End Select
            Next
        End Sub

        ''' <summary>Reports progress to a window that shows it (the device view's OnNextProgress), if any.</summary>
        Protected Shared Sub NotifyParent(ByVal parent As Object, ByVal percent As Double)
            If parent Is Nothing Then Return
            Try
                parent.OnNextProgress(percent)
            Catch ex As MissingMemberException
            End Try
        End Sub
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.SdkLib.ComSequence
    ''' <summary>The WSDL (service description) files the SDK fetched from a device.</summary>
    Public Class CWsdlController
        ''' <summary>True, with the folder holding it, when the device at hostAddress has the file (in its folder's WSDL subfolder).</summary>
        Public Shared Function GetWsdlInfFolder(ByVal dataFolder As String, ByVal hostAddress As String, ByVal wsdlFileName As String, ByRef parentFolder As String) As Boolean
            Dim mfp As CSimulatedMfp = CSimulatedMfp.Connect(hostAddress)
            If mfp Is Nothing Then Return False
            Dim folder As String = System.IO.Path.Combine(mfp.Folder, "WSDL")
            If Not System.IO.File.Exists(System.IO.Path.Combine(folder, wsdlFileName)) Then Return False
            parentFolder = folder
            Return True
        End Function
    End Class
End Namespace
