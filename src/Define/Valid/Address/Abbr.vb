' Checks one Abbr address entry from a device against a definition object, item by item, and
' reports the first item that fails. Valid walks the entry's nested settings in a fixed order,
' passing each value with its matching definition to the inherited chkDefineItem. On the first
' failure it stores that item's constant in ErrorItem_ABBR and returns False. The SendMode value
' chooses which branch of address settings is checked and whether the Fax or Ifax capability block
' under FaxConfiguration is checked at all. For FTP addresses the password rule is switched on the
' shared definition object for one check and then set back.
Imports DRADEVIO.bt.psa.v2.DataObject.Device

Namespace Define.Valid.Address
''' <summary>
''' The checks run through the shared chkDefineItem and ErrorItem_ABBR members inherited from
''' CommonCheck, so Valid is called on the class and needs no instance. Because ErrorItem_ABBR is
''' shared, a caller must read it right after a False result and before another check overwrites it.
''' </summary>
Public Class Abbr
    Inherits DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid.Check.CommonCheck

    ''' <summary>pfL^Ov</summary> 
    Public Shared Function Valid(ByVal objCheckObject As DRADEVIO.bt.psa.v2.DataObject.Device.Address.CAbbr, ByVal objDefObject As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Address.CAbbr) As Boolean

        '`FbNΏۂbԂkm
        Dim addressCheck As DRADEVIO.bt.psa.v2.DataObject.Device.Address.CAbbr = objCheckObject

        ' Each check below follows one pattern: compare the device value with its definition, and
        ' on failure record which item failed and return at once. The order of these blocks
        ' therefore decides which item is reported when several are wrong. Example: if both AbbrNo
        ' and Name are invalid, only AbbrNo is reported. addressCheck and objCheckObject are the
        ' same reference, so both names read the same data.
        If Not chkDefineItem(addressCheck.AbbrNo, objDefObject.AbbrNo) Then
            ErrorItem_ABBR = Define.Constant.Fixed.ABBR.AbbrNo
            Return False
        End If

        ' Name is checked only after AbbrNo has passed. Every later check likewise runs only if
        ' all earlier ones passed.
        If Not chkDefineItem(addressCheck.Name, objDefObject.Name) Then
            ErrorItem_ABBR = Define.Constant.Fixed.ABBR.Name
            Return False
        End If
        If Not chkDefineItem(addressCheck.SearchKey, objDefObject.SearchKey) Then
            ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SearchKey
            Return False
        End If
        ' WellUse is the last top-level item before the nested SendConfiguration settings.
        If Not chkDefineItem(addressCheck.WellUse, objDefObject.WellUse) Then
            ErrorItem_ABBR = Define.Constant.Fixed.ABBR.WellUse
            Return False
        End If
        'M[hݒ
        With addressCheck.SendConfiguration
            ' Inside the With blocks, a leading dot refers to the device object, while the
            ' definition side is always spelled out from objDefObject. When adding a new check,
            ' both paths must name the same nested member, or the value will be compared against
            ' the wrong rule.
            If Not chkDefineItem(.SendGroup, objDefObject.SendConfiguration.SendGroup) Then
                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_SendGroup
                Return False
            End If

            'eʒm[hݒ
            With .NotificationMode
                ' The notification settings are checked for every entry, whatever its SendMode.
                If Not chkDefineItem(.Notification, objDefObject.SendConfiguration.NotificationMode.Notification) Then
                    ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_NotificationMode_Notification
                    Return False
                End If

                With .EmailMode
                    ' This ToInfo belongs to NotificationMode.EmailMode. It is a different field
                    ' from the AddressInfo.EmailMode.ToInfo checked in the "Email" branch further
                    ' down.
                    If Not chkDefineItem(.ToInfo, objDefObject.SendConfiguration.NotificationMode.EmailMode.ToInfo) Then
                        ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_NotificationMode_EmailMode_ToInfo
                        Return False
                    End If
                End With
            End With

            'M[what[hݒ
            With .EmailInfo
                ' The subject and contents numbers are also checked no matter which send mode is
                ' chosen.
                If Not chkDefineItem(.SubjectNo, objDefObject.SendConfiguration.EmailInfo.SubjectNo) Then
                    ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_EmailInfo_SubjectNo
                    Return False
                End If
                If Not chkDefineItem(.ContentsNo, objDefObject.SendConfiguration.EmailInfo.ContentsNo) Then
                    ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_EmailInfo_ContentsNo
                    Return False
                End If
            End With

            'pahݒ
            With .AddressInfo
                ' SendMode must pass its own definition check before the Select Case uses it to
                ' pick a branch.
                If Not chkDefineItem(.SendMode, objDefObject.SendConfiguration.AddressInfo.SendMode) Then
                    ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_SendMode
                    Return False
                End If

                'Mܰ№В
                Select Case .SendMode
                    ' No branch-specific items are checked for "None". A SendMode value that
                    ' matches none of the listed cases also skips every check in this Select Case,
                    ' with no failure.
                    Case "None"

                    Case "Email"
                        ' For "Email" only the address list is checked. The other modes' settings
                        ' are not looked at, so stale values there do not cause a failure.
                        With .EmailMode()
                            If Not chkDefineItem(.ToInfo, objDefObject.SendConfiguration.AddressInfo.EmailMode.ToInfo) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_EmailMode_ToInfo
                                Return False
                            End If
                        End With

                    Case "Ftp"
                        With .FtpServerMode
                            ' The FTP fields are checked in this order: Address, Folder, PortNo,
                            ' Anonymous, User, Password, Proxy, Passive. Anonymous must come
                            ' before Password, because its value sets the password rule used
                            ' below.
                            If Not chkDefineItem(.Address, objDefObject.SendConfiguration.AddressInfo.FtpServerMode.Address) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_Address
                                Return False
                            End If
                            If Not chkDefineItem(.Folder, objDefObject.SendConfiguration.AddressInfo.FtpServerMode.Folder) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_Folder
                                Return False
                            End If
                            If Not chkDefineItem(.PortNo, objDefObject.SendConfiguration.AddressInfo.FtpServerMode.PortNo) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_PortNo
                                Return False
                            End If
                            If Not chkDefineItem(.Anonymous, objDefObject.SendConfiguration.AddressInfo.FtpServerMode.Anonymous) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_Anonymous
                                Return False
                            End If
                            If Not chkDefineItem(.User, objDefObject.SendConfiguration.AddressInfo.FtpServerMode.User) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_User
                                Return False
                            End If
                            'Anonymous@Aspec30p12-8AX@Aspec40p03-4eXg       Start
                            '}X𖳌ɂ킹Cfbg₷
                            Dim NecessaryTmp As Boolean = objDefObject.SendConfiguration.AddressInfo.FtpServerMode.Password.Necessary
                            ' If Anonymous is Nothing, VB's string comparison treats it as equal
                            ' to "", so the AndAlso stops before ToUpper is called. The match
                            ' ignores case. Example: "True" or "TRUE" turns off the password
                            ' requirement, while "false", "" or "yes" requires a password.
                            If .Anonymous <> "" AndAlso .Anonymous.ToUpper = "true".ToUpper Then
                                ' This writes to the caller's definition object, not to a copy.
                                ' NecessaryTmp holds the earlier value so that it can be put back
                                ' after the Password check.
                                objDefObject.SendConfiguration.AddressInfo.FtpServerMode.Password.Necessary = False
                            Else
                                objDefObject.SendConfiguration.AddressInfo.FtpServerMode.Password.Necessary = True
                            End If
                            ' At this point Password is judged under the Necessary flag set just
                            ' above, not the one the definition carried when it was passed in.
                            If Not chkDefineItem(.Password, objDefObject.SendConfiguration.AddressInfo.FtpServerMode.Password) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_Password
                                Return False
                            End If
                            ' This puts back the definition's Necessary flag as it was when passed
                            ' in. It is reached only when the Password check has passed, because a
                            ' failure returns on the line above.
                            objDefObject.SendConfiguration.AddressInfo.FtpServerMode.Password.Necessary = NecessaryTmp
                            'Anonymous@Aspec30p12-8AX@Aspec40p03-4eXg       End
                            If Not chkDefineItem(.Proxy, objDefObject.SendConfiguration.AddressInfo.FtpServerMode.Proxy) Then
                                ' Proxy and Passive are checked only after the password rule has
                                ' been put back, so they are judged against the unchanged
                                ' definition.
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_Proxy
                                Return False
                            End If
                            If Not chkDefineItem(.Passive, objDefObject.SendConfiguration.AddressInfo.FtpServerMode.Passive) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_Passive
                                Return False
                            End If
                        End With

                    Case "Smb"
                        With .SmbMode
                            ' For "Smb" the order is Host, User, Password, Folder. Unlike the FTP
                            ' branch, the password requirement here is not changed based on any
                            ' other field.
                            If Not chkDefineItem(.Host, objDefObject.SendConfiguration.AddressInfo.SmbMode.Host) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_SmbMode_Host
                                Return False
                            End If
                            If Not chkDefineItem(.User, objDefObject.SendConfiguration.AddressInfo.SmbMode.User) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_SmbMode_User
                                Return False
                            End If
                            If Not chkDefineItem(.Password, objDefObject.SendConfiguration.AddressInfo.SmbMode.Password) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_SmbMode_Password
                                Return False
                            End If
                            If Not chkDefineItem(.Folder, objDefObject.SendConfiguration.AddressInfo.SmbMode.Folder) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_SmbMode_Folder
                                Return False
                            End If
                        End With

                    Case "Box"
                        With .BoxMode
                            ' For "Box" the Name is checked before BoxID, so a box with both
                            ' values wrong reports Name.
                            If Not chkDefineItem(.Name, objDefObject.SendConfiguration.AddressInfo.BoxMode.Name) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_BoxMode_Name
                                Return False
                            End If
                            If Not chkDefineItem(.BoxID, objDefObject.SendConfiguration.AddressInfo.BoxMode.BoxID) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_BoxMode_BoxID
                                Return False
                            End If

                        End With

                    Case "Fax"
                        With .FaxMode
                            ' For "Fax" only the phone number is checked here. The fax line and
                            ' capability items are checked later, in the FaxConfiguration section.
                            If Not chkDefineItem(.PhoneNumber, objDefObject.SendConfiguration.AddressInfo.FaxMode.PhoneNumber) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FaxMode_PhoneNumber
                                Return False
                            End If

                        End With

                    Case "Ifax"
                        With .IfaxMode
                            ' For "Ifax" only the address list is checked here. The Ifax
                            ' capability items are checked later, in the FaxConfiguration section.
                            If Not chkDefineItem(.ToInfo, objDefObject.SendConfiguration.AddressInfo.IfaxMode.ToInfo) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_IfaxMode_ToInfo
                                Return False
                            End If
                        End With

                    Case "Abbr"
                        ' In the "Abbr" mode, AbbrNo is the number of another entry this one
                        ' points to. It is a separate field from the entry's own AbbrNo checked at
                        ' the top.
                        If Not chkDefineItem(.AbbrNo, objDefObject.SendConfiguration.AddressInfo.AbbrNo) Then
                            ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_AbbrNo
                            Return False
                        End If

                    Case "GroupAbbr"
                        ' The "GroupAbbr" mode checks only the group number, against the
                        ' definition's GroupAbbrNo rule.
                        If Not chkDefineItem(.GroupAbbrNo, objDefObject.SendConfiguration.AddressInfo.GroupAbbrNo) Then
                            ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_GroupAbbrNo
                            Return False
                        End If

                    ' "UniversalSend" checks nothing further. It is listed so that it is handled
                    ' by name, but in effect it behaves like "None".
                    Case "UniversalSend"

                End Select
            End With
        End With

        'FbNb`[hݒ
        With addressCheck.FaxConfiguration
            'Ocommオ][hݒ
            If objCheckObject.SendConfiguration.AddressInfo.SendMode = "Fax" Then
                ' This block runs only when SendMode is exactly "Fax". It repeats the same test
                ' used by the Select Case above, so the fax capability items are skipped for every
                ' other mode, including "Ifax".
                With .FaxCommonMode
                    ' FaxCapability is checked first, before the line settings and the other
                    ' common fax options.
                    If Not chkDefineItem(.FaxCapability, objDefObject.FaxConfiguration.FaxCommonMode.FaxCapability) Then
                        ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_FaxCommonMode_FaxCapability
                        Return False
                    End If
                    With .CommLine
                        ' AutoInfo is checked before Line, so if both are wrong the failure is
                        ' reported as AutoInfo.
                        If Not chkDefineItem(.AutoInfo, objDefObject.FaxConfiguration.FaxCommonMode.CommLine.AutoInfo) Then
                            ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_FaxCommonMode_CommLine_AutoInfo
                            Return False
                        End If
                        If Not chkDefineItem(.Line, objDefObject.FaxConfiguration.FaxCommonMode.CommLine.Line) Then
                            ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_FaxCommonMode_CommLine_Line
                            Return False
                        End If
                    End With
                    ' Overseas, Ecm and V34Modem are checked one after another. The first one that
                    ' fails is the one reported.
                    If Not chkDefineItem(.Overseas, objDefObject.FaxConfiguration.FaxCommonMode.Overseas) Then
                        ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_FaxCommonMode_Overseas
                        Return False
                    End If
                    If Not chkDefineItem(.Ecm, objDefObject.FaxConfiguration.FaxCommonMode.Ecm) Then
                        ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_FaxCommonMode_Ecm
                        Return False
                    End If
                    If Not chkDefineItem(.V34Modem, objDefObject.FaxConfiguration.FaxCommonMode.V34Modem) Then
                        ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_FaxCommonMode_V34Modem
                        Return False
                    End If
                    With .InOutSide
                        ' Enable is checked before Side, so an invalid Enable is reported even
                        ' when Side is also wrong.
                        If Not chkDefineItem(.Enable, objDefObject.FaxConfiguration.FaxCommonMode.InOutSide.Enable) Then
                            ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_FaxCommonMode_InOutSide_Enable
                            Return False
                        End If
                        If Not chkDefineItem(.Side, objDefObject.FaxConfiguration.FaxCommonMode.InOutSide.Side) Then
                            ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_FaxCommonMode_InOutSide_Side
                            Return False
                        End If
                    End With
                    ' NumberOfOriginal and Check are the last items in the common fax block. If
                    ' they pass, the method goes on to the Ifax test, which is then false for a
                    ' "Fax" entry.
                    If Not chkDefineItem(.NumberOfOriginal, objDefObject.FaxConfiguration.FaxCommonMode.NumberOfOriginal) Then
                        ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_FaxCommonMode_NumberOfOriginal
                        Return False
                    End If
                    If Not chkDefineItem(.Check, objDefObject.FaxConfiguration.FaxCommonMode.Check) Then
                        ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_FaxCommonMode_Check
                        Return False
                    End If
                End With
            End If

            'Ifaxm[hݒ
            '@ vÖȂKv́AboxC\]ł͂ǋ@\̐ݒ͏oȂ߁ASbga
            If objCheckObject.SendConfiguration.AddressInfo.SendMode = "Ifax" Then
                ' This block runs only when SendMode is exactly "Ifax", so it never runs together
                ' with the "Fax" block above. Only the Capability subtree is checked here.
                With .IfaxMode
                    '@Capabilityݒ
                    With .Capability
                        ' IfaxCapability is checked before any of the resolution, paper or
                        ' compression items.
                        If Not chkDefineItem(.IfaxCapability, objDefObject.FaxConfiguration.IfaxMode.Capability.IfaxCapability) Then
                            ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_IfaxMode_Capability_IfaxCapability
                            Return False
                        End If
                        With .ResolutionCapability
                            ' The resolution items are checked in order from Resol200_100 to
                            ' Resol600_600. The first one that fails is the one reported.
                            If Not chkDefineItem(.Resol200_100, objDefObject.FaxConfiguration.IfaxMode.Capability.ResolutionCapability.Resol200_100) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_IfaxMode_Capability_ResolutionCapability_Resol200_100
                                Return False
                            End If
                            If Not chkDefineItem(.Resol200_200, objDefObject.FaxConfiguration.IfaxMode.Capability.ResolutionCapability.Resol200_200) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_IfaxMode_Capability_ResolutionCapability_Resol200_200
                                Return False
                            End If
                            If Not chkDefineItem(.Resol300_300, objDefObject.FaxConfiguration.IfaxMode.Capability.ResolutionCapability.Resol300_300) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_IfaxMode_Capability_ResolutionCapability_Resol300_300
                                Return False
                            End If
                            If Not chkDefineItem(.Resol400_400, objDefObject.FaxConfiguration.IfaxMode.Capability.ResolutionCapability.Resol400_400) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_IfaxMode_Capability_ResolutionCapability_Resol400_400
                                Return False
                            End If
                            If Not chkDefineItem(.Resol600_600, objDefObject.FaxConfiguration.IfaxMode.Capability.ResolutionCapability.Resol600_600) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_IfaxMode_Capability_ResolutionCapability_Resol600_600
                                Return False
                            End If
                        End With
                        With .PaperCapability
                            ' The paper widths are checked in the order A4, B4, A3.
                            If Not chkDefineItem(.FaxOriginalWidthA4, objDefObject.FaxConfiguration.IfaxMode.Capability.PaperCapability.FaxOriginalWidthA4) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_IfaxMode_Capability_PaperCapability_FaxOriginalWidthA4
                                Return False
                            End If
                            If Not chkDefineItem(.FaxOriginalWidthB4, objDefObject.FaxConfiguration.IfaxMode.Capability.PaperCapability.FaxOriginalWidthB4) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_IfaxMode_Capability_PaperCapability_FaxOriginalWidthB4
                                Return False
                            End If
                            If Not chkDefineItem(.FaxOriginalWidthA3, objDefObject.FaxConfiguration.IfaxMode.Capability.PaperCapability.FaxOriginalWidthA3) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_IfaxMode_Capability_PaperCapability_FaxOriginalWidthA3
                                Return False
                            End If
                        End With
                        With .Compression
                            ' The compression items are checked in the order Mh, Mr, Mmr, Jbig,
                            ' and this is the final group of checks for an "Ifax" entry.
                            If Not chkDefineItem(.Mh, objDefObject.FaxConfiguration.IfaxMode.Capability.Compression.Mh) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_IfaxMode_Capability_Compression_Mh
                                Return False
                            End If
                            If Not chkDefineItem(.Mr, objDefObject.FaxConfiguration.IfaxMode.Capability.Compression.Mr) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_IfaxMode_Capability_Compression_Mr
                                Return False
                            End If
                            If Not chkDefineItem(.Mmr, objDefObject.FaxConfiguration.IfaxMode.Capability.Compression.Mmr) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_IfaxMode_Capability_Compression_Mmr
                                Return False
                            End If
                            If Not chkDefineItem(.Jbig, objDefObject.FaxConfiguration.IfaxMode.Capability.Compression.Jbig) Then
                                ErrorItem_ABBR = Define.Constant.Fixed.ABBR.FaxConfiguration_IfaxMode_Capability_Compression_Jbig
                                Return False
                            End If
                        End With
                    End With
                End With
            End If
        End With
        ' The method reaches this line only when every check that applied to this SendMode has
        ' passed. ErrorItem_ABBR is written only on the failure paths, so this method does not
        ' clear it on success.
        Return True
    End Function

End Class
End Namespace
