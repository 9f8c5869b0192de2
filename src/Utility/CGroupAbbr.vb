' Works on a device's group abbreviation records and the program keys that refer to them, using
' each record's EditFlag to track Add, Edit, Delete and AddDelete states. Validation, counting and
' the list-view column layout only read the records. The removal and deletion paths change flags
' and then call CProgramKey, so that no program key keeps pointing at a group that was emptied or
' deleted. The class holds no state of its own; everything lives in the collections passed in.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine

Namespace Utility
    Public Class CGroupAbbr

        ''' <summary>
        ''' Subitem indices for the group list view. They match the column order 0 to 3 built by
        ''' CreateListColumns: status, number, name, address.
        ''' </summary>
        Public Const SUBITEM_EDIT_MODE As Integer = 0
        Public Const SUBITEM_NUMBER As Integer = 1
        Public Const SUBITEM_NAME As Integer = 2
        Public Const SUBITEM_ADDRESS As Integer = 3


        ''' <summary>
        ''' Runs the shared Define.Validater on one group and, on failure, turns its error status
        ''' and format pattern value into a resource key through CValidateError.ToResource. When the
        ''' group is valid it returns True with an empty key.
        ''' </summary>
        Public Shared Function Validator(ByVal objGroupAbbr As DataObject.Device.Address.CGroupAbbr,
                                         ByRef strErrorResource As String) As Boolean
            ' Cleared first so a caller reusing the variable never sees a key left over from an
            ' earlier call.
            strErrorResource = ""
            If Not Define.Validater.Execute(objGroupAbbr) Then
                strErrorResource = CValidateError.ToResource(Define.Validater.ErrorStatus, Define.Validater.ErrorFormatPatternValue)
                Return False
            End If
            Return True
        End Function


        ''' <summary>
        ''' Entries flagged Add, Edit or Cover count as entries and entries flagged Error as errors;
        ''' every other flag counts as empty. For example, 100 entries with 30 of them Add, Edit or
        ''' Cover give intEntryCount 30 and intEmptyCount 70.
        ''' </summary>
        Public Shared Sub DataCount(ByVal objGroupAbbrCollection As DataObject.Device.Address.CGroupAbbrCollection,
                                    ByRef intEntryCount As Integer,
                                    ByRef intEmptyCount As Integer,
                                    ByRef intErrorCount As Integer)


            intEntryCount = 0
            intEmptyCount = 0
            intErrorCount = 0

            Dim _objGroupAbbr As DataObject.Device.Address.CGroupAbbr

            ' Flags other than the four named below fall through the Select without counting,
            ' which is what puts them in the empty total.
            For Each _objGroupAbbr In objGroupAbbrCollection
                Select Case _objGroupAbbr.EditFlag
                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.Add,
                         DataObject.Device.Common.CEnumDefine.EEditFlag.Edit,
                         DataObject.Device.Common.CEnumDefine.EEditFlag.Cover
                        intEntryCount += 1
                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.Error
                        intErrorCount += 1
                End Select
            Next

            ' Empty is derived, not counted. With 100 groups, 30 entries and 5 errors,
            ' intEmptyCount is 100 - 30 - 5 = 65.
            intEmptyCount = objGroupAbbrCollection.Count - intEntryCount - intErrorCount

        End Sub
        Public Shared Function IsEdited(ByVal objGroupAbbrCollection As DataObject.Device.Address.CGroupAbbrCollection) As Boolean
            Return objGroupAbbrCollection.IsEdited
        End Function

        Public Shared Function IsError(ByVal objGroupAbbrCollection As DataObject.Device.Address.CGroupAbbrCollection) As Boolean
            Return objGroupAbbrCollection.IsError
        End Function

        ''' <summary>
        ''' Removes one abbreviation number from the member list of every group. A group that still
        ''' has members is marked Edit. A group left empty is reset with SetDefault, marked
        ''' AddDelete if it had been Add and Delete otherwise, and its number is removed from the
        ''' program keys. Groups that never held the number are left untouched.
        ''' </summary>
        Public Shared Sub RemoveAbbrData(ByVal objGroupAbbrCollection As DataObject.Device.Address.CGroupAbbrCollection,
                                           ByVal strAbbrNo As String,
                                           ByVal objProgramKeyCollection As DataObject.Device.Address.CProgramKeyCollection)
            Dim _blnEdited As Boolean
            Dim _intCount As Integer
            Dim _objGroupAbbr As DataObject.Device.Address.CGroupAbbr
            Dim _enumTempEditFlag As DataObject.Device.Common.CEnumDefine.EEditFlag
            ' A non-numeric number makes the method do nothing, which also keeps the CInt calls
            ' below from failing on it.
            If IsNumeric(strAbbrNo) Then
                For Each _objGroupAbbr In objGroupAbbrCollection
                    _blnEdited = False
                    If _objGroupAbbr.AbbrNoList IsNot Nothing AndAlso
                        _objGroupAbbr.AbbrNoList.Count > 0 Then
                        ' Walks backwards so that removing an element does not shift the indices
                        ' still to be visited. A number listed twice is removed both times.
                        For _intCount = _objGroupAbbr.AbbrNoList.Count - 1 To 0 Step -1
                            ' Compared as integers, so entries such as "07" and "7" match.
                            If CInt(_objGroupAbbr.AbbrNoList.Item(_intCount)) = CInt(strAbbrNo) Then
                                _objGroupAbbr.AbbrNoList.Remove(_objGroupAbbr.AbbrNoList.Item(_intCount))
                                _blnEdited = True
                            End If
                        Next
                    End If

                    If _blnEdited = True Then
                        With _objGroupAbbr
                            If .AbbrNoList.Count > 0 Then
                                .EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Edit
                            Else
                                ' The flag is captured before SetDefault runs, so the choice below
                                ' rests on the flag the group had before the reset.
                                _enumTempEditFlag = .EditFlag
                                .SetDefault()

                                Select Case _enumTempEditFlag
                                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.Add
                                        .EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.AddDelete
                                    Case Else
                                        .EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Delete
                                End Select
                                ' Only an emptied group is removed from the program keys. A group
                                ' that keeps members stays linked.
                                CProgramKey.RemoveGroupAbbrData(objProgramKeyCollection, .GroupAbbrNo)
                            End If
                        End With
                    End If
                Next
            End If
        End Sub


        ''' <summary>
        ''' Reports whether any group still lists the given abbreviation number, comparing as
        ''' integers. A non-numeric number gives False.
        ''' </summary>
        Public Shared Function IsFoundLinkAbbrData(ByVal objGroupAbbrCollection As DataObject.Device.Address.CGroupAbbrCollection,
                                                   ByVal strAbbrNo As String) As Boolean

            Dim _objGroupAbbr As DataObject.Device.Address.CGroupAbbr
            Dim _intCount As Integer
            Dim _blnFound As Boolean = False
            Try
                If IsNumeric(strAbbrNo) Then
                    For Each _objGroupAbbr In objGroupAbbrCollection
                        If _objGroupAbbr.AbbrNoList IsNot Nothing AndAlso
                            _objGroupAbbr.AbbrNoList.Count > 0 Then
                            For _intCount = _objGroupAbbr.AbbrNoList.Count - 1 To 0 Step -1
                                If CInt(_objGroupAbbr.AbbrNoList.Item(_intCount)) = CInt(strAbbrNo) Then
                                    _blnFound = True
                                    ' Leaves both loops at once on the first match. The label sits
                                    ' inside the Try, just before the Catch.
                                    GoTo EndProc
                                End If
                            Next
                        End If
                    Next
                End If
