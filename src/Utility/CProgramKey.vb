' Static helpers for program keys and their collections. They validate keys, count used and empty
' slots, remove or find keys linked to an abbreviated number or group number, build localized
' combo-box option lists and list view columns, and fill in default settings. Keys are passed in
' as Address.CProgramKey objects and changed in place. Each key's EditFlag records the outcome of
' validation and removal, for example ErrorSetting, Removed or RemoveOrdersBy1stImport, and
' DataCount later reads those same flags. Validation works through the shared Define.Validater
' object, whose item and status fields are set before Execute is called.
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address
Imports DRADEVIO.bt.psa.v2.Library.Combo

Namespace Utility

    ''' <summary>
    ''' Every member is Shared, so the class holds no state of its own. It has the same name as the
    ''' Address.CProgramKey data type it works on, which is why the code always names that type with
    ''' its Address. prefix.
    ''' </summary>
    Public Class CProgramKey

        ''' <summary>
        ''' These are the list view column indices that CreateListColumns assigns. Code that fills
        ''' rows has to place each subitem at the index given by the same constant.
        ''' </summary>
        Public Const SUBITEM_EDIT_MODE As Integer = 0
        Public Const SUBITEM_NUMBER As Integer = 1
        Public Const SUBITEM_NAME As Integer = 2
        Public Const SUBITEM_SEND_MODE As Integer = 3
        Public Const SUBITEM_ADDRESS As Integer = 4

        ''' <summary>
        ''' This nested enum is separate from Common.CEnumDefine.SendGroupType. The methods below
        ''' switch on WhatIsMySendGroup, which they compare against
        ''' Common.CEnumDefine.SendGroupType, not this enum.
        ''' </summary>
        Public Enum SendGroupType
            All         '送信先 全てを含む
            Scan        'スキャン
            Fax         'FAX / ifax
        End Enum

        ''' <summary>
        ''' Returns True when the key passes. When it returns False, strErrorResource holds the
        ''' resource key of the message to show. The first check runs the shared validator over the
        ''' whole key. Box-mode and None-mode checks follow. The final result depends only on
        ''' whether strErrorResource is still empty after all checks.
        ''' </summary>
        Public Shared Function Validator(ByVal objProgramKey As Address.CProgramKey, _
                                         ByRef strErrorResource As String, _
                                         ByVal strUseBoxID As String, _
                                         ByVal blnDoSendTypeNoneCheck As Boolean) As Boolean

            ' Clearing this first matters because ImportDataValidator reuses one variable across
            ' calls, so an error left from the previous key cannot make a valid key fail.
            strErrorResource = ""

            If strErrorResource = "" Then

                ' Execute receives only the key, so the item (abbreviation number) and the status
                ' (Necessary) are set on the shared validator before the call.
                Define.Validater.ErrorItem_ABBR = Define.Constant.Fixed.ABBR.AbbrNo
                Define.Validater.ErrorStatus = Define.Constant.Fixed.ERR_STATUS.Necessary
                If Define.Validater.Execute(objProgramKey) = False Then
                    ' Only the first entry in ErrorLists is turned into a resource key, built from
                    ' its status and format pattern value.
                    With CType(Define.Validater.ErrorLists(0), Define.ErrorListItem)
                        strErrorResource = CValidateError.ToResource(.ErrorStatus, .ErrorFormatPatternValue)
                    End With
                End If
                If strErrorResource <> "" Then
                    Return False
                End If
            End If

            ' Only Box and None send modes get extra checks here. Every other mode passes once the
            ' first check succeeds.
            Select Case objProgramKey.WhatIsMySendMode
                Case Common.CEnumDefine.SendModeType.Box
                    ' An empty strUseBoxID skips the box check completely.
                    If (strUseBoxID <> "") Then
                        CValidateError.CheckNeccesaryBox(objProgramKey.SendConfiguration.AddressInfo, strErrorResource, strUseBoxID)
                    End If

                Case Common.CEnumDefine.SendModeType.None
                    ' The None check runs only when the caller passes True. It rejects a key that
                    ' has neither communication settings nor scan settings enabled.
                    If (blnDoSendTypeNoneCheck = True) Then

                        If (objProgramKey.IsEnableCommunicationSetting = False) And (objProgramKey.IsEnableScanSetting = False) Then
                            Define.Validater.ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_SendMode
                            Define.Validater.ErrorStatus = Define.Constant.Fixed.ERR_STATUS.FormatPattern
                            ' This error is set as a fixed resource key, not through Execute. The
                            ' validator's item and status fields are still updated to match it.
                            strErrorResource = "Error_NoneSendMode"

                        End If
                    End If
            End Select

            If strErrorResource = "" Then
                '判定結果 "OK"を返します
                Return True
            Else
                Return False
            End If

        End Function

        ''' <summary>
        ''' Marks each key with IsEntry set that fails Validator with ErrorSetting. Keys that pass
        ''' keep their current EditFlag, so an ErrorSetting from an earlier run is not cleared here.
        ''' Keys whose IsEntry is False are not checked.
        ''' </summary>
        Public Shared Sub ImportDataValidator(ByVal objProgramKeyCollection As CProgramKeyCollection _
                                              , ByVal sUseBoxID As String)

            Dim strErrorResource As String = ""

            Dim objProgramKey As Address.CProgramKey

            For Each objProgramKey In objProgramKeyCollection
                With objProgramKey
                    ' Validator is called with False for the None check, so during import a key
                    ' with send mode None never fails because of its send mode.
                    If .IsEntry Then
                        '1件のみのチェック
                        If Validator(objProgramKey, strErrorResource, sUseBoxID, False) = False Then
                            .EditFlag = Common.CEnumDefine.EEditFlag.ErrorSetting
                        End If
                    End If
                End With
            Next
        End Sub

        ''' <summary>
        ''' Counts used slots by EditFlag and works out the empty count as the remainder. Example:
        ''' 10 keys, 3 Add, 1 Setting and 1 ErrorSetting give intEntryCount 4 and intEmptyCount 6,
        ''' because the ErrorSetting key counts as empty.
        ''' </summary>
        Public Shared Sub DataCount(ByVal objProgramKeyCollection As CProgramKeyCollection, _
                                    ByRef intEntryCount As Integer, _
                                    ByRef intEmptyCount As Integer, _
                                    ByRef intErrorCount As Integer)

            intEntryCount = 0
            intEmptyCount = 0
            intErrorCount = 0

            For Each objProgramKey As Address.CProgramKey In objProgramKeyCollection
                With objProgramKey
                    ' Only Add, Updated, Setting and ErrorAddNewSetting count as used slots; a key
                    ' flagged ErrorSetting does not.
                    Select Case .EditFlag
                        Case Common.CEnumDefine.EEditFlag.Add, _
                            Common.CEnumDefine.EEditFlag.Updated, _
                            Common.CEnumDefine.EEditFlag.Setting, _
                            Common.CEnumDefine.EEditFlag.ErrorAddNewSetting
                            intEntryCount = intEntryCount + 1
                    End Select
                End With
            Next

            ' Every key outside the four flags, including Removed and RemoveOrdersBy1stImport
            ' keys, ends up in this count.
            intEmptyCount = objProgramKeyCollection.Count - intEntryCount

        End Sub

        ''' <summary>
        ''' Appends the send mode codes the device supports to strSendModeList. If the array already
        ''' holds entries, the new ones go after them. None always comes first. Abbr, GroupAbbr and
        ''' a blank entry always close the list, in that order. Example: a device that supports only
        ''' Email and Box yields None, Email, Box, Abbr, GroupAbbr and "".
        ''' </summary>
        Public Shared Sub CreateSendModeList(ByRef strSendModeList() As String, ByVal objParameterInfo As GUI.CParameterInfo, _
                                             ByVal strSendGroup As String, ByVal objDeviceInfo As DataObject.CDevice)

            AddSendModeList(strSendModeList, "None")

            If objParameterInfo.IsSupportEmail(objDeviceInfo) = True Then
                AddSendModeList(strSendModeList, "Email")
            End If

            ' FTP, SMB and FAX support depend on strSendGroup as well as the device. Email and Box
            ' depend only on the device.
            If objParameterInfo.IsSupportFtp(objDeviceInfo, strSendGroup) = True Then
                AddSendModeList(strSendModeList, "Ftp")
            End If

            If objParameterInfo.IsSupportSmb(objDeviceInfo, strSendGroup) = True Then
                AddSendModeList(strSendModeList, "Smb")
            End If

            If objParameterInfo.IsSupportFax(objDeviceInfo, strSendGroup) = True Then
                AddSendModeList(strSendModeList, "Fax")
            End If

            ' The Ifax check receives neither the device nor the send group.
            If objParameterInfo.IsSupportIfax() = True Then
                AddSendModeList(strSendModeList, "Ifax")
            End If

            If objParameterInfo.IsSupportBox(objDeviceInfo) = True Then
                AddSendModeList(strSendModeList, "Box")
            End If

            AddSendModeList(strSendModeList, "Abbr")

            AddSendModeList(strSendModeList, "GroupAbbr")

            '空白アイテムを追加
            AddSendModeList(strSendModeList, "")

        End Sub

        ''' <summary>
        ''' Appends one string and grows the array by exactly one. A Nothing array becomes a
        ''' one-element array. Example: an array with UBound 2 gets the new value at index 3 and
        ''' ends with four elements. Because the parameter is ByRef, the caller's variable refers to
        ''' the resized array afterwards.
        ''' </summary>
        Private Shared Sub AddSendModeList(ByRef strSendModeList() As String, ByVal strSendMode As String)

            If strSendModeList Is Nothing = True Then
                ReDim strSendModeList(0)
                strSendModeList(0) = strSendMode
            Else
                Dim index As Integer = UBound(strSendModeList) + 1
                ReDim Preserve strSendModeList(index)
                strSendModeList(index) = strSendMode
            End If

        End Sub

        ''' <summary>
        ''' IsEdited and IsError both just return the collection's own property and add no logic.
        ''' </summary>
        Public Shared Function IsEdited(ByVal objProgramKeyCollection As CProgramKeyCollection) As Boolean
            Return objProgramKeyCollection.IsEdited
        End Function

        Public Shared Function IsError(ByVal objProgramKeyCollection As CProgramKeyCollection) As Boolean
            Return objProgramKeyCollection.IsError
        End Function

        ''' <summary>
        ''' Clears every Abbr-mode key whose abbreviation number equals strAbbrNo and flags it for
        ''' removal. A non-numeric strAbbrNo leaves the collection unchanged.
        ''' </summary>
        Public Shared Sub RemoveAbbrData(ByVal objProgramKeyCollection As CProgramKeyCollection, ByVal strAbbrNo As String)

            If IsNumeric(strAbbrNo) = True Then

                For Each objProgramKey As Address.CProgramKey In objProgramKeyCollection
                    With objProgramKey
                        If .WhatIsMySendMode = Common.CEnumDefine.SendModeType.Abbr Then
                            ' Matching is numeric, so "007" matches 7, and IsNumeric accepts
                            ' "1.6", which CInt rounds to 2. A number outside Integer range, such
                            ' as "3000000000", passes IsNumeric but makes CInt throw, and nothing
                            ' here catches it. A key with an empty or non-numeric AbbrNo is skipped.
                            ' Every matching key is cleared; the loop does not stop at the first
                            ' one.
                            If IsNumeric(.SendConfiguration.AddressInfo.AbbrNo) AndAlso CInt(.SendConfiguration.AddressInfo.AbbrNo) = CInt(strAbbrNo) Then
                                'あったの場合、削除する
                                Dim old_EditFlag As Common.CEnumDefine.EEditFlag = .EditFlag
                                ' The old flag was read before this reset, so the choice below
                                ' reflects the key's state before clearing.
                                .SetDefault(False)
                                ' Setting becomes RemoveOrdersBy1stImport and every other flag
                                ' becomes Removed. This differs from DeleteProgramKey, which also
                                ' maps ErrorSetting and ErrorImport to RemoveOrdersBy1stImport.
                                Select Case old_EditFlag
                                    Case Common.CEnumDefine.EEditFlag.Setting
                                        .EditFlag = Common.CEnumDefine.EEditFlag.RemoveOrdersBy1stImport
                                    Case Else
                                        .EditFlag = Common.CEnumDefine.EEditFlag.Removed
                                End Select
                            End If
                        End If
                    End With
                Next

            End If

        End Sub


        ''' <summary>
        ''' Returns True when at least one Abbr-mode key has an abbreviation number numerically
        ''' equal to strAbbrNo. A non-numeric strAbbrNo gives False without scanning.
        ''' </summary>
        Public Shared Function IsFoundLinkAbbrData(ByVal objProgramKeyCollection As CProgramKeyCollection, ByVal strAbbrNo As String) As Boolean

            Dim isFound As Boolean = False

            ' Any exception inside is swallowed and gives False, including CInt overflow on a
            ' number such as "3000000000". A key with an empty or non-numeric AbbrNo is skipped.
            ' isFound is only set right before leaving the loop, so a caught exception always means
            ' nothing was found.
            Try
                If IsNumeric(strAbbrNo) = True Then

                    Dim objProgramKey As Address.CProgramKey

                    For Each objProgramKey In objProgramKeyCollection
                        With objProgramKey
                            If .WhatIsMySendMode = Common.CEnumDefine.SendModeType.Abbr Then
                                If IsNumeric(.SendConfiguration.AddressInfo.AbbrNo) AndAlso CInt(.SendConfiguration.AddressInfo.AbbrNo) = CInt(strAbbrNo) Then
                                    'あったの場合、Trueを返す
                                    isFound = True
                                    ' Only whether a match exists matters, so the scan stops at
                                    ' the first one.
                                    Exit For
                                End If
                            End If
                        End With
                    Next

                End If
            Catch ex As Exception
                'IsNumericでエラーなので何もしません。
            Finally

            End Try

            Return isFound

        End Function

        ''' <summary>
        ''' Group counterpart of RemoveAbbrData. It looks only at GroupAbbr-mode keys and compares
        ''' GroupAbbrNo numerically, so "05" matches "5". There is no Try here, so an out-of-range
        ''' number such as "3000000000" throws from CInt to the caller.
        ''' </summary>
        Public Shared Sub RemoveGroupAbbrData(ByVal objProgramKeyCollection As CProgramKeyCollection, ByVal strGroupAbbrNo As String)

            If IsNumeric(strGroupAbbrNo) = True Then

                For Each objProgramKey As Address.CProgramKey In objProgramKeyCollection
                    With objProgramKey
                        If .WhatIsMySendMode = Common.CEnumDefine.SendModeType.GroupAbbr Then
                            If IsNumeric(.SendConfiguration.AddressInfo.GroupAbbrNo) AndAlso CInt(.SendConfiguration.AddressInfo.GroupAbbrNo) = CInt(strGroupAbbrNo) Then
                                'あったの場合、削除する
                                Dim old_EditFlag As Common.CEnumDefine.EEditFlag = .EditFlag
                                ' As in RemoveAbbrData, the old flag has already been saved, so
                                ' resetting the key first does not affect the mapping below.
                                .SetDefault(False)
                                ' Setting becomes RemoveOrdersBy1stImport and any other flag
                                ' becomes Removed.
                                Select Case old_EditFlag
                                    Case Common.CEnumDefine.EEditFlag.Setting
                                        .EditFlag = Common.CEnumDefine.EEditFlag.RemoveOrdersBy1stImport
                                    Case Else
                                        .EditFlag = Common.CEnumDefine.EEditFlag.Removed
                                End Select
                            End If
                        End If
                    End With
                Next

            End If

        End Sub


        ''' <summary>
        ''' Group counterpart of IsFoundLinkAbbrData. It returns True only when a GroupAbbr-mode key
        ''' has a GroupAbbrNo numerically equal to strGroupAbbrNo. Any exception inside the Try,
        ''' CInt overflow included, is swallowed and gives False, because isFound is set only just
        ''' before Exit For.
        ''' </summary>
        Public Shared Function IsFoundLinkGroupAbbrData(ByVal objProgramKeyCollection As CProgramKeyCollection, ByVal strGroupAbbrNo As String) As Boolean

            Dim isFound As Boolean = False

            Try
                If IsNumeric(strGroupAbbrNo) = True Then

                    Dim objProgramKey As Address.CProgramKey

                    For Each objProgramKey In objProgramKeyCollection
                        With objProgramKey
                            If .WhatIsMySendMode = Common.CEnumDefine.SendModeType.GroupAbbr Then
                                ' The IsNumeric guard skips keys with an empty or non-numeric
                                ' GroupAbbrNo before CInt runs on them.
                                If IsNumeric(.SendConfiguration.AddressInfo.GroupAbbrNo) AndAlso CInt(.SendConfiguration.AddressInfo.GroupAbbrNo) = CInt(strGroupAbbrNo) Then
                                    'あったの場合、Trueを返す
                                    isFound = True
                                    Exit For
                                End If
                            End If
                        End With
                    Next

                End If
            Catch ex As Exception
                'IsNumericでエラーなので何もしません。
            Finally

            End Try

            Return isFound

        End Function

        ''' <summary>
        ''' Each item pairs a code (the first argument) with display text looked up from resources.
        ''' Fax keys get four fax resolutions, Scan keys get four dpi settings, and any other send
        ''' group gets an empty list.
        ''' </summary>
        Public Shared Function GetResolutionItemList(ByVal objProgramKey As Address.CProgramKey) As ArrayList

            Dim objItemList As New ArrayList

            Select Case objProgramKey.WhatIsMySendGroup
                Case Common.CEnumDefine.SendGroupType.Fax
                    With objItemList
                        .Add(New CComboBoxListItem("Normal", Library.CResource.GetResource("FaxType_Normal")))
                        .Add(New CComboBoxListItem("Fine", Library.CResource.GetResource("FaxType_Fine")))
                        .Add(New CComboBoxListItem("SuperFine", Library.CResource.GetResource("FaxType_SuperFine")))
                        .Add(New CComboBoxListItem("UltraSuperFine", Library.CResource.GetResource("FaxType_UltraSuperFine")))
                    End With
                Case Common.CEnumDefine.SendGroupType.Scan
                    With objItemList
                        .Add(New CComboBoxListItem("Dpi200x200", Library.CResource.GetResource("ScanType_Dpi_200_200")))
                        .Add(New CComboBoxListItem("Dpi300x300", Library.CResource.GetResource("ScanType_Dpi_300_300")))
                        .Add(New CComboBoxListItem("Dpi400x400", Library.CResource.GetResource("ScanType_Dpi_400_400")))
                        .Add(New CComboBoxListItem("Dpi600x600", Library.CResource.GetResource("ScanType_Dpi_600_600")))
                    End With
            End Select

            Return objItemList

        End Function

        ''' <summary>
        ''' Fax and Scan keys both get Pdf then Tiff. Any other send group gets an empty list.
        ''' </summary>
        Public Shared Function GetFileFormatItemList(ByVal objProgramKey As Address.CProgramKey) As ArrayList

            Dim objItemList As New ArrayList

            Select Case objProgramKey.WhatIsMySendGroup
                Case Common.CEnumDefine.SendGroupType.Fax
                    With objItemList
                        .Add(New CComboBoxListItem("Pdf", Library.CResource.GetResource("ScanFaxType_Pdf")))
                        .Add(New CComboBoxListItem("Tiff", Library.CResource.GetResource("FaxIfaxType_Tiff")))
                    End With
                Case Common.CEnumDefine.SendGroupType.Scan
                    With objItemList
                        .Add(New CComboBoxListItem("Pdf", Library.CResource.GetResource("ScanFaxType_Pdf")))
                        .Add(New CComboBoxListItem("Tiff", Library.CResource.GetResource("FaxIfaxType_Tiff")))
                    End With
            End Select

            Return objItemList

        End Function

        ''' <summary>
        ''' Both branches add the same four entries in the same order, so the result does not change
        ''' with the send group.
        ''' </summary>
        Public Shared Function GetOriginalImageItemList(ByVal objProgramKey As Address.CProgramKey) As ArrayList

            Dim objItemList = New ArrayList

            With objItemList
                If objProgramKey.WhatIsMySendGroup = Common.CEnumDefine.SendGroupType.Scan Then
                    .Add(New CComboBoxListItem("Text", Library.CResource.GetResource("OriginalImage_Text")))
                    .Add(New CComboBoxListItem("TextPhoto", Library.CResource.GetResource("OriginalImage_TextPhoto")))
                    .Add(New CComboBoxListItem("Photo", Library.CResource.GetResource("OriginalImage_Photo")))
                    .Add(New CComboBoxListItem("LowContrastOriginal", Library.CResource.GetResource("OriginalImage_LowContrastOriginal")))

                Else
                    .Add(New CComboBoxListItem("Text", Library.CResource.GetResource("OriginalImage_Text")))
                    .Add(New CComboBoxListItem("TextPhoto", Library.CResource.GetResource("OriginalImage_TextPhoto")))
                    .Add(New CComboBoxListItem("Photo", Library.CResource.GetResource("OriginalImage_Photo")))
                    .Add(New CComboBoxListItem("LowContrastOriginal", Library.CResource.GetResource("OriginalImage_LowContrastOriginal")))
                End If
            End With

            Return objItemList

        End Function

        ''' <summary>
        ''' FullColor and Black are offered for every group. Only Scan adds Grayscale as a third
        ''' entry.
        ''' </summary>
        Public Shared Function GetAutoColorItemList(ByVal objProgramKey As Address.CProgramKey) As ArrayList

            Dim objItemList As New ArrayList

            With objItemList
                .Add(New CComboBoxListItem("FullColor", Library.CResource.GetResource("Color_FullColor")))
                .Add(New CComboBoxListItem("Black", Library.CResource.GetResource("Color_Black")))
                If objProgramKey.WhatIsMySendGroup = Common.CEnumDefine.SendGroupType.Scan Then
                    .Add(New CComboBoxListItem("Grayscale", Library.CResource.GetResource("Color_Grayscale")))
                End If
            End With

            Return objItemList

        End Function

        ''' <summary>
        ''' Nine codes from -9 to 9. The steps are 2, except at each end, where they are 3 (-9 to -6
        ''' and 6 to 9). The label keys run D4 to D1, then N, then L1 to L4 as the code rises. The
        ''' codes are strings, so a stored value must match one of them as text.
        ''' </summary>
        Public Shared Function GetDensityItemList() As ArrayList

            Dim objItemList As New ArrayList

            With objItemList
                .Add(New CComboBoxListItem("-9", Library.CResource.GetResource("Density_D4")))
                .Add(New CComboBoxListItem("-6", Library.CResource.GetResource("Density_D3")))
                .Add(New CComboBoxListItem("-4", Library.CResource.GetResource("Density_D2")))
                .Add(New CComboBoxListItem("-2", Library.CResource.GetResource("Density_D1")))
                .Add(New CComboBoxListItem("0", Library.CResource.GetResource("Density_N")))
                .Add(New CComboBoxListItem("2", Library.CResource.GetResource("Density_L1")))
                .Add(New CComboBoxListItem("4", Library.CResource.GetResource("Density_L2")))
                .Add(New CComboBoxListItem("6", Library.CResource.GetResource("Density_L3")))
                .Add(New CComboBoxListItem("9", Library.CResource.GetResource("Density_L4")))
            End With

            Return objItemList

        End Function

        ''' <summary>
        ''' Nine codes from -4 to 4 in steps of 1. The label pattern is the same as for density, but
        ''' the codes are evenly spaced.
        ''' </summary>
        Public Shared Function GetBackDensityItemList() As ArrayList

            Dim objItemList As New ArrayList

            With objItemList
                .Add(New CComboBoxListItem("-4", Library.CResource.GetResource("BackDensity_D4")))
                .Add(New CComboBoxListItem("-3", Library.CResource.GetResource("BackDensity_D3")))
                .Add(New CComboBoxListItem("-2", Library.CResource.GetResource("BackDensity_D2")))
                .Add(New CComboBoxListItem("-1", Library.CResource.GetResource("BackDensity_D1")))
                .Add(New CComboBoxListItem("0", Library.CResource.GetResource("BackDensity_N")))
                .Add(New CComboBoxListItem("1", Library.CResource.GetResource("BackDensity_L1")))
                .Add(New CComboBoxListItem("2", Library.CResource.GetResource("BackDensity_L2")))
                .Add(New CComboBoxListItem("3", Library.CResource.GetResource("BackDensity_L3")))
                .Add(New CComboBoxListItem("4", Library.CResource.GetResource("BackDensity_L4")))
            End With

            Return objItemList

        End Function

        ''' <summary>
        ''' Nineteen codes from -9 to 9 in steps of 1. The label keys run M9 to M1, then 0, then P1
        ''' to P9.
        ''' </summary>
        Public Shared Function GetBrightnessItemList() As ArrayList

            Dim objItemList As New ArrayList

            With objItemList
                .Add(New CComboBoxListItem("-9", Library.CResource.GetResource("Brightness_M9")))
                .Add(New CComboBoxListItem("-8", Library.CResource.GetResource("Brightness_M8")))
                .Add(New CComboBoxListItem("-7", Library.CResource.GetResource("Brightness_M7")))
                .Add(New CComboBoxListItem("-6", Library.CResource.GetResource("Brightness_M6")))
                .Add(New CComboBoxListItem("-5", Library.CResource.GetResource("Brightness_M5")))
                .Add(New CComboBoxListItem("-4", Library.CResource.GetResource("Brightness_M4")))
                .Add(New CComboBoxListItem("-3", Library.CResource.GetResource("Brightness_M3")))
                .Add(New CComboBoxListItem("-2", Library.CResource.GetResource("Brightness_M2")))
                .Add(New CComboBoxListItem("-1", Library.CResource.GetResource("Brightness_M1")))
                .Add(New CComboBoxListItem("0", Library.CResource.GetResource("Brightness_0")))
                .Add(New CComboBoxListItem("1", Library.CResource.GetResource("Brightness_P1")))
                .Add(New CComboBoxListItem("2", Library.CResource.GetResource("Brightness_P2")))
                .Add(New CComboBoxListItem("3", Library.CResource.GetResource("Brightness_P3")))
                .Add(New CComboBoxListItem("4", Library.CResource.GetResource("Brightness_P4")))
                .Add(New CComboBoxListItem("5", Library.CResource.GetResource("Brightness_P5")))
                .Add(New CComboBoxListItem("6", Library.CResource.GetResource("Brightness_P6")))
                .Add(New CComboBoxListItem("7", Library.CResource.GetResource("Brightness_P7")))
                .Add(New CComboBoxListItem("8", Library.CResource.GetResource("Brightness_P8")))
                .Add(New CComboBoxListItem("9", Library.CResource.GetResource("Brightness_P9")))
            End With

            Return objItemList

        End Function

        ''' <summary>
        ''' Scan keys get 13 fixed sizes (7 metric, 4 inch, 2 K), plus at most one device-dependent
        ''' size and a Japan-only size. Example: a Scan key on a device with FoolsCap Double8X13 in
        ''' the Japan market gets 15 entries, ending with Fls4 and JapanesePostCard. Groups other
        ''' than Scan and Fax get an empty list.
        ''' </summary>
        Public Shared Function GetPaperSizeItemList(ByVal objDeviceInfo As DataObject.CDevice, ByVal objProgramKey As Address.CProgramKey) As ArrayList

            Dim objItemList As New ArrayList

            With objItemList
                Select Case objProgramKey.WhatIsMySendGroup
                    Case Common.CEnumDefine.SendGroupType.Scan
                        .Add(New CComboBoxListItem("A3", Library.CResource.GetResource("SizeCode_A3")))
                        .Add(New CComboBoxListItem("B4", Library.CResource.GetResource("SizeCode_B4")))
                        .Add(New CComboBoxListItem("A4", Library.CResource.GetResource("SizeCode_A4")))
                        .Add(New CComboBoxListItem("B5", Library.CResource.GetResource("SizeCode_B5")))
                        .Add(New CComboBoxListItem("A5", Library.CResource.GetResource("SizeCode_A5")))
                        .Add(New CComboBoxListItem("B6", Library.CResource.GetResource("SizeCode_B6")))
                        .Add(New CComboBoxListItem("A6", Library.CResource.GetResource("SizeCode_A6")))

                        .Add(New CComboBoxListItem("In11x17", Library.CResource.GetResource("SizeCode_In11x17")))
                        .Add(New CComboBoxListItem("In8_1_2x14", Library.CResource.GetResource("SizeCode_In8_1_2x14")))
                        .Add(New CComboBoxListItem("In8_1_2x11", Library.CResource.GetResource("SizeCode_In8_1_2x11")))
                        .Add(New CComboBoxListItem("In5_1_2x8_1_2", Library.CResource.GetResource("SizeCode_In5_1_2x8_1_2")))

                        .Add(New CComboBoxListItem("8K_3", Library.CResource.GetResource("SizeCode_8K_3")))
                        .Add(New CComboBoxListItem("16K_3", Library.CResource.GetResource("SizeCode_16K_3")))

                        ' The device's FoolsCap type adds at most one Fls entry. None, or a value
                        ' not listed here, adds nothing.
                        Select Case objDeviceInfo.WhatIsMyFoolsCap
                            Case Common.CEnumDefine.FoolsCapType.Double8_1_2X11
                                .Add(New CComboBoxListItem("Fls1", Library.CResource.GetResource("SizeCode_Fls1")))
                            Case Common.CEnumDefine.FoolsCapType.Double8_1_2X13
                                .Add(New CComboBoxListItem("Fls2", Library.CResource.GetResource("SizeCode_Fls2")))
                            Case Common.CEnumDefine.FoolsCapType.Double8_1_2X13_1_4
                                .Add(New CComboBoxListItem("Fls3", Library.CResource.GetResource("SizeCode_Fls3")))
                            Case Common.CEnumDefine.FoolsCapType.Double8X13
                                .Add(New CComboBoxListItem("Fls4", Library.CResource.GetResource("SizeCode_Fls4")))
                            Case Common.CEnumDefine.FoolsCapType.Double8X10_1_2
                                .Add(New CComboBoxListItem("Fls5", Library.CResource.GetResource("SizeCode_Fls5")))
                            Case Common.CEnumDefine.FoolsCapType.Double215X330
                                .Add(New CComboBoxListItem("Fls6", Library.CResource.GetResource("SizeCode_Fls6")))
                            Case Common.CEnumDefine.FoolsCapType.None
                                'なし
                        End Select

                        ' JapanesePostCard is added only when the device's market area is Japan.
                        Select Case objDeviceInfo.WhatIsMyMarketArea
                            Case Common.CEnumDefine.MarketAreaType.Japan
                                .Add(New CComboBoxListItem("JapanesePostCard", Library.CResource.GetResource("SizeCode_JapanesePostCard")))
                            Case Else

                        End Select

                    ' The Fax list is shorter: it has no A6, no In5_1_2x8_1_2, no K sizes and no
                    ' device-dependent entries, nine items in all.
                    Case Common.CEnumDefine.SendGroupType.Fax
                        .Add(New CComboBoxListItem("A3", Library.CResource.GetResource("SizeCode_A3")))
                        .Add(New CComboBoxListItem("B4", Library.CResource.GetResource("SizeCode_B4")))
                        .Add(New CComboBoxListItem("A4", Library.CResource.GetResource("SizeCode_A4")))
                        .Add(New CComboBoxListItem("B5", Library.CResource.GetResource("SizeCode_B5")))
                        .Add(New CComboBoxListItem("A5", Library.CResource.GetResource("SizeCode_A5")))
                        .Add(New CComboBoxListItem("B6", Library.CResource.GetResource("SizeCode_B6")))


                        .Add(New CComboBoxListItem("In11x17", Library.CResource.GetResource("SizeCode_In11x17")))
                        .Add(New CComboBoxListItem("In8_1_2x14", Library.CResource.GetResource("SizeCode_In8_1_2x14")))
                        .Add(New CComboBoxListItem("In8_1_2x11", Library.CResource.GetResource("SizeCode_In8_1_2x11")))

                End Select
            End With

            Return objItemList

        End Function

        ''' <summary>
        ''' MixedOrigin and ZFold are offered for every group. Only Fax keys also get LongOrigin.
        ''' </summary>
        Public Shared Function GetSpecialOriginItemList(ByVal objProgramKey As Address.CProgramKey) As ArrayList

            Dim objItemList As New ArrayList

            With objItemList
                .Add(New CComboBoxListItem("MixedOrigin", Library.CResource.GetResource("SpacialOrigin_MixedOrigin")))
                .Add(New CComboBoxListItem("ZFold", Library.CResource.GetResource("SpacialOrigin_Zfold")))

                If objProgramKey.WhatIsMySendGroup = Common.CEnumDefine.SendGroupType.Fax Then
                    .Add(New CComboBoxListItem("LongOrigin", Library.CResource.GetResource("SpacialOrigin_LongOrigin")))
                End If
            End With

            Return objItemList

        End Function

        ''' <summary>
        ''' Builds the five columns in SUBITEM order, each tagged with its SUBITEM constant as its
        ''' index. The Address column is the only one given a non-positive width (-2).
        ''' </summary>
        Public Shared Function CreateListColumns() As MainControl.CListView.CListColumnCollection

            Dim objList As New MainControl.CListView.CListColumnCollection

            With objList
                .Add(New MainControl.CListView.CListColumn(SUBITEM_EDIT_MODE, Library.CResource.GetResource("ListColumn_Status"), 65, HorizontalAlignment.Left, True))
                .Add(New MainControl.CListView.CListColumn(SUBITEM_NUMBER, Library.CResource.GetResource("ListColumn_No"), 40, HorizontalAlignment.Center, True))
                .Add(New MainControl.CListView.CListColumn(SUBITEM_NAME, Library.CResource.GetResource("ListColumn_ProgramKeyName"), 150, HorizontalAlignment.Left, True))
                .Add(New MainControl.CListView.CListColumn(SUBITEM_SEND_MODE, Library.CResource.GetResource("ListColumn_SendMode"), 55, HorizontalAlignment.Left, True))
                .Add(New MainControl.CListView.CListColumn(SUBITEM_ADDRESS, Library.CResource.GetResource("ListColumn_Address"), -2, HorizontalAlignment.Left, True))
            End With

            Return objList

        End Function

        ''' <summary>
        ''' ListView.Clear removes all rows as well as all columns, so callers must reload the rows
        ''' after this. Columns are re-added in collection order, each through its own AddColumn.
        ''' </summary>
        Public Shared Sub ResetListColumns(ByVal objListColumnCollection As MainControl.CListView.CListColumnCollection, ByVal lstView As ListView)

            With lstView
                .Clear()

                For Each column As MainControl.CListView.CListColumn In objListColumnCollection
                    column.AddColumn(.Columns)
                Next
            End With

        End Sub

        ''' <summary>
        ''' Makes every key in the collection usable by the editor. Keys that do not exist get the
        ''' full scan or fax defaults. Existing keys only have blank or zero original size and zoom
        ''' values replaced. Every key then has an FTP port of "0" turned into "21".
        ''' </summary>
        Public Shared Sub SettingDefaultCollection(ByVal objProgramKeyCollection As CProgramKeyCollection)

            '空欄初期値定義

            Dim objProgramKey As Address.CProgramKey
            For Each objProgramKey In objProgramKeyCollection
                With objProgramKey

                    ' A key that does not exist gets its whole scan configuration replaced through
                    ' SetDefaultValue_ScanFax. Its original size and zoom are not checked here.
                    If objProgramKey.IsExist = False Then
                        SetDefaultValue_ScanFax(objProgramKey)

                    Else

                        ' Each axis is tested for blank first, so CDbl never receives "". A
                        ' non-blank value that is not numeric, such as "abc", still makes CDbl
                        ' throw. A value like "0.0" counts as zero and becomes "30".
                        With .ScanConfiguration.OriginalSize.Dimension
                            'スキャン原稿サイズ (X)空欄の値の設定
                            If .X = "" Then
                                .X = "30"

                                '空欄ではあるが0の場合、30を設定する
                            ElseIf CDbl(.X) = 0 Then
                                .X = "30"

                            End If

                            'スキャン原稿サイズ (Y)空欄の値の設定
                            If .Y = "" Then
                                .Y = "30"

                                '空欄ではあるが0の場合、30を設定する
                            ElseIf CDbl(.Y) = 0 Then
                                .Y = "30"

                            End If
                        End With

                        ' Zoom uses the same blank-or-zero rule per axis, falling back to "1".
                        With .ScanConfiguration.Zoom.XYZoom
                            '読込み倍率 (X)空欄の値の設定
                            If .X = "" Then
                                .X = "1"

                                '空欄ではあるが0の場合、1を設定する
                            ElseIf CDbl(.X) = 0 Then
                                .X = "1"

                            End If

                            '読込み倍率 (Y)空欄の値の設定
                            If .Y = "" Then
                                .Y = "1"

                                '空欄ではあるが0の場合、1を設定する
                            ElseIf CDbl(.Y) = 0 Then
                                .Y = "1"

                            End If
                        End With

                    End If

                    'FTP宛先 ポート番号「0」の項目、初期値は「21」にする。
                    With .SendConfiguration.AddressInfo.FtpServerMode
                        ' Only the exact text "0" is replaced. Values such as "" or "00" are left
                        ' unchanged.
                        If .PortNo = "0" Then
                            .PortNo = "21"
                        End If
                    End With

                End With
            Next

        End Sub

        ''' <summary>
        ''' Resets a key to its defaults but keeps its name and send group. Example: a Fax key named
        ''' "Daily" ends with name "Daily", its original send group, and the Fax scan defaults.
        ''' </summary>
        Public Shared Sub SettingDefault(ByVal objProgramKey As Address.CProgramKey)

            Dim strName As String = objProgramKey.Name
            Dim strSendGroup As String = objProgramKey.SendConfiguration.SendGroup
            ' Name and SendGroup are saved before SetDefault(False) and written back afterwards,
            ' so the key keeps both whatever that reset does to them.
            objProgramKey.SetDefault(False)
            'FAXが設定された状態で、その後Programkeyを戻すと宛先の情報が残ってしまっていた。
            objProgramKey.Name = strName
            objProgramKey.SendConfiguration.SendGroup = strSendGroup
            ' This runs after the send group is restored, so the defaults are chosen using the
            ' key's saved SendGroup. It replaces any scan configuration that SetDefault left
            ' behind.
            SetDefaultValue_ScanFax(objProgramKey)
        End Sub

        ''' <summary>
        ''' Fills a fresh key's scan configuration with defaults for the target's group, then
        ''' assigns the result of Copy to the target. Scan gets Tiff, TextPhoto and a 30 by 30 size.
        ''' Fax gets Fine resolution, Tiff, Text and a 30 by 30 size.
        ''' </summary>
        Public Shared Sub SetDefaultValue_ScanFax(ByVal objProgramKey As Address.CProgramKey)

            Dim objProgramKeyBase As New Address.CProgramKey

            With objProgramKeyBase
                Select Case objProgramKey.WhatIsMySendGroup
                    Case Common.CEnumDefine.SendGroupType.Scan
                        .ScanConfiguration.FileFormat = "Tiff"
                        .ScanConfiguration.OriginalImage.Type = "TextPhoto"
                        .ScanConfiguration.OriginalSize.Dimension.X = "30"
                        .ScanConfiguration.OriginalSize.Dimension.Y = "30"
                    Case Common.CEnumDefine.SendGroupType.Fax
                        .ScanConfiguration.Resolution.Type = "Fine"
                        .ScanConfiguration.FileFormat = "Tiff"
                        .ScanConfiguration.OriginalImage.Type = "Text"
                        .ScanConfiguration.OriginalSize.Dimension.X = "30"
                        .ScanConfiguration.OriginalSize.Dimension.Y = "30"

                End Select
                ' The target's whole ScanConfiguration is replaced, so all earlier scan settings
                ' are lost. Fields not set above take the values a new CProgramKey starts with.
                ' Groups other than Scan and Fax receive that starting configuration unchanged.
                objProgramKey.ScanConfiguration = .ScanConfiguration.Copy
            End With
        End Sub

        ''' <summary>
        ''' Marks a key as removed and resets it to defaults.
        ''' </summary>
        Public Shared Sub DeleteProgramKey(ByVal objProgramKey As Address.CProgramKey)

            'プログラムキーの初期化
            With objProgramKey
                ' Setting, ErrorSetting and ErrorImport become RemoveOrdersBy1stImport. Updated
                ' and ErrorAddNewSetting become Removed. Any other flag, such as Add, is left as
                ' it is by this Select.
                Select Case .EditFlag
                    Case Common.CEnumDefine.EEditFlag.Setting
                        .EditFlag = Common.CEnumDefine.EEditFlag.RemoveOrdersBy1stImport
                    Case Common.CEnumDefine.EEditFlag.Updated, _
                         Common.CEnumDefine.EEditFlag.ErrorAddNewSetting
                        .EditFlag = Common.CEnumDefine.EEditFlag.Removed
                    Case Common.CEnumDefine.EEditFlag.ErrorSetting, _
                         Common.CEnumDefine.EEditFlag.ErrorImport
                        .EditFlag = Common.CEnumDefine.EEditFlag.RemoveOrdersBy1stImport
                End Select
                ' The name is cleared before SettingDefault. Because SettingDefault saves and
                ' restores the name, the key ends with an empty name while keeping its send group.
                .Name = ""

                SettingDefault(objProgramKey)

            End With

        End Sub


    End Class

End Namespace
