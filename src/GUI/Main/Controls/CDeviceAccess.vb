' Imports speed-dial address entries or tracks from another device into a target CDevice through
' CDeviceImportController. Each load method fills the controller's Request with shared settings,
' row limits, the item type and item options, then calls Execute. It then merges the Result data
' into the target's collection and runs the matching import validator. The outcome is a message
' key string: empty when at least one row was added, a failure key on failure or zero rows, and a
' cancel key on cancellation.
Option Strict On
Option Explicit On

Imports System.Windows.Forms
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth
Imports DRADEVIO.bt.psa.v2.Library.DeviceImportLib
Imports DRADEVIO.bt.psa.v2.Library.DeviceImportLib.Constant.Fixed
Imports DRADEVIO.bt.psa.v2.Library.DeviceImportLib.Data.Info.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility

Namespace GUI.Main.Controls
Public Class CDeviceAccess
#Region "メンバー変数"
    ''' <summary>
    ''' Captured once in the constructor and reused for the common settings and device-capability
    ''' queries of every request.
    ''' </summary>
    Private myParentForm As Form
    Private myParameterInfo As CParameterInfo
#End Region

#Region "コンストラクタ"
    Public Sub New(ByVal _ParentForm As Form, ByVal _ParameterInfo As CParameterInfo)
        myParentForm = _ParentForm
        myParameterInfo = _ParameterInfo
    End Sub
#End Region

    ''' <summary>
    ''' Copies the owning form, message box title and help file path into a request's common
    ''' settings. The blnZenkaku flag becomes IsJapan, and both callers compute it as an exact
    ''' comparison of the device's MarketArea string with "Japan".
    ''' </summary>
    Private Sub setCommonSetting(ByVal objCommonSetting As CCommonSetting, ByVal blnZenkaku As Boolean)
        With objCommonSetting
            .ParentForm = myParentForm
            .MessageBoxTitle = myParameterInfo.MessageBoxTitle
            .HelpPath = myParameterInfo.HelpFolderPath & "\AdminToolHelp.chm"
            .IsJapan = blnZenkaku
        End With
    End Sub

    ''' <summary>
    ''' 機器から登録済みのアドレス帳を引き込む
    ''' </summary>
    Public Function LoadAbbrFromOldDevice(ByVal intListStartRowCount As Integer, ByVal intListSelectRowCount As Integer, ByRef objDeviceInfo As CDevice, ByVal intSelectRow As Integer) As String
        Dim impDeviceController As New CDeviceImportController
        Dim strMessage As String = ""

        With impDeviceController
            setCommonSetting(.Request.CommonSetting, objDeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.MarketArea = "Japan")

            With .Request.ImportLimitSetting
                .Limit = ELimit.None
                .ListStartRowCount = intListStartRowCount
                .ListSelectRowCount = intListSelectRowCount
            End With
            .Request.ImportItem = EImportItem.Abbr
            With .Request.AbbrRequestItems.SendModeOptions
                .Email = myParameterInfo.IsSupportEmail(objDeviceInfo)
                .IFax = myParameterInfo.IsSupportIfax()
                .Fax = myParameterInfo.IsSupportFax(objDeviceInfo, "")
                ' FAX2Support is only queried when plain fax is supported; otherwise it is forced
                ' False.
                If .Fax Then .FAX2Support = myParameterInfo.IsSupportFax2nd(objDeviceInfo, "") Else .FAX2Support = False
                .FTP = myParameterInfo.IsSupportFtp(objDeviceInfo, "")
                .SMB = myParameterInfo.IsSupportSmb(objDeviceInfo, "")
                .Scanner = False
                ' This IsJapan comes from WhatIsMyMarketArea, separately from the MarketArea
                ' string test used for the common settings.
                If objDeviceInfo.WhatIsMyMarketArea() = CEnumDefine.MarketAreaType.Japan Then
                    .IsJapan = True
                Else
                    .IsJapan = False
                End If
            End With
            .Request.AbbrRequestItems.AutoChange = False

            .Execute()

            ' A status other than the three handled leaves strMessage empty, the same as a
            ' successful load.
            Select Case .Result.Status
                Case EStatus.Successful
                    Dim intSelect As Integer

                    ' intSelect stays 0 when LimitListSelect is neither All nor One, so
                    ' AddressAbbr receives the same value as for All.
                    Select Case .Result.LimitListSelect
                        Case ELimitListSelect.All
                            intSelect = 0
                        Case ELimitListSelect.One
                            intSelect = intSelectRow
                    End Select

                    Dim intAddCount As Integer = CAbbr.AddressAbbr(.Result.DataObject.DeviceData.Address.AbbrCollection, objDeviceInfo.DeviceData.Address.AbbrCollection, intSelect)

                    ' The validator runs over the whole target collection even when nothing was
                    ' added, and its outcome is not checked here.
                    CAbbr.ImportDataValidator(objDeviceInfo.DeviceData.Address.AbbrCollection, "")

                    If intAddCount > 0 Then
                        strMessage = ""
                    Else
                        '0件の場合Warning
                        strMessage = "Message_FailedDataLoad"
                    End If

                Case EStatus.Failure

                    strMessage = "Message_FailedDataLoad"

                Case EStatus.Cancel

                    strMessage = "Message_CancelDataLoad"

            End Select

        End With

        Return strMessage
    End Function

    ''' <summary>
    ''' 買換え機からtrack情報を引き込み
    ''' </summary>
    ''' <param name="objDeviceInfo">引き込み先の機器情報</param>
    Public Function LoadTrackFromOldDevice(ByRef objDeviceInfo As CDevice) As String
        Dim impDeviceController As New CDeviceImportController
        Dim strMessage As String = ""
        Dim intAuthTrack As Integer

        With impDeviceController
            setCommonSetting(.Request.CommonSetting, objDeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.MarketArea = "Japan")

            With .Request.ImportLimitSetting
                .Limit = ELimit.SetValue
                ' The import is capped at the free track slot count from CTrack.GetEmptyCount. The
                ' names of existing tracks go into KeyList, with blank names skipped.
                .LimitMaxRowCount = CTrack.GetEmptyCount(objDeviceInfo.DeviceData.Authentication)
            End With
            .Request.ImportItem = EImportItem.Track
            With .Request.TrackRequestItems
                .TrackTypePassword = myParameterInfo.IsTrackTypePassword(objDeviceInfo)
                For Each objTrack As CTrackInfo In objDeviceInfo.DeviceData.Authentication.TrackCollection
                    If objTrack.TrackSetting.TrackName <> "" Then .KeyList.Add(objTrack.TrackSetting.TrackName)
                Next
            End With

            .Execute()

            Select Case .Result.Status
                Case EStatus.Successful
                    '追加行数取得
                    intAuthTrack = CTrack.AuthTrack(.Result.DataObject.DeviceData.Authentication.TrackCollection, objDeviceInfo.DeviceData.Authentication.TrackCollection, True)
                    CTrack.ImportDataValidator(objDeviceInfo.DeviceData.Authentication.AuthSetting, objDeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Security, objDeviceInfo.DeviceData.Authentication.TrackCollection)
                    If intAuthTrack > 0 Then
                        strMessage = ""
                    Else
                        '0件の場合Warning
                        strMessage = "Message_FailedDataLoad"
                    End If
                Case EStatus.Failure

                    strMessage = "Message_FailedDataLoad"

                Case EStatus.Cancel

                    strMessage = "Message_CancelDataLoad"

            End Select

        End With

        Return strMessage
    End Function

End Class
End Namespace
