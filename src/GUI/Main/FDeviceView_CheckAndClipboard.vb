' Validates pending edits before a write, and moves address book, track and local user collections
' between this view and the plugin's clipboard. The write check gets per-category edited and error
' flags through AskEditedOrError. It refuses the write when any listed category has errors or the
' IP filter check fails; otherwise it groups the edited categories into three write targets
' returned through ByRef flags. Clipboard copies wrap a collection in a CDragData stamped with
' this view's device management info, and every paste or count reads the plugin clipboard back,
' treating absent, mismatched or failing data as empty. Changing the authentication mode runs a
' wizard and, on success, copies its results into all three device data sets and refreshes the
' view.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.Transfer
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psda.pluginAction.PluginImpl
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant


Namespace GUI.Main

    Partial Public Class FDeviceView
        Inherits System.Windows.Forms.Form

#Region "Fields"

#End Region


#Region "エラーチェック"

        ''' <summary>書き込み開始時のエラーチェック</summary>
        ''' <param name="blnDoWriteAdmin">管理者権限書き込み情報設定欄</param>
        ''' <param name="blnDoWriteAuth">認証情報書き込み情報設定欄</param>
        ''' <param name="blnDoWriteAbbr">アドレス帳情報書き込み情報設定欄</param>
        ''' <returns>書き込み実行判定</returns>
        ''' <remarks>2004/01/11 書き込み可否判定処理（まとめ）</remarks>
        Private Function CheckWriteData(ByRef blnDoWriteAdmin As Boolean, ByRef blnDoWriteAuth As Boolean, ByRef blnDoWriteAbbr As Boolean) As Boolean


            ' Decides whether a write may start and what to write. Error categories are checked
            ' first, then the IP filter, then the edited flags. The three ByRef flags are assigned
            ' only after the error and IP filter checks pass, so on an early False return they
            ' keep whatever the caller passed in.
            Dim objCheckResult As New CCheckResult
            Dim strMsg As String = ""

            ' AskEditedOrError fills both the Errors and Edited sets of objCheckResult, and every
            ' later decision here reads only that result, so it must run before any check.
            AskEditedOrError(objCheckResult)

            'エラーチェック
            If objCheckResult.Errors.Auth Then
                ' Error texts are joined with ", " between entries; the first is appended with no
                ' separator because strMsg starts empty. With Auth and Group errors, for example,
                ' strMsg becomes the auth text, then ", ", then the group text.
                strMsg = strMsg & CResource.GetResource("Message_CannotWriteByAuthDataError")
            End If
            If objCheckResult.Errors.Track Then
                If strMsg <> "" Then strMsg = strMsg & ", "
                strMsg = strMsg & CResource.GetResource("Message_CannotWriteByTrackDataError")
            End If
            If objCheckResult.Errors.User Then
                If strMsg <> "" Then strMsg = strMsg & ", "
                strMsg = strMsg & CResource.GetResource("Message_CannotWriteByUserDataError")
            End If
            If objCheckResult.Errors.Abbr Then
                If strMsg <> "" Then strMsg = strMsg & ", "
                strMsg = strMsg & CResource.GetResource("Message_CannotWriteByAddressDataError")
            End If
            If objCheckResult.Errors.Group Then
                If strMsg <> "" Then strMsg = strMsg & ", "
                strMsg = strMsg & CResource.GetResource("Message_CannotWriteByGroupDataError")
            End If
            If objCheckResult.Errors.Program Then
                If strMsg <> "" Then strMsg = strMsg & ", "
                strMsg = strMsg & CResource.GetResource("Message_CannotWriteByProgramDataError")
            End If
            If objCheckResult.Errors.Subject Then
                If strMsg <> "" Then strMsg = strMsg & ", "
                strMsg = strMsg & CResource.GetResource("Message_CannotWriteBySubjectDataError")
            End If
            If objCheckResult.Errors.Content Then
                If strMsg <> "" Then strMsg = strMsg & ", "
                strMsg = strMsg & CResource.GetResource("Message_CannotWriteByContentDataError")
            End If
            If objCheckResult.Errors.PrefixSuffix Then
                If strMsg <> "" Then strMsg = strMsg & ", "
                strMsg = strMsg & CResource.GetResource("Message_CannotWriteByPrefixDataError")
            End If
            ' Any collected text means at least one category failed. The closing
            ' Message_CannotWrite text is appended right after the last entry with no separator,
            ' the whole message is shown in one dialog, and the write is refused.
            If strMsg <> "" Then
                strMsg = strMsg & CResource.GetResource("Message_CannotWrite")
                m_MessageBox.ShowDetailMsg(Me, strMsg)
                Return False
            End If

            '一般使用者設定
            If DoAdminSetting() Then
                ' Reaching this point means strMsg is still empty, so the dialog holds only the IP
                ' filter text. This validation of the admin setting in m_DeviceInfo.DeviceData
                ' runs only when DoAdminSetting returns True.
                If CAdmin.IpFilteringValidator(m_DeviceInfo.DeviceData.DeviceAdminSetting) = False Then
                    strMsg = strMsg & CResource.GetResource("Message_CannotWriteByIpFilterDataError")

                    m_MessageBox.ShowDetailMsg(Me, strMsg)
                    Return False
                End If
            End If

            '書き込みを行うものの判定
            blnDoWriteAuth = objCheckResult.Edited.Auth _
                                Or objCheckResult.Edited.Track _
                                Or objCheckResult.Edited.User
            ' Auth, track and user edits form one authentication target, and address book, group,
            ' program key, subject, content and prefix/suffix edits form the address book target;
            ' admin stands alone. For example, an edit to groups only gives blnDoWriteAbbr True
            ' and the other two flags False.
            blnDoWriteAbbr = objCheckResult.Edited.Abbr _
                                Or objCheckResult.Edited.Group _
                                Or objCheckResult.Edited.Program _
                                Or objCheckResult.Edited.Subject _
                                Or objCheckResult.Edited.Content _
                                Or objCheckResult.Edited.PrefixSuffix
            blnDoWriteAdmin = objCheckResult.Edited.Admin

            '書き込むものがない場合の判定
            If blnDoWriteAuth Or blnDoWriteAbbr Or blnDoWriteAdmin Then
                ' True means at least one of the three targets has edits and the caller may write.
                Return True
            Else
                ' Here the flags have already been assigned and are all False, so the caller sees
                ' nothing to write along with the False result after the user is told nothing was
                ' edited.
                strMsg = strMsg & CResource.GetResource("Message_NoEdited")
                m_MessageBox.ShowDetailMsg(Me, strMsg)
                Return False
            End If

        End Function


        ''' <summary>認証設定のエラーチェック</summary>
        ''' <param name="objAuthSetting">チェック項目</param>
        ''' <param name="blnEdited">編集されているか</param>
        ''' <param name="blnError">エラーが発生しているか</param>
        ''' <remarks></remarks>
        Private Sub CheckAuthSettingUpdate(ByVal objAuthSetting As DataObject.Device.UserAuth.CAuthSetting, ByRef blnEdited As Boolean, ByRef blnError As Boolean)
            ' The Check*Update helpers here that take data follow this pattern: both flags are
            ' reset, the error test runs and wins, and the edited test runs only without an error,
            ' so at most one flag ends True. An auth setting that is both erroneous and edited
            ' reports blnError True and blnEdited False.
            blnEdited = False
            blnError = False

            If CAuthSetting.IsError(objAuthSetting) Then
                blnError = True
            Else
                If CAuthSetting.IsEdited(objAuthSetting) Then
                    blnEdited = True
                End If
            End If
        End Sub

        ''' <summary>部門情報のエラーチェック</summary>
        ''' <param name="objTrackCollection">チェック項目</param>
        ''' <param name="blnEdited">編集されているか</param>
        ''' <param name="blnError">エラーが発生しているか</param>
        ''' <remarks></remarks>
        Private Sub CheckTrackUpdate(ByVal objTrackCollection As DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.CTrackInfoCollection, ByRef blnEdited As Boolean, ByRef blnError As Boolean)
            ' Same error-first rule, applied through CTrack to the whole track collection at once.
            blnEdited = False
            blnError = False

            If CTrack.IsError(objTrackCollection) Then
                blnError = True
            Else
                If CTrack.IsEdited(objTrackCollection) Then
                    blnEdited = True
                End If
            End If
        End Sub

        ''' <summary>ローカルユーザー情報のエラーチェック</summary>
        ''' <param name="objUserCollection">チェック項目</param>
        ''' <param name="blnEdited">編集されているか</param>
        ''' <param name="blnError">エラーが発生しているか</param>
        ''' <remarks></remarks>
        Private Sub CheckUserUpdate(ByVal objUserCollection As DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.CUserInfoCollection, ByRef blnEdited As Boolean, ByRef blnError As Boolean)
            ' Error-first rule for the local user collection through CUser; edits are not reported
            ' while any error exists.
            blnEdited = False
            blnError = False

            If CUser.IsError(objUserCollection) Then
                blnError = True
            Else
                If CUser.IsEdited(objUserCollection) Then
                    blnEdited = True
                End If
            End If
        End Sub

        ''' <summary>アドレス帳ワンタッチキーのエラーチェック</summary>
        ''' <param name="objAbbrCollection">チェック項目</param>
        ''' <param name="blnEdited">編集されているか</param>
        ''' <param name="blnError">エラーが発生しているか</param>
        ''' <remarks></remarks>
        Private Sub CheckAbbrUpdate(ByVal objAbbrCollection As DataObject.Device.Address.CAbbrCollection, ByRef blnEdited As Boolean, ByRef blnError As Boolean)
            ' Address book entries are checked as one collection via CAbbr; an error suppresses
            ' the edited flag.
            blnEdited = False
            blnError = False

            If CAbbr.IsError(objAbbrCollection) Then
                blnError = True
            Else
                If CAbbr.IsEdited(objAbbrCollection) Then
                    blnEdited = True
                End If
            End If
        End Sub

        ''' <summary>アドレス帳グループのエラーチェック</summary>
        ''' <param name="objGroupAbbrCollection">チェック項目</param>
        ''' <param name="blnEdited">編集されているか</param>
        ''' <param name="blnError">エラーが発生しているか</param>
        ''' <remarks></remarks>
        Private Sub CheckGroupAbbrUpdate(ByVal objGroupAbbrCollection As DataObject.Device.Address.CGroupAbbrCollection, ByRef blnEdited As Boolean, ByRef blnError As Boolean)
            ' Group entries are judged via CGroupAbbr under the same error-first rule.
            blnEdited = False
            blnError = False

            If CGroupAbbr.IsError(objGroupAbbrCollection) Then
                blnError = True
            Else
                If CGroupAbbr.IsEdited(objGroupAbbrCollection) Then
                    blnEdited = True
                End If
            End If
        End Sub

        ''' <summary>プログラムワンタッチキーのエラーチェック</summary>
        ''' <param name="objProgramKeyCollection">チェック項目</param>
        ''' <param name="blnEdited">編集されているか</param>
        ''' <param name="blnError">エラーが発生しているか</param>
        ''' <remarks></remarks>
        Private Sub CheckProgramKeyUpdate(ByVal objProgramKeyCollection As DataObject.Device.Address.CProgramKeyCollection, ByRef blnEdited As Boolean, ByRef blnError As Boolean)
            ' Program keys are judged via CProgramKey under the same error-first rule.
            blnEdited = False
            blnError = False

            If CProgramKey.IsError(objProgramKeyCollection) Then
                blnError = True
            Else
                If CProgramKey.IsEdited(objProgramKeyCollection) Then
                    blnEdited = True
                End If
            End If
        End Sub

        ''' <summary>スキャナの件名チェック</summary>
        ''' <param name="objSubjectSettingList">チェック項目(件名)</param>
        ''' <param name="objParmanentSetting">チェック項目(常設設定)</param>
        ''' <param name="objOriginalParmanentSetting">バックアップ</param>
        ''' <param name="blnEdited">編集されているか</param>
        ''' <param name="blnError">エラーが発生しているか</param>
        ''' <remarks></remarks>
        Private Sub CheckSubjectUpdate(ByVal objSubjectSettingList As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter.CSubjectSettingCollection, ByVal objParmanentSetting As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.CDevicePermanentSetting, ByVal objOriginalParmanentSetting As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.CDevicePermanentSetting, ByRef blnEdited As Boolean, ByRef blnError As Boolean)
            ' The error test looks at the subject list alone, while the edited test compares the
            ' current permanent setting with the original passed as the third argument; the list
            ' itself is not consulted for edits.
            blnEdited = False
            blnError = False

            If CSubjectContent.IsSubjectError(objSubjectSettingList) Then
                blnError = True
            Else
                If CSubjectContent.IsSubjectEdited(objParmanentSetting, objOriginalParmanentSetting) Then
                    blnEdited = True
                End If
            End If
        End Sub


        ''' <summary>スキャナの本文チェック</summary>
        ''' <param name="objContentSettingList">チェック項目(本文)</param>
        ''' <param name="objParmanentSetting">チェック項目(常設設定)</param>
        ''' <param name="objOriginalParmanentSetting">バックアップ</param>
        ''' <param name="blnEdited">編集されているか</param>
        ''' <param name="blnError">エラーが発生しているか</param>
        ''' <remarks></remarks>
        Private Sub CheckContentUpdate(ByVal objContentSettingList As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter.CContentSettingCollection, ByVal objParmanentSetting As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.CDevicePermanentSetting, ByVal objOriginalParmanentSetting As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.CDevicePermanentSetting, ByRef blnEdited As Boolean, ByRef blnError As Boolean)
            ' Mirrors the subject check for body content: errors come from the content list, edits
            ' from comparing the current and original permanent settings.
            blnEdited = False
            blnError = False

            If CSubjectContent.IsContentError(objContentSettingList) Then
                blnError = True
            Else
                If CSubjectContent.IsContentEdited(objParmanentSetting, objOriginalParmanentSetting) Then
                    blnEdited = True
                End If
            End If
        End Sub

        ''' <summary>禁則文字設定のエラーチェック</summary>
        ''' <param name="objPrefixSettingCollection">チェック項目(禁止語句)</param>
        ''' <param name="objSuffixSettingCollection">チェック項目(追加文字)</param>
        ''' <param name="blnEdited">編集されているか</param>
        ''' <param name="blnError">エラーが発生しているか</param>
        ''' <remarks></remarks>
        Private Sub CheckPrefixSuffixUpdate(ByVal objPrefixSettingCollection As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter.CPrefixSettingCollection, ByVal objSuffixSettingCollection As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter.CSuffixSettingCollection, ByRef blnEdited As Boolean, ByRef blnError As Boolean)
            blnEdited = False
            blnError = False

            ' Or, not OrElse, so both the prefix and suffix error checks are evaluated; either one
            ' failing marks the whole prefix/suffix category as erroneous.
            If CPrefixSuffix.IsPrefixError(objPrefixSettingCollection) Or
                CPrefixSuffix.IsSuffixError(objSuffixSettingCollection) Then
                blnError = True
            Else
                ' Edits are reported when either collection changed, and only when neither had an
                ' error.
                If CPrefixSuffix.IsPrefixEdited(objPrefixSettingCollection) Or
                    CPrefixSuffix.IsSuffixEdited(objSuffixSettingCollection) Then
                    blnEdited = True
                End If
            End If
        End Sub

        ''' <summary>管理者設定のエラーチェック</summary>
        ''' <param name="blnEdited">編集されているか</param>
        ''' <param name="blnError">エラーが発生しているか</param>
        ''' <remarks></remarks>
        Private Sub CheckAdminApdate(ByRef blnEdited As Boolean, ByRef blnError As Boolean)
            ' Unlike the other helpers, nothing is evaluated here; both flags are read from state
            ' already held by m_ParameterInfo, so they reflect whatever last set them there.
            With (m_ParameterInfo)
                blnEdited = .AdminSettingOnEdited
                blnError = .AdminSettingOnError
            End With
        End Sub

