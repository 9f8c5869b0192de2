' Imports address-book, track and user entries into a device's data from a file or from LDAP, and
' exports the same three kinds of entries to tab-separated text files. Each Load method fills a
' request in a fixed order. It sets common settings from the parent form and the parameter info,
' then a limit on how many rows may arrive, then the item type, and then kind-specific options
' such as the keys already on the device. It then runs the request, through the parent form's
' FileImportExecute for files or through an LDAP controller. On COMPLETE it merges the returned
' collection into the device with CAbbr, CTrack or CUser, runs the matching import validator, and
' returns an empty string or a message resource key. The Save methods are shared and need no
' instance; each builds the whole text in memory, asks for a path only when at least one entry
' exists, and reports the outcome itself in message boxes.
Option Explicit On
Option Compare Binary
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth


Namespace GUI.Main.Controls
    ''' <summary>
    ''' Keeps the parent form and parameter info given at construction; the instance Load methods
    ''' rely on both fields, while the shared Save methods take parameter info as an argument and
    ''' use neither field.
    ''' </summary>
    Public Class CFileAccess


#Region " Private Declaration "
        ''' <summary>FDeviceView</summary>
        Private myParentForm As FDeviceView
        ''' <summary>CParameterInfo</summary>
        Private myParameterInfo As CParameterInfo

#Region " LDAP "
        ''' <summary>LDAP用レジストリキー格納場所</summary>
        Private Const LDAP_REGISTRY_HKEY_PLACE As DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed.ERegistryHKEYPlace = DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed.ERegistryHKEYPlace.HKLM
        ''' <summary>LDAP用レジストリキー格納パス</summary>
        Private Const LDAP_REGISTRY_PATH As String = "\SOFTWARE\DRADEVIO\PSDAV4\CORE"
#End Region

#End Region


#Region " Constructor "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="_ParentForm">FDeviceView</param>
        ''' <param name="_ParameterInfo">CParameterInfo</param>
        Public Sub New(ByVal _ParentForm As FDeviceView, ByVal _ParameterInfo As CParameterInfo)

            ' The form serves as the owner in both kinds of common settings, and it also runs the
            ' file imports; LDAP imports run through their own controller and use the form only as
            ' owner.
            Me.myParentForm = _ParentForm
            ' Supplies the message box title, the help folder and every per-device support check
            ' used while building requests.
            Me.myParameterInfo = _ParameterInfo

        End Sub
#End Region


#Region " File Import "
        ''' <summary>
        ''' 共通設定Set
        ''' </summary>
        ''' <param name="objCommonSetting">FileImportLib.Data.Info.Parameter.CCommonSetting</param>
        ''' <param name="blnZenkaku">Boolean</param>
        Private Sub setCommonSetting(ByVal objCommonSetting As DRADEVIO.bt.psa.v2.Library.FileImportLib.Data.Info.Parameter.CCommonSetting, ByVal blnZenkaku As Boolean)

            ' Fills the request's own file-import settings object in place; the help path is
            ' always AdminToolHelp.chm under the configured help folder.
            With objCommonSetting
                .ParentForm = Me.myParentForm
                .MessageBoxTitle = Me.myParameterInfo.MessageBoxTitle
                .HelpPath = Me.myParameterInfo.HelpFolderPath & "\AdminToolHelp.chm"
                ' The caller computes this flag by comparing the device's market-area string with
                ' "Japan", and under Option Compare Binary that comparison is case-sensitive.
                .IsJapan = blnZenkaku
            End With

        End Sub

        ''' <summary>
        ''' 共通設定Set
        ''' </summary>
        ''' <param name="objCommonSetting">LDAPImportLib.Data.Info.Parameter.CCommonSetting</param>
        ''' <param name="blnZenkaku">Boolean</param>
        Private Sub setCommonSetting(ByVal objCommonSetting As DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Data.Info.Parameter.CCommonSetting, ByVal blnZenkaku As Boolean)

            ' Fills the same fields as the file overload plus the registry location read by the
            ' LDAP library; Visual Basic picks the overload from the declared type of the
            ' request's CommonSetting.
            With objCommonSetting
                .ParentForm = Me.myParentForm
                .MessageBoxTitle = Me.myParameterInfo.MessageBoxTitle
                .HelpPath = Me.myParameterInfo.HelpFolderPath & "\AdminToolHelp.chm"
                ' Always HKLM, taken from the constant declared above.
                .RegistryHKEYPlace = LDAP_REGISTRY_HKEY_PLACE
                ' Strips the leading backslash, so "\SOFTWARE\DRADEVIO\PSDAV4\CORE" (30
                ' characters) becomes "SOFTWARE\DRADEVIO\PSDAV4\CORE" (29). The constant keeps its
                ' backslash; only the value given to the LDAP library loses it, so editing the
                ' constant must keep exactly one leading backslash.
                .RegistryPath = Right(LDAP_REGISTRY_PATH, Len(LDAP_REGISTRY_PATH) - 1)
                ' Uses the same string test as the file overload, so both import kinds agree on
                ' IsJapan for a given device.
                .IsJapan = blnZenkaku
            End With

        End Sub

