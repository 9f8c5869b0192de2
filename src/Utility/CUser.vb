' Shared helpers that validate, count, copy and display user-authentication entries held in a user
' collection. Validator is the core check, run in a fixed order: common rules, the password rule,
' the track name, then name uniqueness. The batch methods ImportDataValidator, AllValidators and
' AllValidator loop over a collection and pass each row's position, so IsDuplicate can skip that
' row; outcomes travel through each row's EditFlag rather than through return values. AuthUser and
' GetPasteEnableData build new rows from another collection and keep a track name only when
' IsVisibleTrackSetting and GetTrackName find it on the target device. DataCount, GetMaxCount and
' GetEmptyCount derive capacity figures, and CreateListColumns with ResetListColumns build list
' columns keyed by the SUBITEM constants.
Imports System.Drawing

Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine

Namespace Utility
    ''' <summary>
    ''' All members are Shared and the class holds no state of its own; the only shared mutable
    ''' state it touches is the error fields on Define.Validater, which Validator reads after
    ''' Execute and writes on a password failure.
    ''' </summary>
    Public Class CUser
#Region "Member"
        ''' <summary>
        ''' Sub-item indexes of the user list columns, paired with headers in CreateListColumns. The
        ''' numbers are not contiguous (4, 5, 10 and 12 are not used here), so from the fifth column
        ''' on, a column's position in the collection differs from its sub-item index; for example,
        ''' the copy column is at position 4 but uses sub-item 6.
        ''' </summary>
        Public Const SUBITEM_EDIT_MODE As Integer = 0
        Public Const SUBITEM_NAME As Integer = 1
        Public Const SUBITEM_ADDRESS As Integer = 2
        Public Const SUBITEM_PRINT_ENABLED As Integer = 3
        Public Const SUBITEM_ENABLED_COPY As Integer = 6
        Public Const SUBITEM_ENABLED_SCAN As Integer = 7
        Public Const SUBITEM_ENABLED_FAX As Integer = 8
        Public Const SUBITEM_ENABLED_BOX As Integer = 9
        Public Const SUBITEM_ENABLED_PRINT_SEND As Integer = 11
        Public Const SUBITEM_TOTAL_LIMIT As Integer = 13

#End Region 'Member

#Region "Validator"
        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' Validator for User information
        ''' </summary>
        ''' <param name="objUserInfo">[in/out] User information</param>
        ''' <param name="objSecurity">[in] Security information</param>
        ''' <param name="objAuthSetting">[in] Authentication setting information</param>
        ''' <param name="intListIndex">[in] List index</param>
        ''' <param name="objUserCollection">[in] User collection</param>
        ''' <param name="objTrackCollection">[in] Track information collection</param>
        ''' <param name="blnDoTrackSetting">[in] If this value is true, validate track setting. Otherwise, not validate.</param>
        ''' <param name="strErrorResource">[in/out] Error resource</param>
        ''' <returns> If False, can not pass the validator. </returns>
        ''' <remarks> Validator for User information. </remarks>
        ''' --------------------------------------------------------------------------------
        Public Shared Function Validator(ByRef objUserInfo As Device.UserAuth.CUserInfo, ByVal objSecurity As Device.AdminSetting.Permanent.CSecurity, ByVal objAuthSetting As Device.UserAuth.CAuthSetting, ByVal intListIndex As Integer, ByVal objUserCollection As Device.UserAuth.CUserInfoCollection, ByVal objTrackCollection As Device.UserAuth.CTrackInfoCollection, ByVal blnDoTrackSetting As Boolean, ByRef strErrorResource As String) As Boolean
            ' Checks stop at the first failure, so a row reports exactly one error resource, and
            ' strErrorResource is reset first so a passing call leaves it empty. On success
            ' EditFlag is left as it was; AllValidator sets the final flag afterwards.
            Dim blnExist As Boolean

            ' Initialize.
            strErrorResource = ""

            ' Validate by common validater.
            If Not (Define.Validater.Execute(objUserInfo.AuthUserSetting)) Then
                ' The resource key is built from the status and pattern that Execute left on
                ' Define.Validater, so they must be read before any other call to Execute replaces
                ' them.
                objUserInfo.EditFlag = Device.Common.CEnumDefine.EEditFlag.EditError
                strErrorResource = CValidateError.ToResource(Define.Validater.ErrorStatus, Define.Validater.ErrorFormatPatternValue)
                Return False
            End If

            ' Check security.
            If Not (objAuthSetting.AuthMode.IsAuthTypeServer) Then
                ' Only non-server authentication modes reach SecurityValidator; with server
                ' authentication any password passes this step.
                If Not (SecurityValidator(objUserInfo, objSecurity)) Then
                    ' Records Password as the failing item on the shared validater, alongside the
                    ' EditError flag and the fixed resource key.
                    Define.Validater.ErrorItem_AUTH_USER_SETTING = Define.Constant.Fixed.AUTH_USER_SETTING.Password
                    objUserInfo.EditFlag = Device.Common.CEnumDefine.EEditFlag.EditError
                    strErrorResource = "Error_PasswordAgreement"
                    Return False
                End If
            End If

            ' Check track.
            If blnDoTrackSetting Then
                ' Track names are checked only when the caller asks for it, typically after
                ' IsVisibleTrackSetting has confirmed that tracking is in use.
                With objUserInfo.AuthUserSetting
                    ' An empty track name is accepted without a lookup. Otherwise
                    ' objTrackCollection is walked, so it must not be Nothing here, because For
                    ' Each over Nothing throws. For example, "Sales" passes only if some
                    ' CTrackInfo has TrackSetting.TrackName equal to "Sales".
                    If (.TrackName <> "") Then
                        blnExist = False
                        For Each objTrackInfo As Device.UserAuth.CTrackInfo In objTrackCollection
                            If (.TrackName = objTrackInfo.TrackSetting.TrackName) Then
                                blnExist = True
                                Exit For
                            End If
                        Next objTrackInfo
                        If Not (blnExist) Then
                            objUserInfo.EditFlag = Device.Common.CEnumDefine.EEditFlag.EditError
                            strErrorResource = "ValidateError_TrackNameNoEntry"
                            Return False
                        End If
                    End If
                End With
            End If

            ' Check this user name is duplicate or not.
            If (IsDuplicate(objUserInfo, intListIndex, objUserCollection)) Then
                ' A name clash gets its own DuplicateError flag instead of EditError. intListIndex
                ' must be this row's position in objUserCollection, or the row would be compared
                ' with itself and always clash.
                objUserInfo.EditFlag = Device.Common.CEnumDefine.EEditFlag.DuplicateError
                strErrorResource = "ValidateError_UserNameDuplicated"
                Return False
            End If

            ' Return.
            Return True
        End Function

        ''' <summary>
        ''' Returns True only when tracking is tied to authentication and the device actually has a
        ''' track collection. Callers use it to guard GetTrackName, which iterates that collection.
        ''' </summary>
        Public Shared Function IsVisibleTrackSetting(ByVal objDeviceInfo As CDevice) As Boolean
            If (objDeviceInfo.DeviceData.Authentication.AuthSetting.IsTrackWithAuthentication()) Then
                If objDeviceInfo.DeviceData.Authentication.TrackCollection Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End If
            Return False
        End Function


        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' Validator only for List-In
        ''' </summary>
        ''' <param name="objUserCollection">[in/out] User collection</param>
        ''' <param name="objSecurity">[in] Security Parameter</param>
        ''' <param name="objAuthSetting">[in] AuthSetting parameter</param>
        ''' <param name="objTrackCollection">[in] Track information collection</param>
        ''' <param name="blnDoTrackSetting">[in] If this value is true, validate track setting. Otherwise, not validate.</param>
        ''' <remarks> Validator for User information. </remarks>
        ''' --------------------------------------------------------------------------------
        Public Shared Sub ImportDataValidator(ByVal objUserCollection As Device.UserAuth.CUserInfoCollection, ByVal objSecurity As Device.AdminSetting.Permanent.CSecurity, ByVal objAuthSetting As Device.UserAuth.CAuthSetting, ByVal objTrackCollection As Device.UserAuth.CTrackInfoCollection, ByVal blnDoTrackSetting As Boolean)
            Dim intIndex As Integer
            Dim strErrorResource As String = ""
            ' The index advances for every row, including skipped ones, so it always equals the
            ' row's position, which the duplicate check needs.
            intIndex = 0
            For Each objUserInfo As Device.UserAuth.CUserInfo In objUserCollection
                With objUserInfo
                    ' Only rows flagged NewModify are reset and validated; rows with any other
                    ' flag are left untouched.
                    If .EditFlag = Device.Common.CEnumDefine.EEditFlag.NewModify Then


                        If (objUserInfo IsNot Nothing) Then
                            With objUserInfo
                                ' Limits of counters that are switched off are set to "0" before
                                ' validation, so the validator sees "0" rather than whatever limit
                                ' text the row carried.
                                InitLimitValue(.AuthUserSetting)
                            End With
                        End If
                        ' Both the result and the error text are discarded; each row's outcome is
                        ' left in its EditFlag, and strErrorResource is overwritten by the next
                        ' row.
                        Validator(objUserInfo, objSecurity, objAuthSetting, intIndex, objUserCollection, objTrackCollection, blnDoTrackSetting, strErrorResource)
                    End If
                End With
                intIndex += 1
            Next objUserInfo
        End Sub

#Region "AllValidate"
        ''' <summary>
        ''' This method is use for setting init value and validate all data in collection
        ''' </summary>
        ''' <param name="objUserCollection">collection user</param>
        ''' <param name="objSecurity">object securty</param>
        ''' <param name="objAuthSetting">object Authentication</param>
        ''' <param name="objTrackCollection">object Track</param>
        ''' <param name="blnDoTrackSetting">Boolean allow do track or not </param>
        Public Shared Sub AllValidators(ByVal objUserCollection As Device.UserAuth.CUserInfoCollection, ByVal objSecurity As Device.AdminSetting.Permanent.CSecurity, ByVal objAuthSetting As Device.UserAuth.CAuthSetting, ByVal objTrackCollection As Device.UserAuth.CTrackInfoCollection, ByVal blnDoTrackSetting As Boolean)
            Dim intIndex As Integer
            Dim strErrorResource As String = ""
            intIndex = 0
            ' Unlike ImportDataValidator, every row is reset and validated whatever its EditFlag,
            ' including rows marked Delete. A failing Delete row would have its flag replaced by
            ' EditError or DuplicateError.
            For Each objUserInfo As Device.UserAuth.CUserInfo In objUserCollection

                If (objUserInfo IsNot Nothing) Then
                    With objUserInfo
                        InitLimitValue(.AuthUserSetting)
                    End With
                End If
                Validator(objUserInfo, objSecurity, objAuthSetting, intIndex, objUserCollection, objTrackCollection, blnDoTrackSetting, strErrorResource)
                ' Keeps the index equal to the row's position so IsDuplicate skips exactly the row
                ' being validated.
                intIndex += 1
            Next objUserInfo
        End Sub


#End Region


        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' Validator only for Excution validate
        ''' </summary>
        ''' <param name="objAuthSetting">[in] Authentication setting information</param>
        ''' <param name="objSecurity">[in] Security information</param>
        ''' <param name="objTrackCollection">[in] Track information collection</param>
        ''' <param name="blnDoTrackSetting">[in] If this value is true, validate track setting. Otherwise, not validate.</param>
        ''' <param name="objUserCollection">[in/out] User collection</param>
        ''' <param name="objOriginalUserCollection">[in] Original User collection</param>
        ''' <remarks> Validator for User information. </remarks>
        ''' --------------------------------------------------------------------------------
        Public Shared Sub AllValidator(ByVal objAuthSetting As Device.UserAuth.CAuthSetting _
                                       , ByVal objSecurity As Device.AdminSetting.Permanent.CSecurity _
                                       , ByVal objTrackCollection As Device.UserAuth.CTrackInfoCollection _
                                       , ByVal blnDoTrackSetting As Boolean _
                                       , ByVal objUserCollection As Device.UserAuth.CUserInfoCollection _
                                       , ByVal objOriginalUserCollection As Device.UserAuth.CUserInfoCollection)
            Dim intIndex As Integer
            Dim strErrorResource As String = ""

            intIndex = 0
            With objUserCollection
                ' An index loop is used because each position serves both as the duplicate-check
                ' index and as the key for comparing with objOriginalUserCollection.
                For intIndex = 0 To .Count - 1
                    If (.Item(intIndex) IsNot Nothing) Then
                        With .Item(intIndex)
                            InitLimitValue(.AuthUserSetting)
                        End With
                    End If
                    ' Rows marked Delete are neither validated nor reclassified, so their flag
                    ' survives; their limits were still reset above.
                    If Not (.Item(intIndex).EditFlag = Device.Common.CEnumDefine.EEditFlag.Delete) Then
                        If (Validator(.Item(intIndex), objSecurity, objAuthSetting, intIndex, objUserCollection, objTrackCollection, blnDoTrackSetting, strErrorResource)) Then
                            ' A passing row is reclassified purely by position. For example, with
                            ' 3 original rows and 5 current ones, rows 3 and 4 become NewModify.
                            ' Rows 0 to 2 become NoModify when Equals matches the original row at
                            ' the same index, and Modified otherwise. A failing row keeps the
                            ' error flag Validator set.
                            If (intIndex > objOriginalUserCollection.Count - 1) Then
                                .Item(intIndex).EditFlag = Device.Common.CEnumDefine.EEditFlag.NewModify
                            ElseIf (.Item(intIndex).Equals(objOriginalUserCollection.Item(intIndex))) Then
                                .Item(intIndex).EditFlag = Device.Common.CEnumDefine.EEditFlag.NoModify
                            Else
                                ' Modified.
                                .Item(intIndex).EditFlag = Device.Common.CEnumDefine.EEditFlag.Modified
                            End If
                        End If
                    End If
                Next intIndex
            End With
        End Sub