#End Region

#Region "メソッド"

        ''' <summary>選択中view取得</summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetTargetView() As MdiChild.AbstractMfpView
            ' m_MfpView and m_ParameterInfo.FunctionValueArray are parallel by position: the index
            ' of the selected function in the value array picks the matching view. Array.IndexOf
            ' returns -1 for a missing value, so both must list every selectable function in the
            ' same order.
            Return m_MfpView(Array.IndexOf(m_ParameterInfo.FunctionValueArray, SelectedFunction))
        End Function

        ''' <summary>指定機能のview取得</summary>
        ''' <param name="objFunctionTreeNodeType">対象MFP機能</param>
        ''' <returns>MFP用表示フォーム</returns>
        ''' <remarks></remarks>
        Private Function GetTargetView(ByVal objFunctionTreeNodeType As CGsLpPh20PluginTypes.FunctionTreeNodeType) As MdiChild.AbstractMfpView
            ' Same positional lookup as the parameterless overload, but for a caller-supplied
            ' function node type instead of SelectedFunction.
            Return m_MfpView(Array.IndexOf(m_ParameterInfo.FunctionValueArray, objFunctionTreeNodeType))
        End Function

#Region "クリップボード"

        ''' <summary>クリップボードにアドレス帳をコピー</summary>
        ''' <param name="objAbbrCopyCollection">クリップボードにコピーするアドレス帳</param>
        ''' <remarks></remarks>
        Public Sub ClipBoardCopyAbbr(ByVal objAbbrCopyCollection As DRADEVIO.bt.psa.v2.DataObject.Device.Address.CAbbrCollection)
            ' Builds the clipboard envelope for address book data: device type MFP, data type
            ' ET_ADDRESS, and both payload slots filled from separate Copy calls instead of the
            ' caller's collection itself. Paste and count read V2Data back, so it must hold a
            ' CAbbrCollection.
            Dim objDragData As New CDragData
            With objDragData
                .DeviceType = CDragData.ETransferDeviceType.DI_MFP
                .DataType = CDragData.ETransferDataType.ET_ADDRESS
                .PluginNativeData = objAbbrCopyCollection.Copy
                .V2Data = objAbbrCopyCollection.Copy
            End With
            AddToClipboard(objDragData)
        End Sub

        ''' <summary>クリップボードに部門情報をコピー</summary>
        ''' <param name="objTrackCopyCollection"></param>
        ''' <remarks></remarks>
        Public Sub ClipBoardCopyTrack(ByVal objTrackCopyCollection As DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.CTrackInfoCollection)
            ' Track entries are tagged ET_TRACK, the only data type the track paste and count
            ' methods accept.
            Dim objDragData As New CDragData
            With objDragData
                .DeviceType = CDragData.ETransferDeviceType.DI_MFP
                .DataType = CDragData.ETransferDataType.ET_TRACK
                .PluginNativeData = objTrackCopyCollection.Copy
                .V2Data = objTrackCopyCollection.Copy
            End With
            AddToClipboard(objDragData)
        End Sub

        ''' <summary>クリップボードにローカルユーザー情報をコピー</summary>
        ''' <param name="objUserCopyCollection"></param>
        ''' <remarks></remarks>
        Public Sub ClipBoardCopyUser(ByVal objUserCopyCollection As DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.CUserInfoCollection)
            ' Local users are tagged ET_AUTH, the type the user paste and count methods look for.
            Dim objDragData As New CDragData
            With objDragData
                .DeviceType = CDragData.ETransferDeviceType.DI_MFP
                ' AddToClipboard assigns DeviceManagementInfo again before handing the data on, so
                ' the value finally stored is the one set there.
                .DeviceManagementInfo = m_DeviceManagementInfo.Copy()
                .DataType = CDragData.ETransferDataType.ET_AUTH
                .PluginNativeData = objUserCopyCollection.Copy
                .V2Data = objUserCopyCollection.Copy
            End With
            AddToClipboard(objDragData)
        End Sub

        ''' <summary>クリップボードに任意のデータをコピー（コピー元機種情報付加）</summary>
        ''' <param name="objDragData">コピーするデータ</param>
        ''' <remarks></remarks>
        Private Sub AddToClipboard(ByVal objDragData As CDragData)
            ' Every copy passes through here, so each clipboard entry carries a copy of this
            ' view's device management info; IsClipBoardDataMyDevice and
            ' ClipBoardDeviceManagementInfo depend on it to identify the source device.
            With objDragData
                .DeviceManagementInfo = m_DeviceManagementInfo.Copy()
            End With
            ' Storage is delegated to the plugin object; this form keeps no clipboard state of its
            ' own.
            m_GsLpPh20Plugin.AddToClipboard(objDragData)
        End Sub

        ''' <summary>クリップボードのデータが自分のデバイスのものか確認</summary>
        ''' <param name="objDeviceManagementInfo">調べるデータ</param>
        ''' <returns>確認の結果</returns>
        ''' <remarks></remarks>
        Public Function IsClipBoardDataMyDevice(ByVal objDeviceManagementInfo As CDeviceManagementInfo) As Boolean
            ' Source identity is decided by MAC address alone. The argument must not be Nothing,
            ' because its MacAddress is read directly. Equal addresses give True and any
            ' difference gives False.
            If m_DeviceManagementInfo.MacAddress = objDeviceManagementInfo.MacAddress Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>クリップボードからアドレス帳を取得</summary>
        ''' <returns>アドレス帳</returns>
        ''' <remarks></remarks>
        Public Function ClipBoardPasteAbbr() As DataObject.Device.Address.CAbbrCollection
            ' Starts from a new empty collection that is returned unchanged when the clipboard is
            ' empty, holds another data type or the conversion throws. Callers therefore always
            ' get a collection, never Nothing, and cannot tell those cases apart from empty data.
            Dim objPasteAbbrCollection As New DRADEVIO.bt.psa.v2.DataObject.Device.Address.CAbbrCollection
            Dim objDragData As CDragData
            Try
                objDragData = GetFromClipboard()
                ' Exit Try leaves the block without entering Catch and goes straight to the Return
                ' below.
                If objDragData Is Nothing Then Exit Try
                If objDragData.DataType <> CDragData.ETransferDataType.ET_ADDRESS Then Exit Try
                Dim objAbbrCollection As DataObject.Device.Address.CAbbrCollection
                objAbbrCollection = objDragData.V2Data
                ' The result comes from a Copy call on the stored V2 payload rather than the
                ' stored object, so each paste goes through its own Copy call.
                objPasteAbbrCollection = objAbbrCollection.Copy()
            Catch ex As Exception
            End Try
            Return objPasteAbbrCollection
        End Function

        ''' <summary>クリップボードから部門情報を取得</summary>
        ''' <returns>部門情報</returns>
        ''' <remarks></remarks>
        Public Function ClipBoardPasteTrack() As DataObject.Device.UserAuth.CTrackInfoCollection
            ' Same contract as the address book paste, for tracks: an empty collection comes back
            ' when there is no data, the type is not ET_TRACK, or the CType conversion fails.
            Dim objPasteTrackCollection As New DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.CTrackInfoCollection
            Dim objDragData As CDragData
            Try
                objDragData = GetFromClipboard()
                If objDragData Is Nothing Then Exit Try
                If objDragData.DataType <> CDragData.ETransferDataType.ET_TRACK Then Exit Try
                Dim objTrackInfoCollection As DataObject.Device.UserAuth.CTrackInfoCollection
                objTrackInfoCollection = CType(objDragData.V2Data, DataObject.Device.UserAuth.CTrackInfoCollection)
                objPasteTrackCollection = objTrackInfoCollection.Copy
            Catch ex As Exception
            End Try
            Return objPasteTrackCollection
        End Function

        ''' <summary>クリップボードからローカルユーザー情報を取得</summary>
        ''' <returns>ローカルユーザー情報</returns>
        ''' <remarks></remarks>
        Public Function ClipBoardPasteUser() As DataObject.Device.UserAuth.CUserInfoCollection
            ' User paste requires ET_AUTH; any exception, including a failed cast of V2Data, is
            ' swallowed and yields an empty collection.
            Dim objPasteUserCollection As New DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.CUserInfoCollection
            Dim objDragData As CDragData
            Try
                objDragData = GetFromClipboard()
                If objDragData Is Nothing Then Exit Try
                If objDragData.DataType <> CDragData.ETransferDataType.ET_AUTH Then Exit Try
                Dim objAuthInfoCollection As DataObject.Device.UserAuth.CUserInfoCollection
                objAuthInfoCollection = CType(objDragData.V2Data, DataObject.Device.UserAuth.CUserInfoCollection)
                objPasteUserCollection = objAuthInfoCollection.Copy
            Catch ex As Exception
            End Try
            Return objPasteUserCollection
        End Function

        ''' <summary>クリップボードからコピー元機種を取得</summary>
        ''' <returns>コピー元機種</returns>
        ''' <remarks></remarks>
        Public Function ClipBoardDeviceManagementInfo() As CDeviceManagementInfo
            ' Returns the source device info stamped by AddToClipboard, or Nothing when the
            ' clipboard holds no data or reading it throws. Unlike the paste methods, no data type
            ' check is made.
            Try
                Dim objDragData As CDragData
                objDragData = GetFromClipboard()
                If objDragData Is Nothing Then Exit Try

                Return objDragData.DeviceManagementInfo

            Catch ex As Exception
            End Try
            Return Nothing
        End Function

        ''' <summary>クリップボードコピー元デバイス種類を取得</summary>
        ''' <returns>通信先の種類</returns>
        ''' <remarks></remarks>
        Public Function ClipBoardDeviceType() As CDragData.ETransferDeviceType
            ' Reports which device kind produced the clipboard data; DI_NONE is the answer both
            ' for an empty clipboard and for a read that throws.
            Try
                Dim objDragData As CDragData
                objDragData = GetFromClipboard()
                If objDragData Is Nothing Then Exit Try

                Return objDragData.DeviceType
            Catch ex As Exception
            End Try
            Return CDragData.ETransferDeviceType.DI_NONE
        End Function

        ''' <summary>クリップボードデータの取得</summary>
        ''' <returns>クリップボードにコピーされていたデータ</returns>
        ''' <remarks></remarks>
        Private Function GetFromClipboard() As CDragData
            ' Single access point to the plugin clipboard for every paste, count and source query
            ' in this class file.
            Return m_GsLpPh20Plugin.GetFromClipboard()
        End Function

        ''' <summary>クリップボードに格納されているアドレス帳の件数を返す</summary>
        ''' <returns>アドレス帳の件数</returns>
        ''' <remarks></remarks>
        Public Function ClipBoardCountAbbr() As Integer
            ' Counting applies the same filters as the paste method, so 0 covers an empty
            ' clipboard, data of another type, a failed cast and a genuinely empty collection
            ' alike; a positive count means address book data is present.
            Try
                Dim objDragData As CDragData
                objDragData = GetFromClipboard()
                If objDragData Is Nothing Then
                    Return 0
                End If
                If objDragData.DataType <> CDragData.ETransferDataType.ET_ADDRESS Then
                    Return 0
                End If
                Dim objAbbrCollection As DataObject.Device.Address.CAbbrCollection
                objAbbrCollection = CType(objDragData.V2Data, DataObject.Device.Address.CAbbrCollection)
                Return objAbbrCollection.Count
            Catch ex As Exception
                Return 0
            End Try
        End Function

        ''' <summary>クリップボードに格納されている部門情報の件数を返す</summary>
        ''' <returns>部門情報の件数</returns>
        ''' <remarks></remarks>
        Public Function ClipBoardCountTrack() As Integer
            ' Track counterpart: the result is 0 unless the clipboard holds ET_TRACK data that
            ' converts to a CTrackInfoCollection.
            Try
                Dim objDragData As CDragData
                objDragData = GetFromClipboard()
                If objDragData Is Nothing Then
                    Return 0
                End If
                If objDragData.DataType <> CDragData.ETransferDataType.ET_TRACK Then
                    Return 0
                End If
                Dim objTrackCollection As DataObject.Device.UserAuth.CTrackInfoCollection
                objTrackCollection = CType(objDragData.V2Data, DataObject.Device.UserAuth.CTrackInfoCollection)
                Return objTrackCollection.Count
            Catch ex As Exception
                Return 0
            End Try
        End Function

        ''' <summary>クリップボードに格納されているローカルユーザー情報の件数を返す</summary>
        ''' <returns>ローカルユーザー情報の件数</returns>
        ''' <remarks></remarks>
        Public Function ClipBoardCountUser() As Integer
            ' User counterpart: the result is 0 unless the data is ET_AUTH and converts to a
            ' CUserInfoCollection.
            Try
                Dim objDragData As CDragData
                objDragData = GetFromClipboard()
                If objDragData Is Nothing Then
                    Return 0
                End If
                If objDragData.DataType <> CDragData.ETransferDataType.ET_AUTH Then
                    Return 0
                End If
                Dim objAuthInfoCollection As DataObject.Device.UserAuth.CUserInfoCollection
                objAuthInfoCollection = CType(objDragData.V2Data, DataObject.Device.UserAuth.CUserInfoCollection)
                Return objAuthInfoCollection.Count
            Catch ex As Exception
                Return 0
            End Try
        End Function

#End Region

        Private Sub FDeviceView_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        End Sub

        ''' <summary>
        ''' Runs the authentication validators over objDeviceData in a fixed sequence: auth settings
        ''' first, then all track entries, then all local users, each given the security part of the
        ''' permanent settings. The track and user validators also receive the matching collections
        ''' from objDeviceInfo.DeviceDataB02, and the user validator is told whether track settings
        ''' are visible for that device.
        ''' </summary>
        Private Sub AuthValidatorAfterWizard(ByRef objDeviceData As DRADEVIO.bt.psa.v2.DataObject.Device.CDeviceData, objDeviceInfo As DRADEVIO.bt.psa.v2.DataObject.CDevice)
            Dim strShowValue As String = ""
            Dim strErrorValue() As String = Nothing
            Dim nonvalue_AuthSetting() As Fixed.AUTH_SETTING = Nothing
            With objDeviceData
                CAuthSetting.Validator(.Authentication.AuthSetting, .DeviceAdminSetting.PermanentSetting.Security, strShowValue, strErrorValue, nonvalue_AuthSetting)
                CTrack.AllValidator(.Authentication.AuthSetting, .DeviceAdminSetting.PermanentSetting.Security, .Authentication.TrackCollection, objDeviceInfo.DeviceDataB02.Authentication.TrackCollection)
                CUser.AllValidator(.Authentication.AuthSetting, .DeviceAdminSetting.PermanentSetting.Security, .Authentication.TrackCollection, CUser.IsVisibleTrackSetting(objDeviceInfo), .Authentication.UserCollection, objDeviceInfo.DeviceDataB02.Authentication.UserCollection)
            End With
        End Sub

        ''' <summary>機能制限_ChangeAuth</summary>
        ''' <remarks></remarks>
        Private Sub mnuAuthModeChange_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAuthModeChange.Click
            '機能制限は実行しない

            authUserRevise()

            Dim blnResult As Boolean
            ' The wizard receives the current device and management info plus the plugin's
            ' template, data and help folders, crypto key and message box title; its outcome is
            ' read from ResultDevice and ResultManagementInfo only when Execute returns True.
            Dim objWizard As New ChangeAuthMode.CWizardControl(m_DeviceManagementInfo, m_DeviceInfo, m_GsLpPh20Plugin.Template, Me, m_LogFolderPath, m_GsLpPh20Plugin.DataFolderPath, m_GsLpPh20Plugin.CryptoKey, m_GsLpPh20Plugin.MessageBoxTitle, m_GsLpPh20Plugin.HelpFolderPath)

            blnResult = objWizard.Execute()

            ' On any result other than True nothing in this form is changed.
            If blnResult = True Then
                ' Only the Authentication and DeviceBox sections are taken from the wizard.
                ' DeviceData gets a copy of the wizard's result first, then DeviceDataB01 and
                ' DeviceDataB02 each receive their own Copy of DeviceData's new value, so this
                ' order must be kept.
                m_DeviceInfo.DeviceData.Authentication = objWizard.ResultDevice.DeviceData.Authentication.Copy
                m_DeviceInfo.DeviceDataB01.Authentication = m_DeviceInfo.DeviceData.Authentication.Copy
                m_DeviceInfo.DeviceDataB02.Authentication = m_DeviceInfo.DeviceData.Authentication.Copy
                m_DeviceInfo.DeviceData.DeviceBox = objWizard.ResultDevice.DeviceData.DeviceBox.Copy
                m_DeviceInfo.DeviceDataB01.DeviceBox = m_DeviceInfo.DeviceData.DeviceBox.Copy
                m_DeviceInfo.DeviceDataB02.DeviceBox = m_DeviceInfo.DeviceData.DeviceBox.Copy

                ' The management info is replaced with the wizard's version before the plugin is
                ' notified, so the notification is given the new values.
                m_DeviceManagementInfo = objWizard.ResultManagementInfo.Copy
                m_GsLpPh20Plugin.NotifyLastAccessDate(m_DeviceManagementInfo)

                ' List columns are rebuilt from the updated device info before the refresh, and
                ' the write button is turned off after the mode change.
                m_ParameterInfo.CreateListColumn(m_DeviceInfo)
                m_ParameterInfo.SetEnabledWriteButton(False)

                ' Redraws from the authentication root node so that part of the view shows the
                ' data taken from the wizard.
                FormRefrash(CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthRootType)

            End If
        End Sub

#End Region

    End Class
End Namespace