#Region " FILE ABBR IMPORT "
        ''' <summary>
        ''' アドレス帳導入（File）
        ''' </summary>
        ''' <param name="intListStartRowCount">表示開始行数</param>
        ''' <param name="intListSelectRowCount">表示選択行数</param>
        ''' <param name="objDeviceInfo">デバイス情報</param>
        ''' <param name="intSelectRow">選択行数</param>
        ''' <returns>エラーMsgキー</returns>
        Public Function LoadAbbrFromFile( _
                        ByVal intListStartRowCount As Integer _
                        , ByVal intListSelectRowCount As Integer _
                        , ByRef objDeviceInfo As CDevice _
                        , ByVal intSelectRow As Integer _
                        ) As String
            ' Returns an empty string when entries were merged, otherwise a message resource key
            ' for the caller to show.
            Dim objRequest As New DRADEVIO.bt.psa.v2.Library.FileImportLib.Data.CRequest
            Dim objResult As DRADEVIO.bt.psa.v2.Library.FileImportLib.Data.CResult
            Dim strErrorID As String = ""
            ' Integer starts at 0, so when LimitListSelect matches neither case below, 0 is still
            ' passed to AddressAbbr, just as for Start_Row.
            Dim intRowSelectNumber As Integer
            ' Holds the value returned by CAbbr.AddressAbbr; only a value above zero is treated as
            ' success.
            Dim intRtn As Integer


            '引数Set
            With objRequest

                '共通設定
                setCommonSetting(.CommonSetting, objDeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.MarketArea = "Japan")

                '読込設定
                With .ImportLimitSetting
                    ' SELECT_LIST sends the caller's start row and selected-row count; the
                    ' result's LimitListSelect later says which insertion position to use.
                    .Limit = DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.ELimit.SELECT_LIST
                    .ListStartRowCount = intListStartRowCount
                    .ListSelectRowCount = intListSelectRowCount
                End With

                '導入する項目
                .ImportItem = DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EImportItem.Abbr

                ' Only address-book options are set here; the track and user option groups of the
                ' same request stay as the library created them.
                With .AbbrRequestItems

                    '導入する送信先種別
                    With .SendModeOptions
                        ' Each destination kind is asked of the parameter info for this device;
                        ' the LDAP address import sets only Email, IFax and Fax, not Ftp or Smb.
                        .Email = myParameterInfo.IsSupportEmail(objDeviceInfo)
                        .IFax = myParameterInfo.IsSupportIfax()
                        ' The empty second argument is passed to the Fax, Ftp and Smb checks
                        ' exactly as given.
                        .Fax = myParameterInfo.IsSupportFax(objDeviceInfo, "")
                        .Ftp = myParameterInfo.IsSupportFtp(objDeviceInfo, "")
                        .Smb = myParameterInfo.IsSupportSmb(objDeviceInfo, "")
                    End With

                    '導入設定
                    .AutoChange = False

                End With

            End With

            'ファイル導入実行
            objResult = Me.myParentForm.FileImportExecute(objRequest)

            ' On COMPLETE, DataObject carries the imported entries in the same device shape, so
            ' their path mirrors the one on objDeviceInfo.
            With objResult

                ' Each listed status maps to one key; any status not listed leaves the key as the
                ' empty string it started with.
                Select Case .Status
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.COMPLETE

                        '一覧選択の場合、行数設定
                        Select Case .LimitListSelect
                            ' With Start_Row, AddressAbbr gets 0 as the position; with Select_Row,
                            ' it gets intSelectRow; for example, a selected row of 12 passes 12.
                            Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.ELimitListSelect.Start_Row
                                intRowSelectNumber = 0
                            Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.ELimitListSelect.Select_Row
                                intRowSelectNumber = intSelectRow
                        End Select

                        'ファイル入力データの正規化
                        If objDeviceInfo.WhatIsMyMarketArea() <> DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.MarketAreaType.Japan Then
                            ' Runs on the imported collection before the merge, and only when the
                            ' device's market-area enum is not Japan; this test uses
                            ' WhatIsMyMarketArea rather than the string compared for IsJapan, and
                            ' the LDAP address import has no such step.
                            CAbbr.ConvertItemData(.DataObject.DeviceData.Address.AbbrCollection)
                        End If

                        'Abbr（アドレス帳）の追加
                        intRtn = CAbbr.AddressAbbr(.DataObject.DeviceData.Address.AbbrCollection, objDeviceInfo.DeviceData.Address.AbbrCollection, intRowSelectNumber)

                        'データバリデーター
                        CAbbr.ImportDataValidator(objDeviceInfo.DeviceData.Address.AbbrCollection, "")

                        'コメントセット
                        If 0 < intRtn Then
                            ' The validator above has already run on the device's collection
                            ' whatever AddressAbbr returned; a return of 0 or less still yields
                            ' the failed-load key although the library reported COMPLETE.
                            strErrorID = ""
                        Else
                            strErrorID = "Message_FailedDataLoad"
                        End If

                    ' Cancelling gets its own key instead of the failed-load key.
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.CANCELED
                        strErrorID = "Message_CancelDataLoad"
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED
                        strErrorID = "Message_FailedDataLoad"
                    ' Each file-specific failure maps to a key of the same name with the Message_
                    ' prefix; the LDAP imports check only COMPLETE, FAILED and CANCELED.
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED_FILE_EMPTY
                        strErrorID = "Message_FailedFileEmpty"
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED_FILE_DATA_NOTHING
                        strErrorID = "Message_FailedFileDataNothing"
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED_FILE_FORMAT
                        strErrorID = "Message_FailedFileFormat"
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED_FILE_SELECT
                        strErrorID = "Message_FailedFileSelect"
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED_FILE_USING
                        strErrorID = "Message_FailedFileUsing"
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED_FILE_UNMATCH_PASSWORD
                        strErrorID = "Message_FailedFileUnmatchPassword"

                End Select

            End With

            ' Never Nothing, because the key starts as an empty string.
            Return strErrorID

        End Function
#End Region

