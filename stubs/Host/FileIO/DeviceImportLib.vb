' Stand-in for the host application's device import library (DRADEVIO.bt.psa.v2.Library.DeviceImportLib,
' DRADEVIO.bt.psa.v2.DeviceImportLib): imports speed dials or accounts from another (replaced) device,
' asking the user for its address and admin password and reading it through the simulated MFP; and the
' interface of the device tasks the bulk copy runs.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Lib.ImportData
Imports DRADEVIO.bt.psa.v2.Library.DeviceImportLib.Constant.Fixed
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement

Namespace DRADEVIO.bt.psa.v2.Library.DeviceImportLib.Constant.Fixed
    Public Enum EStatus
        Successful
        Failure
        Cancel
    End Enum
    ''' <summary>None: no limit; SetValue: at most LimitMaxRowCount entries.</summary>
    Public Enum ELimit
        None
        SetValue
    End Enum
    Public Enum ELimitListSelect
        All
        One
    End Enum
    Public Enum EImportItem
        Abbr
        Track
    End Enum
End Namespace

Namespace DRADEVIO.bt.psa.v2.Library.DeviceImportLib.Data.Info.Parameter
    Public Class CCommonSetting
        Inherits CCommonSettingBase
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.Library.DeviceImportLib.Data
    Public Class CRequest
        Public Property CommonSetting As New Info.Parameter.CCommonSetting
        Public Property ImportLimitSetting As New CImportLimitSetting(Of ELimit)
        Public Property ImportItem As EImportItem
        Public Property AbbrRequestItems As New CAbbrRequestItems
        Public Property TrackRequestItems As New CTrackRequestItems
    End Class

    Public Class CResult
        Public Property Status As EStatus = EStatus.Failure
        Public Property LimitListSelect As ELimitListSelect
        Public Property DataObject As New CDevice
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.Library.DeviceImportLib
    Public Class CDeviceImportController
        Public Property Request As New Data.CRequest
        Public Property Result As New Data.CResult

        Public Sub Execute()
            Dim info As CDeviceManagementInfo
            Using dlg As New SdkLib.Gui.FCommunicationSetting
                dlg.DeviceManagementInfoData = New CDeviceManagementInfo
                If dlg.ShowDialog(Request.CommonSetting.ParentForm) <> DialogResult.OK Then
                    Result = New Data.CResult With {.Status = EStatus.Cancel}
                    Return
                End If
                info = dlg.DeviceManagementInfoData
            End Using
            ImportFrom(info.HostAddress, info.AdminInfo.Password)
        End Sub

        ''' <summary>Reads the device into Result: Failure when it cannot be reached or the password is wrong.</summary>
        Public Sub ImportFrom(ByVal hostAddress As String, ByVal adminPassword As String)
            Result = New Data.CResult
            Dim mfp As SdkLib.CSimulatedMfp = SdkLib.CSimulatedMfp.Connect(hostAddress)
            If mfp Is Nothing OrElse Not mfp.CheckAdminPassword(adminPassword) Then Return
            Dim source As CDeviceData = mfp.Read()
            Dim max As Integer = If(Request.ImportLimitSetting.Limit = ELimit.SetValue, Request.ImportLimitSetting.LimitMaxRowCount, Integer.MaxValue)
            With Result.DataObject.DeviceData
                If Request.ImportItem = EImportItem.Abbr Then
                    For Each abbr As Address.CAbbr In source.Address.AbbrCollection
                        If .Address.AbbrCollection.Count >= max Then Exit For
                        Dim options As String() = {abbr.Name, abbr.SendConfiguration.AddressInfo.SendMode, ""}
                        If abbr.Name <> "" AndAlso CImportData.ToAbbr(options, Request.AbbrRequestItems.SendModeOptions) IsNot Nothing Then .Address.AbbrCollection.Add(abbr)
                    Next
                Else
                    Dim keys As New HashSet(Of String)(Request.TrackRequestItems.KeyList)
                    For Each track As UserAuth.CTrackInfo In source.Authentication.TrackCollection
                        If .Authentication.TrackCollection.Count >= max Then Exit For
                        If track.TrackSetting.TrackName <> "" AndAlso keys.Add(track.TrackSetting.TrackName) Then .Authentication.TrackCollection.Add(track)
                    Next
                End If
            End With
            Result.Status = EStatus.Successful
            Result.LimitListSelect = ELimitListSelect.All
        End Sub
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.DeviceImportLib
    ''' <summary>A device task run with progress events (used by the bulk copy's destination check).</summary>
    Public Interface IExecutableTask
        Enum EErrorCode
            Success
            ConextionError
            LoginError
            InvalidAuthority
            Others
        End Enum
        Event NextProgress(ByVal percent As Double)
        Event PauseProgress(ByVal status As Boolean)
        Event TaskEnd()
        Sub Execute()
        Property Device As CDevice
        ReadOnly Property ExecuteResult As Boolean
        Property Parent As Form
        Property DeviceManagementInfo As CDeviceManagementInfo
        Property LogFileName As String
        Property ErrorCode As EErrorCode
        Property DeviceDataList As IDevice()
    End Interface
End Namespace
