' Shared helpers that check, count, copy and lay out track entries held in a CTrackInfoCollection.
' Validator runs three checks in a fixed order: field rules through Validater, then the password
' agreement rule, then the duplicate check. The first check that fails sets the entry's EditFlag
' and returns a resource key, and Validater's error item is left pointing at the failing field for
' the caller. ImportDataValidator and AllValidator run Validator over a whole collection, and
' AllValidator then reclassifies passing entries against an original snapshot by index. The
' counting, paste and list-column helpers build on the same collection and on the device's
' authentication settings.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView

Namespace Utility
Public Class CTrack

    ''' <summary>
    ''' Column identifiers handed to CListColumn. They are IDs, not display positions, and 3, 5, 7
    ''' and 8 are not used here.
    ''' </summary>
    Public Const SUBITEM_EDIT_MODE As Integer = 0
    Public Const SUBITEM_NAME As Integer = 1
    Public Const SUBITEM_PRINT_ENABLED As Integer = 2
    Public Const SUBITEM_ENABLED_BW_PRINT As Integer = 4
    Public Const SUBITEM_TOTAL_LIMIT As Integer = 6
    Public Const SUBITEM_PASSWORD As Integer = 9

#Region "機能メソッド"

    ''' <summary>
    ''' 入力されたデータをチェックし不正な値の場合にはエラーを返す
    ''' </summary>
	''' <param name="objAuthSetting">機器設定情報</param>
	''' <param name="objSecurity">セキュリティ情報</param>
    ''' <param name="objTrackInfo">追加・編集するデータ</param>
    ''' <param name="intListIndex">編集するリストの位置</param>
    ''' <param name="objTrackCollection">確認する既存データまとまり</param>
    ''' <param name="strErrorResource">エラーメッセージ</param>
    ''' <returns>問題があればFalse</returns>
    Public Shared Function Validator(ByVal objAuthSetting As UserAuth.CAuthSetting, _
									 ByVal objSecurity As CSecurity, _
                                     ByRef objTrackInfo As CTrackInfo, _
                                     ByVal intListIndex As Integer, _
                                     ByVal objTrackCollection As CTrackInfoCollection, _
                                     ByRef strErrorResource As String) As Boolean

        ' Cleared first so a successful call always hands back an empty key rather than a value
        ' left over from an earlier call.
        strErrorResource = ""

        'Trackユーザ情報設定に問題がある場合エラー終了
        If Validater.Execute(objAuthSetting, objTrackInfo.TrackSetting) = False Then
            ' Field-rule failures are marked ERROR. The message key is built from Validater's own
            ' status and format pattern, so it depends on Validater.Execute having just run.
            objTrackInfo.EditFlag = CEnumDefine.EEditFlag.ERROR
            strErrorResource = CValidateError.ToResource(Validater.ErrorStatus, Validater.ErrorFormatPatternValue)
            Return False
        End If

		' Runs only after the field rules pass. On failure the password field is named as the
		' error item and a fixed resource key is returned.
		If SecurityValidator(objTrackInfo, objSecurity) = False Then
			Validater.ErrorItem_TRACK_SETTING = Fixed.TRACK_SETTING.TrackPassword
			objTrackInfo.EditFlag = CEnumDefine.EEditFlag.ERROR
			strErrorResource = "Error_PasswordAgreement"
			Return False
		End If

		'重複している場合エラー終了
		If IsDuplicate(objTrackInfo, intListIndex, objTrackCollection, objAuthSetting.TrackMode.TrackType) = True Then
            ' Duplicates get their own DUPLICATE flag instead of ERROR. The field reported matches
            ' the one IsDuplicate compared: the password in "Password" mode, the name in every
            ' other mode.
            objTrackInfo.EditFlag = CEnumDefine.EEditFlag.DUPLICATE
            If objAuthSetting.TrackMode.TrackType = "Password" Then
                Validater.ErrorItem_TRACK_SETTING = Fixed.TRACK_SETTING.TrackPassword
                strErrorResource = "ValidateError_PasswordDuplicated"
            Else
                Validater.ErrorItem_TRACK_SETTING = Fixed.TRACK_SETTING.TrackName
                strErrorResource = "ValidateError_TrackNameDuplicated"
            End If
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' 保持している全てのデータに対してvalidationチェックを行う
    ''' </summary>
    ''' <param name="objTrackCollection">確認するデータまとまり</param>
    ''' <remarks>ローカル情報のみ対象</remarks>
    Public Shared Sub ImportDataValidator(ByVal objAuthSetting As UserAuth.CAuthSetting, ByVal objSecurity As CSecurity, ByVal objTrackCollection As CTrackInfoCollection)
        ' Only entries flagged ADD are checked. The Boolean result and error key are thrown away,
        ' so the outcome reaches callers only through each entry's EditFlag and Validater's state.
        Dim i As Integer
        Dim strErrorResource As String = ""
        i = 0
        For Each objTrackInfo As CTrackInfo In objTrackCollection
            With objTrackInfo
                If .EditFlag = CEnumDefine.EEditFlag.ADD Then
                    '未入力の場合は値初期化
                    If Not objTrackInfo Is Nothing Then
                        InitLimitValue(objTrackInfo.TrackSetting)
                    End If
                    ' The running index lets IsDuplicate skip the entry itself. Because every
                    ' other non-deleted entry is compared, two identical added entries both end up
                    ' flagged DUPLICATE.
                    Validator(objAuthSetting, objSecurity, objTrackInfo, i, objTrackCollection, strErrorResource)
                End If
            End With
            ' Incremented for every entry, not only ADD ones, so i stays equal to the entry's
            ' position in the collection.
            i += 1
        Next
    End Sub

    ''' <summary>
    ''' 保持している全てのデータに対してvalidationチェックを行う
    ''' </summary>
    ''' <param name="objTrackCollection">確認するデータまとまり</param>
    ''' <remarks>ローカル情報のみ対象</remarks>
    Public Shared Sub AllValidator(ByVal objAuthSetting As UserAuth.CAuthSetting, ByVal objSecurity As CSecurity, ByVal objTrackCollection As CTrackInfoCollection, ByVal objOriginalTrackCollection As CTrackInfoCollection)
        ' Limits are reset on every entry first, including deleted ones. Deleted entries are then
        ' skipped, and entries that fail validation keep the ERROR or DUPLICATE flag Validator
        ' set. Passing entries are reclassified by position, which assumes the original collection
        ' keeps the same order for the entries it shares with this one.
        Dim i As Integer
        Dim strErrorResource As String = ""
        i = 0
        With objTrackCollection
            For i = 0 To .Count - 1
                '初期化
                If Not objTrackCollection(i) Is Nothing Then
                    InitLimitValue(objTrackCollection(i).TrackSetting)
                End If
                '削除されたデータ以外対象
                If objTrackCollection(i).EditFlag <> CEnumDefine.EEditFlag.DELETE Then
                    'validationチェック
                    If Validator(objAuthSetting, objSecurity, objTrackCollection(i), i, objTrackCollection, strErrorResource) = True Then
                        '追加,編集状態からはずす
                        If i > objOriginalTrackCollection.Count - 1 Then
                            ' Positions past the end of the original are new entries. For example,
                            ' with 3 original entries and 5 current ones, indices 3 and 4 become
                            ' ADD.
                            objTrackCollection(i).EditFlag = CEnumDefine.EEditFlag.ADD
                        Else
                            ' An entry equal to the original at the same index is marked
                            ' unchanged; anything else is marked EDIT.
                            If objTrackCollection(i).Equals(objOriginalTrackCollection(i)) = True Then
                                objTrackCollection(i).EditFlag = CEnumDefine.EEditFlag.Non
                            Else
                                objTrackCollection(i).EditFlag = CEnumDefine.EEditFlag.EDIT
                            End If
                        End If
                    End If
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' 重複チェック
    ''' </summary>
    ''' <param name="objTrackInfo">追加・編集するデータ</param>
    ''' <param name="intListIndex">編集するリストの位置</param>
    ''' <param name="objTrackDataCollection">確認するデータまとまり</param>
    ''' <returns>重複していればtrue</returns>
    Public Shared Function IsDuplicate(ByVal objTrackInfo As CTrackInfo, ByVal intListIndex As Integer, ByVal objTrackDataCollection As CTrackInfoCollection, _
                                       ByVal strTrackType As String) As Boolean
        ' A linear scan that stops at the first match. Stored entries with an empty value are
        ' skipped, so an empty candidate can never count as a duplicate. Under VB string
        ' comparison, a Nothing value also compares equal to "".
        Dim blnRet As Boolean
        Dim i As Integer

        blnRet = False

        With objTrackDataCollection
            For i = 0 To objTrackDataCollection.Count - 1
                With .Item(i)
                    ' intListIndex excludes the entry being edited from its own comparison.
                    ' Passing -1 compares against every entry. Entries marked for deletion are skipped.
                    If i <> intListIndex AndAlso .EditFlag <> CEnumDefine.EEditFlag.DELETE Then
                        ' Only the exact string "Password" selects password comparison; every
                        ' other track type compares names.
                        If strTrackType = "Password" Then
                            If .TrackSetting.TrackPassword = "" Then
                                Continue For
                            End If
                            If .TrackSetting.TrackPassword <> objTrackInfo.TrackSetting.TrackPassword Then
                                Continue For
                            Else
                                blnRet = True
                                Exit For
                            End If
                        Else
                            If .TrackSetting.TrackName = "" Then
                                Continue For
                            End If
                            If .TrackSetting.TrackName <> objTrackInfo.TrackSetting.TrackName Then
                                Continue For
                            Else
                                blnRet = True
                                Exit For
                            End If
                        End If
                    End If
                End With
            Next
        End With

        Return blnRet

    End Function

    ''' <summary>
    ''' The limit comes from GetMaxCount, and entries and errors are counted by each entry's own
    ''' tests. Empty is what remains of the limit. For example, a limit of 10 with 6 entries and 1
    ''' error gives 3. Nothing clamps the result, so it goes negative when entries and errors exceed
    ''' the limit.
    ''' </summary>
    Public Shared Sub DataCount(ByVal objAuthentication As CAuthentication, _
                                ByRef intMaxCount As Integer, _
                                ByRef intEntryCount As Integer, _
                                ByRef intEmptyCount As Integer, _
                                ByRef intErrorCount As Integer)

        intMaxCount = GetMaxCount(objAuthentication)

        intEntryCount = 0
        intEmptyCount = 0
        intErrorCount = 0
        For Each objTrackInfo As CTrackInfo In objAuthentication.TrackCollection
            With objTrackInfo
                If .IsEntry() = True Then
                    intEntryCount += 1
                End If
                If .IsError() = True Then
                    intErrorCount += 1
                End If
            End With
        Next
        intEmptyCount = intMaxCount - (intEntryCount + intErrorCount)

    End Sub
    ''' <summary>
    ''' If both modes are "None", or the track type is "None", the limit is 0. If only the auth type
    ''' is "None", the full device MaxEntry is used. If both modes are active, users already
    ''' assigned to authentication take their share, so a MaxEntry of 100 with 30 assigned users
    ''' gives 70.
    ''' </summary>
    Public Shared Function GetMaxCount(ByVal objAuthentication As CAuthentication) As Integer
        Dim retCount As Integer = 0
        Dim max As Integer
        Dim user As Integer

        With objAuthentication.AuthSetting
            If .AuthMode.AuthType = "None" AndAlso .TrackMode.TrackType = "None" Then
                retCount = 0
            ElseIf .AuthMode.AuthType = "None" Then
                retCount = CInt(objAuthentication.AuthCapability.MaxEntry)
            ElseIf .TrackMode.TrackType = "None" Then
                retCount = 0
            Else
                '端末上限ユーザ数 - 登録ユーザ数
                user = CInt(.AuthMode.AssignedAuthUser)
                max = CInt(objAuthentication.AuthCapability.MaxEntry)
                retCount = max - user
            End If
        End With

        Return retCount
    End Function

    ''' <summary>
    ''' Thin pass-throughs so callers can ask the collection about edit and error state through this
    ''' class.
    ''' </summary>
    Public Shared Function IsEdited(ByVal objTrackCollection As CTrackInfoCollection) As Boolean
        Return objTrackCollection.IsEdited()
    End Function

    Public Shared Function IsError(ByVal objTrackCollection As CTrackInfoCollection) As Boolean
        Return objTrackCollection.IsError()
    End Function

    ''' <summary>
    ''' Each source setting is copied into a fresh CTrackInfo flagged ADD and appended to the
    ''' destination. Counters are not carried over. When blnDoEnableInit is set, black-and-white
    ''' print, colour print and colour send are switched on in the copy. The return value always
    ''' equals the source count.
    ''' </summary>
    Public Shared Function AuthTrack(ByVal objFromData As CTrackInfoCollection, ByVal objToData As CTrackInfoCollection, ByVal blnDoEnableInit As Boolean) As Integer

        Dim intCount As Integer
        Dim i As Integer
        Dim objTrackInfo As CTrackInfo

        intCount = 0

        For i = 0 To objFromData.Count - 1
            objTrackInfo = New CTrackInfo()
            objTrackInfo.TrackSetting = objFromData(i).TrackSetting.Copy()
            objTrackInfo.EditFlag = CEnumDefine.EEditFlag.ADD
            If blnDoEnableInit = True Then
                With objTrackInfo.TrackSetting
                    .BwPrint.IsPrint = True
                    .ColorPrint.IsPrint = True
                    .ColorSend.IsSend = True
                End With
            End If
            objToData.Add(objTrackInfo)
            intCount += 1
        Next

        Return intCount

    End Function

    ''' <summary>
    ''' Only the empty-slot output of DataCount is kept. Its fourth argument is the empty count, so
    ''' the local names are not in parameter order.
    ''' </summary>
    Public Shared Function GetEmptyCount(ByVal objAuthentication As CAuthentication) As Integer
        Dim intResult As Integer
        Dim retCount As Integer
        Dim entryCount As Integer
        Dim errorCount As Integer

        DataCount(objAuthentication, intResult, entryCount, retCount, errorCount)

        Return retCount
    End Function

    ''' <summary>
    ''' リストビューのカラム情報一覧の作成
    ''' </summary>
    ''' <returns>カラム情報一覧</returns>
    Public Shared Function CreateListColumns(ByVal isTrackTypePassword As Boolean) As CListColumnCollection

        ' Columns are added in display order: status, then either password followed by track info
        ' or the name alone, then function limit, black-and-white print and total limit. In
        ' password mode, column ID 9 therefore displays second.
        Dim objListColumnCollection As New CListColumnCollection()
        Dim objListColumn As CListColumn

        With objListColumnCollection
            .Add(New CListColumn(SUBITEM_EDIT_MODE, CResource.GetResource("ListColumn_Status", "", ""), 65, HorizontalAlignment.Left, True))
            If isTrackTypePassword Then
                .Add(New CListColumn(SUBITEM_PASSWORD, CResource.GetResource("ListColumn_TrackPassword", "", ""), 90, HorizontalAlignment.Left, True))
                .Add(New CListColumn(SUBITEM_NAME, CResource.GetResource("ListColumn_TrackInfo", "", ""), 90, HorizontalAlignment.Left, True))
            Else
                .Add(New CListColumn(SUBITEM_NAME, CResource.GetResource("ListColumn_TrackName", "", ""), 90, HorizontalAlignment.Left, True))
            End If
            .Add(New CListColumn(SUBITEM_PRINT_ENABLED, CResource.GetResource("ListColumn_FunctionLimit", "", ""), -2, HorizontalAlignment.Left, True))
            .Add(New CListColumn(SUBITEM_ENABLED_BW_PRINT, CResource.GetResource("EnableBwPrint", "", ""), 90, HorizontalAlignment.Center, False))
            .Add(New CListColumn(SUBITEM_TOTAL_LIMIT, CResource.GetResource("ListColumn_TotalLimit", "", ""), 90, HorizontalAlignment.Right, True))

        End With

        Return objListColumnCollection

    End Function

    '**************************
    ' リストビューのカラムの再作成
    '**************************
    Public Shared Sub ResetListColumns(ByVal objListColumnCollection As CListColumnCollection, ByVal lstView As ListView)
        ' ListView.Clear removes all items as well as all columns, so the view must be refilled
        ' after this call. Columns are then re-added in collection order.
        Dim objListColumn As CListColumn

        With lstView
            .Clear()

            For Each objListColumn In objListColumnCollection
                objListColumn.AddColumn(.Columns)
            Next

        End With

    End Sub

    ''' <summary>
    ''' The password rule applies only under a high security level or when password agreement is on.
    ''' Otherwise any password passes, including an empty one.
    ''' </summary>
    Public Shared Function SecurityValidator(ByVal objTrackInfo As CTrackInfo, ByVal objSecurity As CSecurity) As Boolean
		If objSecurity.IsSerurityLevelHigh() OrElse objSecurity.IsPasswordAgreement() Then
			Dim Password As String = objTrackInfo.TrackSetting.TrackPassword
			If PasswordAgreementOk(Password) = False Then
				Return False
			End If
		End If
		Return True
    End Function

	''' <summary>
	''' The length test comes before _Password(0) is read, so the character index never sees an
	''' empty string. A password is rejected if it has fewer than 8 characters or repeats one
	''' character throughout. For example, "aaaaaaaa" fails and "aaaaaaab" passes.
	''' </summary>
	Public Shared Function PasswordAgreementOk(ByVal _Password As String) As Boolean
		If _Password Is Nothing Then
			Return False
		ElseIf _Password.Length < 8 Then
			Return False
		ElseIf _Password.Equals(New String(_Password(0), _Password.Length)) Then
			Return False
		Else
			Return True
		End If
	End Function