EndProc:
            Catch ex As Exception

            Finally
            End Try
            Return _blnFound

        End Function

        ''' <summary>
        ''' Four columns whose indices line up with the SUBITEM constants: status 65 wide, number 40
        ''' wide and centred, group name 150 wide, and address given -2.
        ''' </summary>
        Public Shared Function CreateListColumns() As MainControl.CListView.CListColumnCollection
            Dim _objListColumnCollection As New MainControl.CListView.CListColumnCollection

            With _objListColumnCollection
                .Add(New MainControl.CListView.CListColumn(0,
                                                           Library.CResource.GetResource("ListColumn_Status"),
                                                           65,
                                                           HorizontalAlignment.Left,
                                                           True))
                .Add(New MainControl.CListView.CListColumn(1,
                                                           Library.CResource.GetResource("ListColumn_No"),
                                                           40,
                                                           HorizontalAlignment.Center,
                                                           True))
                .Add(New MainControl.CListView.CListColumn(2,
                                                           Library.CResource.GetResource("ListColumn_GroupName"),
                                                           150,
                                                           HorizontalAlignment.Left,
                                                           True))
                .Add(New MainControl.CListView.CListColumn(3,
                                                           Library.CResource.GetResource("ListColumn_Address"),
                                                           -2,
                                                           HorizontalAlignment.Left,
                                                           True))
            End With

            Return _objListColumnCollection
        End Function

        Public Overloads Shared Sub ResetListColumns(ByVal objListColumnCollection As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumnCollection,
                                                     lstView As ListView)


            Dim _objListColumn As Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumn

            With lstView
                ' Clearing drops the rows too, so the group list has to be refilled once its
                ' columns are back.
                .Clear()
                For Each _objListColumn In objListColumnCollection
                    _objListColumn.AddColumn(.Columns)
                Next
            End With
        End Sub


        ''' <summary>
        ''' Handles a change of send group on an edited group. It returns OK at once when the group
        ''' is flagged AddDelete or its send group is unchanged, and No when the user declines the
        ''' confirmation. On Yes, a program key is deleted when it is an entry or in error, uses
        ''' predefined-group send mode, points at this group's number and has a different send
        ''' group. The list view is then refreshed.
        ''' </summary>
        Public Shared Function LinkCancelToProgram(ByVal objOriginalGroupAbbr As DataObject.Device.Address.CGroupAbbr,
                                                   ByVal objEditGroupAbbr As DataObject.Device.Address.CGroupAbbr,
                                                   ByVal objProgramKeyCollection As DataObject.Device.Address.CProgramKeyCollection,
                                                   ByVal objParameterInfo As GUI.CParameterInfo) As DialogResult

            If objEditGroupAbbr.EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.AddDelete Then
                Return DialogResult.OK
            End If

            ' Only the send group is compared, so other edits to the group never trigger the
            ' confirmation.
            If objEditGroupAbbr.WhatIsMySendGroup = objOriginalGroupAbbr.WhatIsMySendGroup Then
                Return DialogResult.OK
            End If

            Dim _objMessageBox As New Library.CMessageBox(objParameterInfo.MessageBoxTitle)

            If _objMessageBox.ShowYesNoMsg("Message_ComfirmChangeSendGroup") = Windows.Forms.DialogResult.No Then
                Return DialogResult.No
            End If

            Dim _objProgramKey As DataObject.Device.Address.CProgramKey

            For Each _objProgramKey In objProgramKeyCollection
                With _objProgramKey
                    ' Or evaluates both IsEntry and IsError. Keys that are neither are left alone.
                    If .IsEntry Or .IsError Then
                        If .WhatIsMySendGroup <> objEditGroupAbbr.WhatIsMySendGroup AndAlso
                            .WhatIsMySendMode = DataObject.Device.Common.CEnumDefine.SendModeType.PredefinedGroup AndAlso
                            CInt(.SendConfiguration.AddressInfo.GroupAbbrNo) = CInt(objEditGroupAbbr.GroupAbbrNo) Then
                            CProgramKey.DeleteProgramKey(_objProgramKey)
                        End If
                    End If
                End With
            Next
            ' The refresh runs whenever the user confirmed, even if no key matched.
            objParameterInfo.UpdateListViewByDeleteGroupAbbr()
            Return DialogResult.OK
        End Function

        ''' <summary>
        ''' Marks a group for deletion. Edit and Cover become Delete, while Add, None and Error
        ''' become AddDelete, and any other flag is kept. For every flag the group's fields are then
        ''' reset with SetDefault, and its number is removed from the program keys.
        ''' </summary>
        Public Shared Sub DeleteGroupAbbr(ByVal objGroupAbbr As DataObject.Device.Address.CGroupAbbr, _
                                          ByVal objProgramKeyCollection As DataObject.Device.Address.CProgramKeyCollection)
            With objGroupAbbr
                Select Case .EditFlag

                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.Edit,
                         DataObject.Device.Common.CEnumDefine.EEditFlag.Cover
                        .EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.Delete

                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.Add
                        .EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.AddDelete

                    Case DataObject.Device.Common.CEnumDefine.EEditFlag.None,
                         DataObject.Device.Common.CEnumDefine.EEditFlag.Error
                        .EditFlag = DataObject.Device.Common.CEnumDefine.EEditFlag.AddDelete
                End Select
                .SetDefault()

                CProgramKey.RemoveGroupAbbrData(objProgramKeyCollection, .GroupAbbrNo)
            End With
        End Sub

    End Class
End Namespace