#Region " FILE TRACK IMPORT "
        ''' <summary>
        ''' Track情報取得（File）
        ''' </summary>
        ''' <param name="objDeviceInfo">デバイス情報</param>
        ''' <returns>エラーMsgキー</returns>
        Public Function LoadTrackFromFile( _
                        ByRef objDeviceInfo As CDevice _
                        ) As String
            ' Unlike the address import, tracks come in without a row choice, so the request needs
            ' only the device.
            Dim objRequest As New DRADEVIO.bt.psa.v2.Library.FileImportLib.Data.CRequest
            Dim objResult As DRADEVIO.bt.psa.v2.Library.FileImportLib.Data.CResult
            Dim strErrorID As String = ""
            Dim intRtn As Integer

            '引数Set
            With objRequest

                '共通設定
                setCommonSetting(.CommonSetting, objDeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.MarketArea = "Japan")

                '読込設定
                With .ImportLimitSetting
                    ' EMPTY_LIST caps incoming rows at the count CTrack.GetEmptyCount returns for
                    ' the device's authentication data, rather than at a caller-chosen range.
                    .Limit = DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.ELimit.EMPTY_LIST
                    .LimitMaxRowCount = CTrack.GetEmptyCount(objDeviceInfo.DeviceData.Authentication)
                End With

                '導入する項目
                .ImportItem = DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EImportItem.Track

                With .TrackRequestItems

                    ' The flag is read once, stored on the request, and passed to AddTrackKeys, so
                    ' the kind of key sent always matches the flag the library sees.
                    .TrackTypePassword = myParameterInfo.IsTrackTypePassword(objDeviceInfo)

                    ' Sends the device's current non-blank track keys in the request's KeyList.
                    AddTrackKeys(.KeyList, objDeviceInfo, .TrackTypePassword)

                End With

            End With

            'ファイル導入実行
            objResult = Me.myParentForm.FileImportExecute(objRequest)

            With objResult
                Select Case .Status
                    ' The merge target is the device's own track collection; False is passed to
                    ' AuthTrack as given, the same as in the LDAP track import.
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.COMPLETE

                        'トラック認証の追加
                        intRtn = CTrack.AuthTrack(.DataObject.DeviceData.Authentication.TrackCollection, objDeviceInfo.DeviceData.Authentication.TrackCollection, False)

                        'データバリデーター
                        CTrack.ImportDataValidator(objDeviceInfo.DeviceData.Authentication.AuthSetting _
                                         , objDeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Security _
                                         , objDeviceInfo.DeviceData.Authentication.TrackCollection)

                        'コメントセット
                        If 0 < intRtn Then
                            ' The validator has already run on the device's whole track
                            ' collection, against its auth and security settings, whatever
                            ' AuthTrack returned; only a positive return clears the key.
                            strErrorID = ""
                        Else
                            strErrorID = "Message_FailedDataLoad"
                        End If

                    ' The statuses are listed in a different order than in the address import, but
                    ' each maps to the same key.
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.CANCELED
                        strErrorID = "Message_CancelDataLoad"
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED
                        strErrorID = "Message_FailedDataLoad"
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED_FILE_EMPTY
                        strErrorID = "Message_FailedFileEmpty"
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED_FILE_FORMAT
                        strErrorID = "Message_FailedFileFormat"
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED_FILE_DATA_NOTHING
                        strErrorID = "Message_FailedFileDataNothing"

                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED_FILE_SELECT
                        strErrorID = "Message_FailedFileSelect"

                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED_FILE_USING
                        strErrorID = "Message_FailedFileUsing"

                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED_FILE_UNMATCH_PASSWORD
                        strErrorID = "Message_FailedFileUnmatchPassword"

                End Select

            End With

            ' Returns an empty string only when the status was COMPLETE and AuthTrack returned
            ' more than zero.
            Return strErrorID

        End Function
#End Region

#Region " FILE USER IMPORT "
        ''' <summary>
        ''' User情報取得（File）
        ''' </summary>
        ''' <param name="objDeviceInfo">デバイス情報</param>
        ''' <returns>エラーMsgキー</returns>
        Public Function LoadUserFromFile( _
                        ByRef objDeviceInfo As CDevice _
                        ) As String
            ' Follows the same fill, run, merge, validate and map sequence as the track import,
            ' with the user-specific helpers.
            Dim objRequest As New DRADEVIO.bt.psa.v2.Library.FileImportLib.Data.CRequest
            Dim objResult As DRADEVIO.bt.psa.v2.Library.FileImportLib.Data.CResult
            Dim strErrorID As String = ""
            Dim intRtn As Integer


            '引数Set
            With objRequest

                '共通設定
                setCommonSetting(.CommonSetting, objDeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.MarketArea = "Japan")

                '読込設定
                With .ImportLimitSetting
                    .Limit = DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.ELimit.EMPTY_LIST
                    ' The cap comes from CUser.GetEmptyCount, so it is independent of the track
                    ' cap even though both read the same authentication data.
                    .LimitMaxRowCount = CUser.GetEmptyCount(objDeviceInfo.DeviceData.Authentication)
                End With

                '導入する項目
                .ImportItem = DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EImportItem.User

                With .UserRequestItems
                    ' Both flags are computed for this device from the parameter info before the
                    ' request runs, so the library never reads device state directly.
                    .AuthTypeServer = myParameterInfo.IsAuthTypeServer(objDeviceInfo)
                    .TrackOnWith = myParameterInfo.IsTrackOnWith(objDeviceInfo)
                    ' Every user already on the device whose name is not blank adds its name as a
                    ' key; users with a blank name are skipped.
                    For Each objUser As CUserInfo In objDeviceInfo.DeviceData.Authentication.UserCollection
                        If objUser.AuthUserSetting.UserName <> "" Then .KeyList.Add(objUser.AuthUserSetting.UserName)
                    Next
                End With

            End With

            'ファイル導入実行
            objResult = Me.myParentForm.FileImportExecute(objRequest)


            With objResult
                Select Case .Status
                    ' Unlike the track merge, AuthUser also receives the whole device; the
                    ' validator then checks users against security, auth settings, the track
                    ' collection and whether track settings are visible.
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.COMPLETE

                        'User認証の追加
                        intRtn = CUser.AuthUser(.DataObject.DeviceData.Authentication.UserCollection, _
                                                objDeviceInfo.DeviceData.Authentication.UserCollection, _
                                                False, _
                                                objDeviceInfo)


                        'データバリデーター
                        CUser.ImportDataValidator(objDeviceInfo.DeviceData.Authentication.UserCollection _
                                          , objDeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Security _
                                          , objDeviceInfo.DeviceData.Authentication.AuthSetting _
                                          , objDeviceInfo.DeviceData.Authentication.TrackCollection _
                                          , CUser.IsVisibleTrackSetting(objDeviceInfo))

                        'コメントセット
                        If 0 < intRtn Then
                            ' As in the other imports, a COMPLETE status with a merge count of 0
                            ' or less yields the failed-load key.
                            strErrorID = ""
                        Else
                            strErrorID = "Message_FailedDataLoad"
                        End If

                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.CANCELED
                        strErrorID = "Message_CancelDataLoad"
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED
                        strErrorID = "Message_FailedDataLoad"
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED_FILE_EMPTY
                        strErrorID = "Message_FailedFileEmpty"
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED_FILE_DATA_NOTHING
                        strErrorID = "Message_FailedFileDataNothing"
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED_FILE_FORMAT
                        strErrorID = "Message_FailedFileFormat"
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED_FILE_SELECT
                        strErrorID = "Message_FailedFileSelect"
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED_FILE_USING
                        strErrorID = "Message_FailedFileUsing"
                    Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EStatus.FAILED_FILE_UNMATCH_PASSWORD
                        strErrorID = "Message_FailedFileUnmatchPassword"

                End Select

            End With

            ' Any status not listed in the Select returns the empty string.
            Return strErrorID

        End Function
