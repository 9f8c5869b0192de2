' Static helpers that wrap a user authentication settings object for the settings screen: edit and
' error flag queries, a check for the User+Track common control mode, validation, combo-box item
' lists and upper-casing of the NTLM domain. Validator is the entry point for checking. It runs
' the single-item check through Validater first, and only when that passes does it call
' SecurityValidator, which tests the settings against the security level held in CSecurity. The
' class keeps no state: every method works on the objects passed in, and each list builder returns
' a new ArrayList on every call.
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth
Imports DRADEVIO.bt.psa.v2.Library.Combo
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace Utility
    ''' <summary>
    ''' AuthSettingを操作するクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CAuthSetting

#Region "更新フラグ操作 : IsEdited、IsError"
        '----------------------------------------------------------------------
        '更新フラグ操作 : IsEdited、IsError
        '----------------------------------------------------------------------
        ''' <summary>
        ''' 指定したオブジェクトがいずれかの要素が編集されているか確認する
        ''' </summary>
        ''' <param name="objAuthSetting">ユーザー認証設定データ</param>
        ''' <returns>True:編集されている False:編集されていない</returns>
        ''' <remarks></remarks>
        Public Shared Function IsEdited(ByVal objAuthSetting As UserAuth.CAuthSetting) As Boolean

            ' Delegates to the settings object's own IsEdited property; passing Nothing raises a
            ' NullReferenceException here.
            Return objAuthSetting.IsEdited

        End Function
        ''' <summary>
        ''' 指定したオブジェクトでいずれかの要素が不正値であるか確認する
        ''' </summary>
        ''' <param name="objAuthSetting">ユーザー認証設定データ</param>
        ''' <returns>True:不正値である False:不正値ではない</returns>
        ''' <remarks></remarks>
        Public Shared Function IsError(ByVal objAuthSetting As UserAuth.CAuthSetting) As Boolean

            ' Same pattern as IsEdited, reading the object's own IsError property.
            Return objAuthSetting.IsError

        End Function
#End Region

#Region "IsUserAuthAndTrack : コモン制御モードがUser認証+Track認証であるか"
        '----------------------------------------------------------------------
        'IsUserAuthAndTrack : コモン制御モードがUser認証+Track認証であるか
        '----------------------------------------------------------------------
        ''' <summary>
        ''' コモン制御モードがUser認証+Track認証であるか
        ''' </summary>
        ''' <param name="objAuthSetting">ユーザー認証設定データ</param>
        ''' <returns>True:コモン制御モードがUser認証+Track認証である False:コモン制御モードがUser認証+Track認証でない</returns>
        ''' <remarks></remarks>
        Public Shared Function IsUserAuthAndTrack(ByVal objAuthSetting As UserAuth.CAuthSetting) As Boolean

            ' True only when SimpleAuthenticateMode equals EAuthModeSimple.UserAuthAndTrack; every
            ' other mode gives False.
            Return UserAuth.CAuthSetting.EAuthModeSimple.UserAuthAndTrack = objAuthSetting.SimpleAuthenticateMode

        End Function
#End Region