#End Region


#Region "Additional Method"
        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' Check this user name is duplicate or not
        ''' </summary>
        ''' <param name="objUserInfo">User Information</param>
        ''' <param name="intListIndex">[in] List index</param>
        ''' <param name="objUserDataCollection">User Data Collection</param>
        ''' <returns>
        ''' </returns>
        ''' <remarks>This user name is duplicate or not.</remarks>
        ''' --------------------------------------------------------------------------------
        Public Shared Function IsDuplicate(ByVal objUserInfo As Device.UserAuth.CUserInfo, ByVal intListIndex As Integer, ByVal objUserDataCollection As Device.UserAuth.CUserInfoCollection) As Boolean

            Dim blnDuplicated As Boolean = False

            Dim intIndex As Integer
            With objUserDataCollection
                ' The scan is linear over the whole collection and ends early at the first clash.
                For intIndex = 0 To .Count - 1
                    With .Item(intIndex)
                        ' The row at intListIndex is the user being checked, so it is skipped.
                        ' Passing -1 compares against every row, as the paste path does. Rows
                        ' marked for deletion are skipped.
                        If (intIndex <> intListIndex) AndAlso .EditFlag <> Device.Common.CEnumDefine.EEditFlag.Delete Then
                            ' Blank names in the collection are skipped, so an empty user name is
                            ' never reported as a duplicate.
                            If (.AuthUserSetting.UserName <> "") Then
                                If (.AuthUserSetting.UserName = objUserInfo.AuthUserSetting.UserName) Then
                                    blnDuplicated = True
                                    Exit For
                                End If
                            End If
                        End If
                    End With
                Next intIndex
            End With

            Return (blnDuplicated)
        End Function


        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' Data count
        ''' </summary>
        ''' <param name="objAuthentication">Authentication</param>
        ''' <param name="intMaxCount">MaxCount output</param>
        ''' <param name="intEntryCount">EntryCount output</param>
        ''' <param name="intEmptyCount">EmptyCount output</param>
        ''' <param name="intErrorCount">ErrorCount output</param>
        ''' <remarks>Data count</remarks>
        ''' --------------------------------------------------------------------------------
        Public Shared Sub DataCount(ByVal objAuthentication As Device.CAuthentication _
                                    , ByRef intMaxCount As Integer _
                                    , ByRef intEntryCount As Integer _
                                    , ByRef intEmptyCount As Integer _
                                    , ByRef intErrorCount As Integer)
            ' Capacity comes from GetMaxCount. Entries and errors are tallied independently, so a
            ' row reporting both IsEntry and IsError counts in both totals.
            intMaxCount = GetMaxCount(objAuthentication)
            intEntryCount = 0
            intEmptyCount = 0
            intErrorCount = 0
            ' Every row of the authentication's user collection is visited, whatever its EditFlag.
            For Each objUserInfo As Device.UserAuth.CUserInfo In objAuthentication.UserCollection
                ' Entry.
                With objUserInfo
                    If (.IsEntry) Then
                        intEntryCount += 1
                    End If
                    If (.IsError) Then
                        intErrorCount += 1
                    End If
                End With
            Next objUserInfo
            ' Empty is the capacity left over; for example, a maximum of 100 with 40 entries and 5
            ' errors gives 55. There is no clamp, so with authentication off (maximum 0) and rows
            ' present, the result is negative.
            intEmptyCount = intMaxCount - (intEntryCount + intErrorCount)
        End Sub

        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' Get maximum count
        ''' </summary>
        ''' <param name="objAuthentication">Authentication</param>
        ''' <returns>Maximum count</returns>
        ''' <remarks>Get maximum count</remarks>
        ''' --------------------------------------------------------------------------------
        Public Shared Function GetMaxCount(ByVal objAuthentication As Device.CAuthentication) As Integer
            Dim intMaxCount As Integer = 0
            With objAuthentication.AuthSetting
                ' The first two branches both yield 0, so an AuthType of "None" means zero
                ' capacity whatever the track type. Both tests compare against the literal text
                ' "None".
                If (.AuthMode.AuthType = "None") AndAlso (.TrackMode.TrackType = "None") Then
                    intMaxCount = 0
                ElseIf (.AuthMode.AuthType = "None") Then
                    intMaxCount = 0
                ElseIf (.TrackMode.TrackType = "None") Then
                    ' Authentication on and tracking off: capacity is the device's MaxEntry
                    ' capability.
                    intMaxCount = CInt(objAuthentication.AuthCapability.MaxEntry)
                Else
                    ' Authentication and tracking both on: capacity is AuthMode.AssignedAuthUser
                    ' instead of MaxEntry.
                    intMaxCount = CInt(.AuthMode.AssignedAuthUser)
                End If
            End With
            Return (intMaxCount)
        End Function


        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' Edit or not edit
        ''' </summary>
        ''' <param name="objUserCollection">User collection</param>
        ''' <returns>If True, edit </returns>
        ''' <remarks>Edit or not edit</remarks>
        ''' --------------------------------------------------------------------------------
        Public Shared Function IsEdited(ByVal objUserCollection As Device.UserAuth.CUserInfoCollection) As Boolean
            ' Delegates wholly to the collection; no per-row check is made here.
            Return (objUserCollection.IsEdited)
        End Function

        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' Error or not error
        ''' </summary>
        ''' <param name="objUserCollection">User collection</param>
        ''' <returns>if True, error </returns>
        ''' <remarks>Error or not error</remarks>
        ''' --------------------------------------------------------------------------------
        Public Shared Function IsError(ByVal objUserCollection As Device.UserAuth.CUserInfoCollection) As Boolean
            ' Delegates wholly to the collection's own error state.
            Return (objUserCollection.IsError)
        End Function

        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' Authenticate User
        ''' </summary>
        ''' <param name="objFromData">[in] collection from data</param>
        ''' <param name="objToData">[in/out] collection to data</param>
        ''' <param name="blnDoEnableInit">[in] if True, initial enable flag</param>
        ''' <param name="objDeviceInfo">[in] Device information</param>
        ''' <remarks>Authenticate User</remarks>
        ''' --------------------------------------------------------------------------------
        Public Shared Function AuthUser(ByVal objFromData As Device.UserAuth.CUserInfoCollection, ByVal objToData As Device.UserAuth.CUserInfoCollection, ByVal blnDoEnableInit As Boolean, ByVal objDeviceInfo As CDevice) As Integer
            Dim objUserInfo As Device.UserAuth.CUserInfo
            Dim intUserCount As Integer = 0

            For intIndex As Integer = 0 To objFromData.Count - 1
                ' Each source row becomes a new CUserInfo holding a Copy of its AuthUserSetting.
                ' The source row's AuthCounter and other fields are not carried over, unlike in
                ' PasteItem.
                objUserInfo = New Device.UserAuth.CUserInfo
                objUserInfo.AuthUserSetting = objFromData(intIndex).AuthUserSetting.Copy
                ' Every appended row is flagged NewModify, whatever flag the source row had.
                objUserInfo.EditFlag = Device.Common.CEnumDefine.EEditFlag.NewModify
                ' With blnDoEnableInit, every print, colour-send and function permission is
                ' switched on and the track fields stay as copied. Without it, the permissions
                ' stay as copied, TrackID is always cleared, and TrackName is kept only if the
                ' target device lists that track.
                If (blnDoEnableInit) Then
                    With objUserInfo.AuthUserSetting
                        ' BW.
                        .BwPrint.IsPrint = True
                        ' Color.
                        .ColorPrint.IsPrint = True
                        .ColorSend.IsSend = True

                        ' Function Limit
                        With .FunctionLimit
                            .IsEnableBox = True
                            .IsEnableCopy = True
                            .IsEnableFaxSend = True
                            .IsEnablePrint = True
                            .IsEnablePrintSend = True
                            .IsEnableScan = True
                        End With
                    End With
                Else
                    With objUserInfo.AuthUserSetting
                        ' IsVisibleTrackSetting guards GetTrackName, which returns "" for a name
                        ' missing from the device's track collection; for example, "Sales"
                        ' survives only if a track named "Sales" exists.
                        If (IsVisibleTrackSetting(objDeviceInfo)) Then
                            .TrackID = ""
                            .TrackName = GetTrackName(.TrackName, objDeviceInfo.DeviceData.Authentication.TrackCollection)
                        Else
                            .TrackID = ""
                            .TrackName = ""
                        End If
                    End With
                End If
                ' Rows are appended after the existing contents of objToData, and the returned
                ' count always equals objFromData.Count.
                objToData.Add(objUserInfo)
                intUserCount += 1
            Next intIndex

            Return (intUserCount)
        End Function

        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' Get Empty Count
        ''' </summary>
        ''' <param name="objAuthentication">Authentication</param>
        ''' <returns>Empty Count</returns>
        ''' <remarks>Get Empty Count</remarks>
        ''' --------------------------------------------------------------------------------
        Public Shared Function GetEmptyCount(ByVal objAuthentication As Device.CAuthentication) As Integer
            Dim intEmptyCount As Integer
            Dim intEntryCount As Integer
            Dim intErrorCount As Integer
            Dim intMaxCount As Integer
            ' Runs the full DataCount tally and returns only the empty figure, so the result can
            ' be negative in the same cases.
            DataCount(objAuthentication, intMaxCount, intEntryCount, intEmptyCount, intErrorCount)

            Return intEmptyCount
        End Function

        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' Create list columns.
        ''' </summary>
        ''' <returns>List columns</returns>
        ''' <remarks> Create list columns. </remarks>
        ''' --------------------------------------------------------------------------------
        Public Shared Function CreateListColumns() As MainControl.CListView.CListColumnCollection

            ' Initialize.
            Dim objListColumnCollection As New MainControl.CListView.CListColumnCollection
            ' Each column pairs a SUBITEM constant with a localized header, a width and an
            ' alignment. The five permission columns are centred and take False as the last
            ' argument; the others take True.
            With objListColumnCollection
                .Add(New MainControl.CListView.CListColumn(SUBITEM_EDIT_MODE, Library.CResource.GetResource("ListColumn_Status", "", ""), 65, HorizontalAlignment.Left, True))
                .Add(New MainControl.CListView.CListColumn(SUBITEM_NAME, Library.CResource.GetResource("ListColumn_UserName", "", ""), 100, HorizontalAlignment.Left, True))
                .Add(New MainControl.CListView.CListColumn(SUBITEM_ADDRESS, Library.CResource.GetResource("ListColumn_UserAddress", "", ""), 90, HorizontalAlignment.Left, True))
                ' The width -2 differs from the fixed widths of the other columns; on a WinForms
                ' ListView column header, that value sizes the column to fit its header text.
                .Add(New MainControl.CListView.CListColumn(SUBITEM_PRINT_ENABLED, Library.CResource.GetResource("ListColumn_FunctionLimit", "", ""), -2, HorizontalAlignment.Left, True))
                .Add(New MainControl.CListView.CListColumn(SUBITEM_ENABLED_COPY, Library.CResource.GetResource("EnableCopy", "", ""), 90, HorizontalAlignment.Center, False))
                .Add(New MainControl.CListView.CListColumn(SUBITEM_ENABLED_SCAN, Library.CResource.GetResource("EnableScan", "", ""), 90, HorizontalAlignment.Center, False))
                .Add(New MainControl.CListView.CListColumn(SUBITEM_ENABLED_FAX, Library.CResource.GetResource("EnableFaxSend", "", ""), 90, HorizontalAlignment.Center, False))
                .Add(New MainControl.CListView.CListColumn(SUBITEM_ENABLED_BOX, Library.CResource.GetResource("EnableBox", "", ""), 90, HorizontalAlignment.Center, False))
                .Add(New MainControl.CListView.CListColumn(SUBITEM_ENABLED_PRINT_SEND, Library.CResource.GetResource("EnablePrintSend", "", ""), 90, HorizontalAlignment.Center, False))
                .Add(New MainControl.CListView.CListColumn(SUBITEM_TOTAL_LIMIT, Library.CResource.GetResource("ListColumn_TotalLimit", "", ""), 90, HorizontalAlignment.Left, True))

            End With

            ' Return.
            Return (objListColumnCollection)
        End Function

        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' Reset list columns.
        ''' </summary>
        ''' <param name="objListColumnCollection">List column collection</param>
        ''' <param name="lstView">List view</param>
        ''' <remarks> Create list columns. </remarks>
        ''' --------------------------------------------------------------------------------
        Public Shared Sub ResetListColumns(ByVal objListColumnCollection As MainControl.CListView.CListColumnCollection, ByVal lstView As ListView)
            ' ListView.Clear removes items as well as columns, so the caller must repopulate rows
            ' afterwards. Columns are added in collection order.
            With lstView
                ' Clear all columns.
                .Clear()

                ' Add columns and set list column.
                For Each objListColumn As MainControl.CListView.CListColumn In objListColumnCollection
                    objListColumn.AddColumn(.Columns)
                Next objListColumn
            End With
        End Sub

        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' Security validator
        ''' </summary>
        ''' <param name="objUserInfo">[in/out] User information</param>
        ''' <param name="objSecurity">[in] Security information</param>
        ''' <returns> If True, security validation OK. </returns>
        ''' <remarks> Security validator. </remarks>
        ''' --------------------------------------------------------------------------------
        Public Shared Function SecurityValidator(ByVal objUserInfo As Device.UserAuth.CUserInfo, ByVal objSecurity As Device.AdminSetting.Permanent.CSecurity) As Boolean
            ' The password rule applies if either the high security level or the password
            ' agreement setting is on; with both off, every password passes.
            If (objSecurity.IsSerurityLevelHigh) OrElse (objSecurity.IsPasswordAgreement) Then
                If Not (PasswordAgreementOk(objUserInfo.AuthUserSetting.Password)) Then
                    Return (False)
                End If
            End If
            Return (True)
        End Function


        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' Password agreement or not 
        ''' </summary>
        ''' <param name="_Password">Current Password</param>
        ''' <returns>Password agreement or not </returns>
        ''' <remarks>Password agreement or not </remarks>
        ''' --------------------------------------------------------------------------------
        Public Shared Function PasswordAgreementOk(ByVal _Password As String) As Boolean
            If _Password Is Nothing Then
                Return (False)
            End If
            ' The length test also covers the empty string, so Chars(0) below is only read when at
            ' least eight characters exist.
            If _Password.Length < 8 Then
                Return (False)
            End If
            ' Rejects a password made of one character repeated. For example, "aaaaaaaa" fails,
            ' while "aaaaaaab" and "12345678" pass.
            If _Password.Equals(New String(_Password.Chars(0), _Password.Length)) Then
                Return (False)
            End If
            Return True
        End Function

#Region "Paste Method"
        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' Get Paste Data
        ''' </summary>
        ''' <param name="objClipDeviceManagementInfo">[In] Copy Device Management information</param>
        ''' <param name="objClipUserCollection">[In] Copy User collection</param>
        ''' <param name="objMyDeviceInfo">[In] Device information</param>
        ''' <param name="objMyDeviceManagementInfo">[In] Current Device Management information</param>
        ''' <returns>User collection to paste</returns>
        ''' <remarks>Get Paste Data</remarks>
        ''' --------------------------------------------------------------------------------
        Public Shared Function GetPasteEnableData(ByVal objClipDeviceManagementInfo As DeviceManagement.CDeviceManagementInfo _
                                                  , ByVal objClipUserCollection As Device.UserAuth.CUserInfoCollection _
                                                  , ByVal objMyDeviceInfo As CDevice _
                                                  , ByVal objMyDeviceManagementInfo As DeviceManagement.CDeviceManagementInfo _
                                                  ) As Device.UserAuth.CUserInfoCollection

            Dim objResultUserCollection As New Device.UserAuth.CUserInfoCollection
            Dim objPasteItemData As Device.UserAuth.CUserInfo
            ' The result is a new collection; the clipboard rows are copied through PasteItem, so
            ' neither they nor the device's user collection are changed.
            For Each objClipUserInfo As Device.UserAuth.CUserInfo In objClipUserCollection
                'Duplicate user name 
                If Not IsDuplicate(objClipUserInfo, -1, objMyDeviceInfo.DeviceData.Authentication.UserCollection) Then
                    ' Only clipboard rows whose name is free in the device's collection reach
                    ' here, with index -1 so that every non-deleted row is compared. Names are not
                    ' checked against rows already added to the result in this loop.
                    objPasteItemData = PasteItem(objClipUserInfo)

                    If objPasteItemData IsNot Nothing Then
                        'Clear Password when paste
                        If objMyDeviceInfo.DeviceData.Authentication.AuthSetting.AuthMode.AuthType = "Server" Then
                            ' The test is against the literal "Server", so under any other auth
                            ' type the copied password is kept.
                            objPasteItemData.AuthUserSetting.Password = ""
                        End If
                        ' The track name is kept only if the target device uses tracking and lists
                        ' the same track; otherwise it is cleared. Unlike in AuthUser, TrackID is
                        ' left as copied.
                        If IsVisibleTrackSetting(objMyDeviceInfo) Then
                            objPasteItemData.AuthUserSetting.TrackName = GetTrackName(objPasteItemData.AuthUserSetting.TrackName, objMyDeviceInfo.DeviceData.Authentication.TrackCollection)
                        Else
                            objPasteItemData.AuthUserSetting.TrackName = ""
                        End If
                        With objPasteItemData
                            ' Limits of switched-off counters are zeroed after the copy, so the
                            ' pasted row carries "0" for them.
                            InitLimitValue(.AuthUserSetting)
                        End With
                        objResultUserCollection.Add(objPasteItemData)
                    End If
                End If
            Next objClipUserInfo
            Return objResultUserCollection
        End Function

        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' Get Trackname
        ''' </summary>
        ''' <param name="strClipTrackName">Clipboard trackname string</param>
        ''' <param name="objMyTrackCollection">My track collection</param>
        ''' <returns>String</returns>
        ''' <remarks>Get Trackname</remarks>
        ''' --------------------------------------------------------------------------------
        Private Shared Function GetTrackName(ByVal strClipTrackName As String, ByVal objMyTrackCollection As Device.UserAuth.CTrackInfoCollection) As String
            ' Returns the name itself when some track has exactly that TrackName, and ""
            ' otherwise; the first match ends the search. objMyTrackCollection must not be
            ' Nothing, which is why callers check IsVisibleTrackSetting first.
            Dim strResultTrackname As String = ""
            For Each objTrackInfo As Device.UserAuth.CTrackInfo In objMyTrackCollection
                If objTrackInfo.TrackSetting.TrackName = strClipTrackName Then
                    strResultTrackname = strClipTrackName
                    Exit For
                End If
            Next objTrackInfo
            Return strResultTrackname
        End Function


        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' Paste item.
        ''' </summary>
        ''' <param name="objClipUserInfo">[in] User information</param>
        ''' <returns> User informaiton. </returns>
        ''' <remarks> Paste item. </remarks>
        ''' --------------------------------------------------------------------------------
        Private Shared Function PasteItem(ByVal objClipUserInfo As Device.UserAuth.CUserInfo) As Device.UserAuth.CUserInfo
            ' Copies the authentication settings through Copy, and only AuthNo and UserType from
            ' the counter; every other counter field of the new object keeps the value it had
            ' after construction.
            Dim objUserInfo As New Device.UserAuth.CUserInfo
            With objUserInfo
                .AuthUserSetting = objClipUserInfo.AuthUserSetting.Copy
                With .AuthCounter
                    .AuthNo = objClipUserInfo.AuthCounter.AuthNo
                    .UserType = objClipUserInfo.AuthCounter.UserType
                End With
                ' The source's EditFlag and ExecuteCounterClear are carried over unchanged, so a
                ' pasted row keeps the clipboard row's flag.
                .EditFlag = objClipUserInfo.EditFlag
                .ExecuteCounterClear = objClipUserInfo.ExecuteCounterClear
            End With

            Return (objUserInfo)
        End Function