#End Region

        ''' <summary>
        ''' BinファイルをLoadしているかチェック
        ''' </summary>
        ''' <param name="enmFileClass">FileImportLib.Constant.Fixed.EFileClass</param>
        ''' <returns>Boolean</returns>
        Private Function IsLoadedBinFile(ByVal enmFileClass As DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EFileClass) As Boolean

            ' True only for EFileClass.BIN; every other file class returns False.
            Select Case enmFileClass
                Case DRADEVIO.bt.psa.v2.Library.FileImportLib.Constant.Fixed.EFileClass.BIN
                    Return True
                Case Else
                    Return False
            End Select

        End Function
#End Region


#Region " LDAP IMPORT "

#Region " LDAP ABBR IMPORT "
        ''' <summary>
        ''' アドレス帳導入（LDAP）
        ''' </summary>
        ''' <param name="intListStartRowCount">表示開始行数</param>
        ''' <param name="intListSelectRowCount">表示選択行数</param>
        ''' <param name="objDeviceInfo">デバイス情報</param>
        ''' <param name="intSelectRow">選択行数</param>
        ''' <returns>エラーMsgキー</returns>
        Public Function LoadAbbrFromLDAP( _
                        ByVal intListStartRowCount As Integer _
                        , ByVal intListSelectRowCount As Integer _
                        , ByRef objDeviceInfo As CDevice _
                        , ByVal intSelectRow As Integer _
                        ) As String
            ' The controller holds its own Request and Result, so the order must stay fill
            ' Request, call Execute, then read Result.
            Dim objLDAPController As New DRADEVIO.bt.psa.v2.Library.LDAPImportLib.CLDAPImportController
            Dim strErrorID As String = ""
            Dim intRowSelectNumber As Integer
            Dim intRtn As Integer


            '引数Set
            With objLDAPController.Request

                '共通設定
                setCommonSetting(.CommonSetting, objDeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.MarketArea = "Japan")

                '読込設定
                With .ImportLimitSetting
                    ' Uses the same SELECT_LIST range as the file address import, through the LDAP
                    ' library's own enum.
                    .Limit = DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed.ELimit.SELECT_LIST
                    .ListStartRowCount = intListStartRowCount
                    .ListSelectRowCount = intListSelectRowCount
                End With

                '導入する項目
                .ImportItem = DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed.EImportItem.Abbr

                With .AbbrRequestItems

                    '導入する送信先種別
                    With .SendModeOptions
                        ' Only three destination kinds are requested from LDAP here.
                        .Email = myParameterInfo.IsSupportEmail(objDeviceInfo)
                        .IFax = myParameterInfo.IsSupportIfax()
                        .Fax = myParameterInfo.IsSupportFax(objDeviceInfo, "")
                    End With

                    '導入設定
                    .AutoChange = False

                End With

            End With

            'LDAP導入実行
            objLDAPController.Execute()

            ' Only COMPLETE, FAILED and CANCELED are handled; any other LDAP status returns an
            ' empty key.
            With objLDAPController.Result

                Select Case .Status
                    Case DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed.EStatus.COMPLETE

                        '一覧選択の場合、行数を設定
                        Select Case .LimitListSelect
                            ' Chooses the insertion position the same way as the file import: 0
                            ' for Start_Row and the caller's selected row for Select_Row.
                            Case DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed.ELimitListSelect.Start_Row
                                intRowSelectNumber = 0
                            Case DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed.ELimitListSelect.Select_Row
                                intRowSelectNumber = intSelectRow
                        End Select

                        'Abbr（アドレス帳）を追加
                        intRtn = CAbbr.AddressAbbr(.DataObject.DeviceData.Address.AbbrCollection, objDeviceInfo.DeviceData.Address.AbbrCollection, intRowSelectNumber)

                        'データバリデーター
                        CAbbr.ImportDataValidator(objDeviceInfo.DeviceData.Address.AbbrCollection, "")

                        'コメントセット
                        If 0 < intRtn Then
                            ' LDAP entries are merged without the ConvertItemData step that the
                            ' file import runs for devices outside Japan.
                            strErrorID = ""
                        Else
                            strErrorID = "Message_FailedDataLoad"
                        End If

                    Case DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed.EStatus.FAILED
                        strErrorID = "Message_FailedDataLoad"
                    Case DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed.EStatus.CANCELED
                        strErrorID = "Message_CancelDataLoad"
                End Select

            End With

            ' The row arguments only shape the request and the merge position; they are not
            ' returned or stored.
            Return strErrorID

        End Function
#End Region

#Region " LDAP USER IMPORT "
        ''' <summary>
        ''' ユーザー情報取得（LDAP）
        ''' </summary>
        ''' <param name="objDeviceInfo">デバイス情報</param>
        ''' <returns>エラーMsgキー</returns>
        Public Function LoadUserFromLDAP( _
                        ByRef objDeviceInfo As CDevice _
                        ) As String
            ' Builds the same user request as the file import; only the execution path and the set
            ' of statuses handled differ.
            Dim objLDAPController As New DRADEVIO.bt.psa.v2.Library.LDAPImportLib.CLDAPImportController
            Dim strErrorID As String = ""
            Dim intRtn As Integer


            '引数Set
            With objLDAPController.Request

                '共通設定
                setCommonSetting(.CommonSetting, objDeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.MarketArea = "Japan")

                '読込設定
                With .ImportLimitSetting
                    .Limit = DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed.ELimit.EMPTY_LIST
                    ' The cap again comes from CUser.GetEmptyCount for the device's authentication
                    ' data.
                    .LimitMaxRowCount = CUser.GetEmptyCount(objDeviceInfo.DeviceData.Authentication)
                End With

                '導入する項目
                .ImportItem = DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed.EImportItem.User

                With .UserRequestItems
                    .AuthTypeServer = myParameterInfo.IsAuthTypeServer(objDeviceInfo)
                    .TrackOnWith = myParameterInfo.IsTrackOnWith(objDeviceInfo)
                    For Each objUser As CUserInfo In objDeviceInfo.DeviceData.Authentication.UserCollection
                        ' Only non-blank user names are sent as keys, the same as in the file user
                        ' import.
                        If objUser.AuthUserSetting.UserName <> "" Then .KeyList.Add(objUser.AuthUserSetting.UserName)
                    Next
                End With

            End With

            'LDAP導入実行
            objLDAPController.Execute()

            With objLDAPController.Result

                Select Case .Status
                    ' The merge and the validation run exactly as in the file user import,
                    ' including passing the whole device to AuthUser.
                    Case DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed.EStatus.COMPLETE

                        'User認証の追加
                        intRtn = CUser.AuthUser(.DataObject.DeviceData.Authentication.UserCollection _
                                                , objDeviceInfo.DeviceData.Authentication.UserCollection _
                                                , False _
                                                , objDeviceInfo _
                                                )

                        'データバリデーター
                        CUser.ImportDataValidator(objDeviceInfo.DeviceData.Authentication.UserCollection _
                                          , objDeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Security _
                                          , objDeviceInfo.DeviceData.Authentication.AuthSetting _
                                          , objDeviceInfo.DeviceData.Authentication.TrackCollection _
                                          , CUser.IsVisibleTrackSetting(objDeviceInfo))

                        'コメントセット
                        If 0 < intRtn Then
                            ' A positive merge count clears the key; otherwise the failed-load key
                            ' is returned.
                            strErrorID = ""
                        Else
                            strErrorID = "Message_FailedDataLoad"
                        End If

                    Case DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed.EStatus.FAILED
                        strErrorID = "Message_FailedDataLoad"
                    Case DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed.EStatus.CANCELED
                        strErrorID = "Message_CancelDataLoad"
                End Select

            End With

            ' FAILED and CANCELED produce their keys; any unlisted status returns the empty
            ' string.
            Return strErrorID

        End Function