#End Region

#Region "貼り付け機能"

    '**************************
    ' 貼り付け可能なデータを取得
    '**************************
    Public Shared Function GetPasteEnableData(ByVal objClipDeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, _
                                              ByVal objClipTrackCollection As CTrackInfoCollection, _
                                              ByVal objMyDeviceInfo As DataObject.CDevice, _
                                              ByVal objMyDeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo) As CTrackInfoCollection

        ' Clipboard entries that duplicate one of the target device's entries are dropped, using
        ' -1 so every existing entry is compared. Clipboard entries are not compared with each
        ' other, so identical ones are all kept.
        Dim objPasteTrackCollection As CTrackInfoCollection
        Dim objPasteTrackInfo As CTrackInfo
        Dim objClipTrackInfo As CTrackInfo

        objPasteTrackCollection = New CTrackInfoCollection

        For Each objClipTrackInfo In objClipTrackCollection

            '名前重複
            If IsDuplicate(objClipTrackInfo, -1, objMyDeviceInfo.DeviceData.Authentication.TrackCollection, objMyDeviceInfo.DeviceData.Authentication.AuthSetting.TrackMode.TrackType) Then
                Continue For
            End If

            objPasteTrackInfo = PasteItem(objClipTrackInfo)
            ' Disabled limits are zeroed in the copy, so pasted entries carry no stale limit
            ' values.
            InitLimitValue(objPasteTrackInfo.TrackSetting)

            If objPasteTrackInfo IsNot Nothing Then
                objPasteTrackCollection.Add(objPasteTrackInfo)
            End If

        Next

        Return objPasteTrackCollection

    End Function

    ''' <summary>
    ''' The copy takes the setting, the counter ID and type, the clear request and the source's
    ''' EditFlag unchanged, so the paste keeps whatever edit state the clipboard entry had.
    ''' </summary>
    Private Shared Function PasteItem(ByVal objClipTrackInfo As CTrackInfo) As CTrackInfo

        Dim objPasteTrackInfo As CTrackInfo

        objPasteTrackInfo = New CTrackInfo()

        With objPasteTrackInfo

            .TrackSetting = objClipTrackInfo.TrackSetting.Copy
            With .TrackCounter
                .TrackID = objClipTrackInfo.TrackCounter.TrackID
                .TrackType = objClipTrackInfo.TrackCounter.TrackType
            End With
            .EditFlag = objClipTrackInfo.EditFlag
            .ExecuteCounterClear = objClipTrackInfo.ExecuteCounterClear

        End With

        Return objPasteTrackInfo

    End Function

    ''' <summary>
    ''' A limit whose switch is off is forced to "0". Because this runs before validation, a
    ''' disabled limit's leftover text can never fail a check or make an entry compare unequal to
    ''' its original. Colour send settings are left untouched.
    ''' </summary>
    Private Shared Sub InitLimitValue(ByRef objTrackSetting As CTrackSetting)
        With objTrackSetting
            If Not .TotalPrint.IsLimitOn Then
                .TotalPrint.Limit = "0"
            End If
            If Not .ColorPrint.IsLimitOn Then
                .ColorPrint.Limit = "0"
            End If
            If Not .BwPrint.IsLimitOn Then
                .BwPrint.Limit = "0"
            End If
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Any limit string that is not numeric, including an empty one, becomes "0". The first Nothing
    ''' entry ends the whole loop, so entries after it are left as they are.
    ''' </summary>
    Public Shared Sub SettingDefaultCollection(ByVal objTruck As CTrackInfoCollection)
        For Each objTrackInfo As CTrackInfo In objTruck
            If objTrackInfo Is Nothing Then
                Return
            End If
            With objTrackInfo.TrackSetting
                If Not IsNumeric(.TotalPrint.Limit) Then
                    .TotalPrint.Limit = "0"
                End If
                If Not IsNumeric(.ColorPrint.Limit) Then
                    .ColorPrint.Limit = "0"
                End If
                If Not IsNumeric(.BwPrint.Limit) Then
                    .BwPrint.Limit = "0"
                End If
            End With
        Next
    End Sub

End Class
End Namespace