#End Region

#Region "InitLimitValue"
        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' Init value 0 for limit value is off
        ''' </summary>
        ''' <param name="objAuthUserSetting">AuthUserSetting in CUserInfo</param>
        ''' <remarks>Init value 0 for limit value is off</remarks>
        ''' --------------------------------------------------------------------------------
        Private Shared Sub InitLimitValue(ByRef objAuthUserSetting As Device.UserAuth.Parameter.CAuthUserSetting)
            ' Each counter is handled separately. For example, with the total limit off and the
            ' colour limit on at "500", TotalPrint.Limit becomes "0" and ColorPrint.Limit stays
            ' "500". Limits are strings, so "0" is written as text.
            With objAuthUserSetting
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

        Public Shared Sub SettingDefaultCollection(ByVal objUserCollection As Device.UserAuth.CUserInfoCollection)
            ' Replaces any limit text that IsNumeric rejects with "0"; for example, "" or "abc"
            ' becomes "0" while "250" is kept. Unlike InitLimitValue, this ignores the IsLimitOn
            ' flags.
            For Each objUserInfo As Device.UserAuth.CUserInfo In objUserCollection

                ' Return leaves the whole Sub, so a Nothing entry ends the pass and later rows
                ' keep their limits unchanged.
                If objUserInfo Is Nothing Then Return
                With objUserInfo.AuthUserSetting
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
#End Region

    End Class
End Namespace