#End Region

        ''' <summary>
        ''' Adds each track's key to objKeyList: its password when blnPassword is True, else its name.
        ''' Blank keys are skipped.
        ''' </summary>
        Private Shared Sub AddTrackKeys(ByVal objKeyList As List(Of String), ByVal objDeviceInfo As CDevice, ByVal blnPassword As Boolean)
            For Each objTrack As CTrackInfo In objDeviceInfo.DeviceData.Authentication.TrackCollection
                ' A track with a name but a blank password adds nothing when blnPassword is True,
                ' and a track with a password but a blank name adds nothing when it is False.
                Dim strKey As String = If(blnPassword, objTrack.TrackSetting.TrackPassword, objTrack.TrackSetting.TrackName)
                If strKey <> "" Then objKeyList.Add(strKey)
            Next
        End Sub

#Region " LDAP TRACK IMPORT "
        ''' <summary>
        ''' Track情報取得（LDAP）
        ''' </summary>
        ''' <param name="objDeviceInfo">デバイス情報</param>
        ''' <returns>エラーMsgキー</returns>
        Public Function LoadTrackFromLDAP( _
                        ByRef objDeviceInfo As CDevice _
                        ) As String
            ' Mirrors the file track import, but executes through the LDAP controller and handles
            ' fewer statuses.
            Dim objLDAPController As New DRADEVIO.bt.psa.v2.Library.LDAPImportLib.CLDAPImportController
            Dim strErrorID As String = ""
            Dim intRtn As Integer


            '引数Set
            With objLDAPController.Request

                '共通設定
                setCommonSetting(.CommonSetting, objDeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.MarketArea = "Japan")

                '読込設定
                With .ImportLimitSetting
                    .Limit = DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed.ELimit.EMPTY_LIST
                    ' Limits the number of incoming rows with the same CTrack.GetEmptyCount value
                    ' the file track import uses.
                    .LimitMaxRowCount = CTrack.GetEmptyCount(objDeviceInfo.DeviceData.Authentication)
                End With

                '導入する項目
                .ImportItem = DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed.EImportItem.Track

                With .TrackRequestItems

                    ' Stored on the request before AddTrackKeys reads it back from the same
                    ' object.
                    .TrackTypePassword = myParameterInfo.IsTrackTypePassword(objDeviceInfo)

                    ' As in the file import, the keys are passwords when TrackTypePassword is True
                    ' and track names otherwise.
                    AddTrackKeys(.KeyList, objDeviceInfo, .TrackTypePassword)

                End With

            End With

            'LDAP導入実行
            objLDAPController.Execute()

            With objLDAPController.Result

                Select Case .Status
                    ' AuthTrack is called with the same arguments as in the file track import,
                    ' including False.
                    Case DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed.EStatus.COMPLETE

                        'トラック認証の追加
                        intRtn = CTrack.AuthTrack(.DataObject.DeviceData.Authentication.TrackCollection, objDeviceInfo.DeviceData.Authentication.TrackCollection, False)

                        'データバリデーター
                        CTrack.ImportDataValidator(objDeviceInfo.DeviceData.Authentication.AuthSetting _
                                         , objDeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Security _
                                         , objDeviceInfo.DeviceData.Authentication.TrackCollection)

                        'コメントセット
                        If 0 < intRtn Then
                            strErrorID = ""
                        Else
                            strErrorID = "Message_FailedDataLoad"
                        End If

                    ' Only FAILED and CANCELED have keys here, so a status not listed returns the
                    ' empty string.
                    Case DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed.EStatus.FAILED
                        strErrorID = "Message_FailedDataLoad"
                    Case DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed.EStatus.CANCELED
                        strErrorID = "Message_CancelDataLoad"
                End Select

            End With

            Return strErrorID

        End Function
#End Region

#End Region


#Region " File Access. "

#Region " Text Access. "
        ''' <summary>
        ''' Abbrの保存（タブ区切りテキスト）
        ''' </summary>
        ''' <param name="objAddress">アドレス帳情報</param>
        Public Shared Sub SaveTabTextAbbr(ByVal objAddress As Address.CAddress, ByVal objParameterInfo As CParameterInfo)
            ' Builds the whole file in memory first, so no save dialog appears and nothing is
            ' written when there are no entries.
            Dim sbdContents As System.Text.StringBuilder = New System.Text.StringBuilder
            Dim objMessageBox As CMessageBox = New CMessageBox(objParameterInfo.MessageBoxTitle)
            Dim detData As Boolean = False
            Dim i As Integer
            ' Any exception ends the export and its message is shown to the user.
            Try
                ' The header row holds dial name, send mode and address, separated by tabs and
                ' ending in CRLF; every data row has the same three columns.
                sbdContents.Append(CResource.GetResource("ListColumn_DialName", "", "") & vbTab & CResource.GetResource("ListColumn_SendMode", "", "") & vbTab & CResource.GetResource("ListColumn_Address", "", "") & vbCrLf)
                With objAddress.AbbrCollection
                    If .Count > 0 Then
                        For i = 0 To .Count - 1
                            With .Item(i)
                                ' Only slots for which IsEntry is True are written; a collection
                                ' with no such slot, or an empty one, ends at the no-data message.
                                If .IsEntry() Then
                                    sbdContents.Append(.Name & vbTab)
                                    ' The send-mode name and the address text both come from the
                                    ' parameter info; the two Nothing arguments are passed to
                                    ' GetAddressPhone as given.
                                    sbdContents.Append(objParameterInfo.GetSendModeNameSpeedDial(.SendConfiguration.AddressInfo.SendMode) & vbTab)
                                    sbdContents.Append(objParameterInfo.GetAddressPhone(.SendConfiguration.AddressInfo, Nothing, Nothing))
                                    sbdContents.Append(vbCrLf)
                                    ' Set on the first written row, and tested after the loop to
                                    ' decide whether a save dialog appears.
                                    detData = True
                                End If
                            End With
                        Next
                    End If
                End With
                If Not detData Then
                    ' Returning inside the Try still runs the Finally block.
                    objMessageBox.ShowMsgWithProduct("Error_NoDataSaving", MessageBoxButtons.OK)
                    Return
                End If
                ' The default file name is the localized item name, an underscore, the 14-digit
                ' timestamp and .txt; the filter shows only .txt files.
                Dim filePath As String = DRADEVIO.bt.psa.v2.Library.FileUtility.CTextUtility.OpenSaveFileDialog(CResource.GetResource("FileItem_Address", "", "") & "_" & GetTimeStamp() & ".txt", CResource.GetResource("FileType_AddressData", "", "") & "|*.txt")
                ' An empty path returns without writing anything and without showing a message.
                If filePath = "" Then Return
                ' Encoding.Default is the platform's default encoding, so the bytes written depend
                ' on the machine that writes the file.
                DRADEVIO.bt.psa.v2.Library.FileUtility.CTextUtility.WriteStringBuilderFile(filePath, sbdContents, System.Text.Encoding.Default)
                ' The completion message is shown only after the write call returns without an
                ' exception.
                objMessageBox.ShowMsgWithProduct("Message_CompleteCreateTabTextFile", MessageBoxButtons.OK)
            Catch ex As Exception
                ' Exception details are not shown; the user sees only the generic export-failed
                ' message.
                objMessageBox.ShowErrorMsg("Error_FailedExport", "")
            Finally
                sbdContents = Nothing
                objMessageBox = Nothing
            End Try
        End Sub

        ''' <summary>
        ''' Trackの保存（タブ区切りテキスト）
        ''' </summary>
        ''' <param name="objTrackCollection">トラック情報コレクション</param>
        Public Shared Sub SaveTabTextTrack(ByVal objTrackCollection As CTrackInfoCollection, ByVal objParameterInfo As CParameterInfo, ByVal objAuthSetting As DataObject.Device.UserAuth.CAuthSetting)
            ' Builds the same kind of file as the address export, but its column layout depends on
            ' the track type in the auth settings.
            Dim sbdContents As System.Text.StringBuilder = New System.Text.StringBuilder
            Dim objMessageBox As CMessageBox = New CMessageBox(objParameterInfo.MessageBoxTitle)
            Dim detData As Boolean = False
            Dim i As Integer
            Try
                ' TrackType is compared with the literal "Password" case-sensitively; any other
                ' value, blank included, gives the name layout. The password layout has 8 columns
                ' and the name layout has 7.
                If objAuthSetting.TrackMode.TrackType = "Password" Then
                    sbdContents.Append(CResource.GetResource("ListColumn_TrackPassword", "", "") & vbTab & CResource.GetResource("ListColumn_File_Name", "", "") & vbTab)
                Else
                    sbdContents.Append(CResource.GetResource("ListColumn_TrackName", "", "") & vbTab)
                End If
                ' The six limit and counter columns follow either layout, so the last column is
                ' always the black-and-white counter.
                sbdContents.Append(CResource.GetResource("ListColumn_File_Limit_Total", "", "") & vbTab & _
                                   CResource.GetResource("ListColumn_File_Limit_Color", "", "") & vbTab & _
                                   CResource.GetResource("ListColumn_File_Limit_Bw", "", "") & vbTab & _
                                   CResource.GetResource("ListColumn_File_Counter_Total", "", "") & vbTab & _
                                   CResource.GetResource("ListColumn_File_Counter_Color", "", "") & vbTab & _
                                   CResource.GetResource("ListColumn_File_Counter_Bw", "", "") & vbCrLf)
                With objTrackCollection
                    If .Count > 0 Then
                        For i = 0 To .Count - 1
                            With .Item(i)
                                If .IsEntry() Then
                                    ' The row test repeats the header test for each entry, which
                                    ' keeps every row's column count equal to the header's.
                                    If objAuthSetting.TrackMode.TrackType = "Password" Then
                                        sbdContents.Append(.TrackSetting.TrackPassword & vbTab)
                                        sbdContents.Append(.TrackSetting.TrackInfo & vbTab)
                                    Else
                                        sbdContents.Append(.TrackSetting.TrackName & vbTab)
                                    End If
                                    ' Each limit column shows the number when that limit is on and
                                    ' the localized no-limit text when it is off; for example,
                                    ' total on at 500 with color off gives 500 and then the
                                    ' no-limit text.
                                    If .TrackSetting.TotalPrint.IsLimitOn Then
                                        sbdContents.Append(.TrackSetting.TotalPrint.Limit & vbTab)
                                    Else
                                        sbdContents.Append(CResource.GetResource("No_Limit_Setting", "", "") & vbTab)
                                    End If
                                    If .TrackSetting.ColorPrint.IsLimitOn Then
                                        sbdContents.Append(.TrackSetting.ColorPrint.Limit & vbTab)
                                    Else
                                        sbdContents.Append(CResource.GetResource("No_Limit_Setting", "", "") & vbTab)
                                    End If
                                    If .TrackSetting.BwPrint.IsLimitOn Then
                                        sbdContents.Append(.TrackSetting.BwPrint.Limit & vbTab)
                                    Else
                                        sbdContents.Append(CResource.GetResource("No_Limit_Setting", "", "") & vbTab)
                                    End If
                                    ' The counter names "Total", "FullColor" and "Bw" are passed
                                    ' as literal strings, and the returned value is turned into
                                    ' text by the & operator.
                                    sbdContents.Append(.TrackCounter.TotalCounterList.GetCounterValue("Total") & vbTab)
                                    sbdContents.Append(.TrackCounter.TotalCounterList.GetCounterValue("FullColor") & vbTab)
                                    sbdContents.Append(.TrackCounter.TotalCounterList.GetCounterValue("Bw") & vbCrLf)
                                    ' Only entries that pass IsEntry set this flag, the same as in
                                    ' the address export.
                                    detData = True
                                End If
                            End With
                        Next
                    End If
                End With
                If Not detData Then
                    objMessageBox.ShowMsgWithProduct("Error_NoDataSaving", MessageBoxButtons.OK)
                    Return
                End If
                ' Uses the track item name and file type, with the same timestamped naming as the
                ' address export.
                Dim filePath As String = DRADEVIO.bt.psa.v2.Library.FileUtility.CTextUtility.OpenSaveFileDialog(CResource.GetResource("FileItem_Track", "", "") & "_" & GetTimeStamp() & ".txt", CResource.GetResource("FileType_TrackData", "", "") & "|*.txt")
                If filePath = "" Then Return
                DRADEVIO.bt.psa.v2.Library.FileUtility.CTextUtility.WriteStringBuilderFile(filePath, sbdContents, System.Text.Encoding.Default)
                objMessageBox.ShowMsgWithProduct("Message_CompleteCreateTabTextFile", MessageBoxButtons.OK)
            Catch ex As Exception
                ' Any exception raised while building, choosing the path or writing leads to this
                ' one message.
                objMessageBox.ShowErrorMsg("Error_FailedExport", "")
            Finally
                sbdContents = Nothing
                objMessageBox = Nothing
            End Try
        End Sub

        ''' <summary>
        ''' Userの保存（タブ区切りテキスト）
        ''' </summary>
        ''' <param name="objUserCollection">ユーザー情報コレクション</param>
        Public Shared Sub SaveTabTextUser(ByVal objUserCollection As CUserInfoCollection, ByVal objParameterInfo As CParameterInfo)
            ' Writes 8 columns per user: name, address, three limits and three counters, always in
            ' this order, with no layout switch.
            Dim sbdContents As System.Text.StringBuilder = New System.Text.StringBuilder
            Dim objMessageBox As CMessageBox = New CMessageBox(objParameterInfo.MessageBoxTitle)
            Dim detData As Boolean = False
            Dim i As Integer
            Try
                sbdContents.Append(CResource.GetResource("ListColumn_UserName", "", "") & vbTab & _
                                   CResource.GetResource("ListColumn_UserAddress", "", "") & vbTab & _
                                   CResource.GetResource("ListColumn_File_Limit_Total", "", "") & vbTab & _
                                   CResource.GetResource("ListColumn_File_Limit_Color", "", "") & vbTab & _
                                   CResource.GetResource("ListColumn_File_Limit_Bw", "", "") & vbTab & _
                                   CResource.GetResource("ListColumn_File_Counter_Total", "", "") & vbTab & _
                                   CResource.GetResource("ListColumn_File_Counter_Color", "", "") & vbTab & _
                                   CResource.GetResource("ListColumn_File_Counter_Bw", "", "") & vbCrLf)
                With objUserCollection
                    If .Count > 0 Then
                        For i = 0 To .Count - 1
                            With .Item(i)
                                ' Skips slots for which IsEntry is False; if none are found, the
                                ' no-data message is shown instead of a save dialog.
                                If .IsEntry() Then
                                    sbdContents.Append(.AuthUserSetting.UserName & vbTab)
                                    sbdContents.Append(.AuthUserSetting.Address & vbTab)
                                    ' Uses the same on/off rule for each limit as the track
                                    ' export.
                                    If .AuthUserSetting.TotalPrint.IsLimitOn Then
                                        sbdContents.Append(.AuthUserSetting.TotalPrint.Limit & vbTab)
                                    Else
                                        sbdContents.Append(CResource.GetResource("No_Limit_Setting", "", "") & vbTab)
                                    End If
                                    If .AuthUserSetting.ColorPrint.IsLimitOn Then
                                        sbdContents.Append(.AuthUserSetting.ColorPrint.Limit & vbTab)
                                    Else
                                        sbdContents.Append(CResource.GetResource("No_Limit_Setting", "", "") & vbTab)
                                    End If
                                    If .AuthUserSetting.BwPrint.IsLimitOn Then
                                        sbdContents.Append(.AuthUserSetting.BwPrint.Limit & vbTab)
                                    Else
                                        sbdContents.Append(CResource.GetResource("No_Limit_Setting", "", "") & vbTab)
                                    End If
                                    ' Reads the same three counter names as the track export, from
                                    ' the user's auth counter.
                                    sbdContents.Append(.AuthCounter.TotalCounterList.GetCounterValue("Total") & vbTab)
                                    sbdContents.Append(.AuthCounter.TotalCounterList.GetCounterValue("FullColor") & vbTab)
                                    sbdContents.Append(.AuthCounter.TotalCounterList.GetCounterValue("Bw") & vbCrLf)
                                    detData = True
                                End If
                            End With
                        Next
                    End If
                End With
                If Not detData Then
                    objMessageBox.ShowMsgWithProduct("Error_NoDataSaving", MessageBoxButtons.OK)
                    Return
                End If
                ' Uses the user item name and file type, with the same timestamped naming.
                Dim filePath As String = DRADEVIO.bt.psa.v2.Library.FileUtility.CTextUtility.OpenSaveFileDialog(CResource.GetResource("FileItem_User", "", "") & "_" & GetTimeStamp() & ".txt", CResource.GetResource("FileType_UserData", "", "") & "|*.txt")
                If filePath = "" Then Return
                DRADEVIO.bt.psa.v2.Library.FileUtility.CTextUtility.WriteStringBuilderFile(filePath, sbdContents, System.Text.Encoding.Default)
                objMessageBox.ShowMsgWithProduct("Message_CompleteCreateTabTextFile", MessageBoxButtons.OK)
            Catch ex As Exception
                ' The message is the same for every exception.
                objMessageBox.ShowErrorMsg("Error_FailedExport", "")
            Finally
                sbdContents = Nothing
                objMessageBox = Nothing
            End Try
        End Sub

        ''' <summary>
        ''' 日時取得
        ''' </summary>
        ''' <returns>文字列(yyyyMMddHHmmss)</returns>
        Private Shared Function GetTimeStamp() As String
            ' Date.Now is read once, so all six parts come from the same moment.
            Dim dateNow As Date = Date.Now
            ' Month, day, hour, minute and second are padded to two digits and the year is used as
            ' is, giving yyyyMMddHHmmss in 24-hour local time; for example, 9:05:03 ends the
            ' string with 090503.
            Return dateNow.Year.ToString() _
                    & dateNow.Month.ToString().PadLeft(2, "0"c) _
                    & dateNow.Day.ToString().PadLeft(2, "0"c) _
                    & dateNow.Hour.ToString().PadLeft(2, "0"c) _
                    & dateNow.Minute.ToString().PadLeft(2, "0"c) _
                    & dateNow.Second.ToString().PadLeft(2, "0"c)
        End Function
#End Region

#End Region

    End Class

End Namespace