#Region "Validator : 指定したオブジェクトを検証する"
        '----------------------------------------------------------------------
        '指定したオブジェクトを検証する
        '----------------------------------------------------------------------
        ''' <summary>
        ''' 指定したオブジェクトを検証する
        ''' </summary>
        ''' <param name="objAuthSetting">ユーザー認証設定データ</param>
        ''' <param name="objSecurity">セキュリティ設定データ</param>
        ''' <param name="strErrorResource">エラーリソース名(出力)</param>
        ''' <param name="strSecurityErrorResourceList">セキュリティエラーのリソース名リスト(出力)</param>
        ''' <param name="objSecurityErrorItemList">セキュリティエラーのエラー項目リスト</param>
        ''' <returns>True:問題なし False:エラーあり</returns>
        ''' <remarks></remarks>
        Public Shared Function Validator( _
            ByVal objAuthSetting As UserAuth.CAuthSetting, _
            ByVal objSecurity As CSecurity, _
            ByRef strErrorResource As String, _
            ByRef strSecurityErrorResourceList() As String, _
            ByRef objSecurityErrorItemList() As Fixed.AUTH_SETTING _
        ) As Boolean
            ' Reset first so that no value left in the caller's variable is returned. It is
            ' refilled only when the single-item check fails, so a security-only failure leaves it
            ' reset and reports its messages through the security arrays instead.
            strErrorResource = ""

            ' Single-item validation runs first. On failure, its status and format pattern are
            ' turned into one error resource name and the method returns at once, so
            ' SecurityValidator is never reached and both security arrays stay as the caller
            ' passed them.
            If Not Validater.Execute(objAuthSetting) Then
                strErrorResource = CValidateError.ToResource( _
                    Validater.ErrorStatus, _
                    Validater.ErrorFormatPatternValue _
                )
                Return False
            End If

            ' セキュリティ設定とのかねあい
            If Not CAuthSetting.SecurityValidator( _
                objAuthSetting, _
                objSecurity, _
                strSecurityErrorResourceList, _
                objSecurityErrorItemList _
            ) Then
                ' A security conflict marks the whole settings object with ALLERROR, while the
                ' items that caused it are reported separately through objSecurityErrorItemList.
                objAuthSetting.EditFlag = CEnumDefine.EEditFlag.ALLERROR
                Return False

            End If

            ' Reached only when both checks pass; strErrorResource is still reset, and the
            ' security arrays are unchanged from what the caller passed in.
            Return True

        End Function
#End Region

#Region "GetLimitActionItemList : Limit動作の取得"
        '----------------------------------------------------------------------
        'GetLimitActionItemList : Limit動作の取得
        '----------------------------------------------------------------------
        ''' <summary>
        ''' Limit動作のリストを返す
        ''' </summary>
        ''' <returns>Limit動作の一覧</returns>
        ''' <remarks></remarks>
        Public Shared Function GetLimitActionItemList() As ArrayList
            Dim list As New ArrayList()
            With list
                ' Each item pairs a fixed key string with display text looked up from resources;
                ' the list order follows the order of the Add calls.
                .Add(New CComboBoxListItem("Passing", CResource.GetResource("LimitAction_Passing", "", "")))
                .Add(New CComboBoxListItem("NoPassing", CResource.GetResource("LimitAction_NoPassing", "", "")))
            End With
            Return list

        End Function
#End Region

#Region "GetAuthTypeItemList : 認証区分の取得"
        '----------------------------------------------------------------------
        'GetAuthTypeItemList : 認証区分の取得
        '----------------------------------------------------------------------
        ''' <summary>
        '''  認証区分のリストを返す
        ''' </summary>
        ''' <returns>認証区分の一覧</returns>
        ''' <remarks></remarks>
        Public Shared Function GetAuthTypeItemList() As ArrayList
            Dim list As New ArrayList()
            With list
                ' Same key-plus-resource-text pattern as the limit action list, with Device placed
                ' before Server.
                .Add(New CComboBoxListItem("Device", CResource.GetResource("AuthType_Device", "", "")))
                .Add(New CComboBoxListItem("Server", CResource.GetResource("AuthType_Server", "", "")))
            End With
            Return list

        End Function
#End Region

#Region "GetServerTypeItemList : サーバ認証する際のネットワークの取得"
        '----------------------------------------------------------------------
        'GetServerTypeItemList : サーバ認証する際のネットワークの取得
        '----------------------------------------------------------------------
        ''' <summary>
        '''  サーバ認証する際のネットワークのリストを返す
        ''' </summary>
        ''' <returns>認証区分の一覧</returns>
        ''' <remarks></remarks>
        Public Shared Function GetServerTypeItemList() As ArrayList
            Dim list As New ArrayList()
            With list
                ' Four server network types in fixed order; each key string reappears as the
                ' suffix of its resource name, e.g. key Ntlmv2 with ServerType_Ntlmv2.
                .Add(New CComboBoxListItem("ActiveDirectory", CResource.GetResource("ServerType_ActiveDirectory", "", "")))
                .Add(New CComboBoxListItem("Ntlm", CResource.GetResource("ServerType_Ntlm", "", "")))
                .Add(New CComboBoxListItem("Ntlmv2", CResource.GetResource("ServerType_Ntlmv2", "", "")))
                .Add(New CComboBoxListItem("Nds", CResource.GetResource("ServerType_Nds", "", "")))
            End With
            Return list

        End Function

#End Region

#Region "SecurityValidator : セキュリティ設定をもとに検証する"
        '----------------------------------------------------------------------
        'SecurityValidator : セキュリティ設定をもとに検証する
        '----------------------------------------------------------------------
        ''' <summary>
        ''' セキュリティ設定をもとに検証する
        ''' </summary>
        ''' <param name="objAuthSetting">ユーザー認証設定データ</param>
        ''' <param name="objSecurity">セキュリティ設定データ</param>
        ''' <param name="strErrorResource">エラーリソース名(出力)</param>
        ''' <param name="objErrorItem">エラーのあった項目</param>
        ''' <returns>True:エラーなし  False:エラーあり</returns>
        ''' <remarks></remarks>
        Public Shared Function SecurityValidator( _
            ByVal objAuthSetting As UserAuth.CAuthSetting, _
            ByVal objSecurity As CSecurity, _
            ByRef strErrorResource() As String, _
            ByRef objErrorItem() As Fixed.AUTH_SETTING _
        ) As Boolean

            ' セキュリティレベルがHigh以外であればチェックしない
            If Not objSecurity.IsSerurityLevelHigh Then
                ' Below High level the checks are skipped entirely, and True is returned without
                ' touching either output array.
                Return True
            End If

            ' Counts the violations found so far. It serves as the next free index and, at the
            ' end, equals the number of entries in each array.
            Dim intCount As Integer = 0

            ' コモン制御モード(Suspend Print)
            If objAuthSetting.CommonMode.IsNoAuthPrintOn = True Then
                ' Both arrays grow by one slot together, so an item and its message always share
                ' an index, and ReDim Preserve keeps the earlier entries. Example: with List and
                ' Public User on but no-auth print off, List goes to index 0 and Public User to
                ' index 1, and both arrays end with length 2.
                ReDim Preserve objErrorItem(intCount)
                ReDim Preserve strErrorResource(intCount)
                objErrorItem(intCount) = Fixed.AUTH_SETTING.CommonMode_NoAuthPrintOn
                strErrorResource(intCount) = "Error_SecurityMode_BanNoAuthPrint"
                intCount += 1
            End If

            ' 認証モード (List)
            If objAuthSetting.AuthMode.IsListOn = True Then
                ' Second check in the fixed order; its entry lands at index 0 or 1, depending on
                ' whether the first check added one.
                ReDim Preserve objErrorItem(intCount)
                ReDim Preserve strErrorResource(intCount)
                objErrorItem(intCount) = Fixed.AUTH_SETTING.AuthMode_ListOn
                strErrorResource(intCount) = "Error_SecurityMode_BanUserListOn"
                intCount += 1
            End If

            ' 認証モード (Public User)
            If objAuthSetting.AuthMode.IsPublicUser = True Then
                ' Last check; its index is 0, 1 or 2, depending on how many of the two earlier
                ' checks added an entry.
                ReDim Preserve objErrorItem(intCount)
                ReDim Preserve strErrorResource(intCount)
                objErrorItem(intCount) = Fixed.AUTH_SETTING.AuthMode_PublicUser
                strErrorResource(intCount) = "Error_SecurityMode_BanPublicUser"
                intCount += 1
            End If

            ' Any single violation gives False, and all three checks have run by now, so the
            ' caller receives every conflict at once rather than only the first.
            If intCount > 0 Then
                Return False
            Else
                Return True
            End If

        End Function
#End Region

#Region "UpdateSmbData : NTLMドメイン名の英字を大文字に変換する"
        '----------------------------------------------------------------------
        'UpdateSmbData : NTLMドメイン名の英字を大文字に変換する
        '----------------------------------------------------------------------
        ''' <summary>
        ''' NTLMドメイン名の英字を大文字に変換する
        ''' </summary>
        ''' <param name="oAuthSetting">ユーザ認証設定情報</param>
        ''' <remarks></remarks>
        Public Shared Sub UpdateSmbData(ByVal oAuthSetting As UserAuth.CAuthSetting)
            ' Overwrites the domain in place on the passed object, so the caller's own settings
            ' change; nothing is returned.
            oAuthSetting.AuthMode.ServerSetting.NtlmDomain = CStringUtil.ConvertToUpper(oAuthSetting.AuthMode.ServerSetting.NtlmDomain)
        End Sub
#End Region

    End Class
End Namespace
