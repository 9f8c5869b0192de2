' Checks device setting objects against their matching definition objects, field by field, and
' reports whether every field passed. Each shared Valids method first clears Validater.ErrorLists.
' It then calls the inherited chkDefineItem on each setting value paired with its definition, and
' calls setErrorItem with a constant naming the field whenever a check fails. It returns True only
' if no error was added during that call. Clearing at the start of each call drops the previous
' call's errors, so callers must read ErrorLists before validating the next object.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid.Check

Namespace Define.Valid.DeviceInfoDetail

    ''' <summary>
    ''' Compares a Windows network setting with its definition: the top-level fields, scan and print
    ''' options, the SMB printer list, and the WINS settings with their server list.
    ''' </summary>
    Public Class WindowsNetwork : Inherits CommonCheck

#Region "Windowsネットワーク"
        '***************************************************************************
        ' <summary>
        '   [ Windowsネットワーク ]
        ' </summary>
        ' <remarks></remarks>
        ' <history>
        ' </history>
        '***************************************************************************
        Public Overloads Shared Function Valids(ByVal objCheckObject As DataObject.Device.AdminSetting.Network.CWindowsNetwork, _
                                     ByVal objDefObject As Define.Objects.DeviceInfoDetail.CWindowsNetwork) As Boolean

            ' i holds the element count of whichever list is being checked and is reused for both
            ' lists; j is the element position inside the loop.
            Dim i As Integer
            Dim j As Integer

            ' Clearing here makes the final count at the end reflect only the errors found in this
            ' call.
            Validater.ErrorLists.Clear()

            With objCheckObject

                ' A failed check never stops the method, so every failing field in the object gets
                ' its own error entry, not just the first.
                If (False = chkDefineItem(.WorkGroup, objDefObject.WorkGroup)) Then
                    setErrorItem(Constant.Fixed.WINDOWS_NETWORK.WorkGroup)
                End If

                If (False = chkDefineItem(.Host, objDefObject.Host)) Then
                    setErrorItem(Constant.Fixed.WINDOWS_NETWORK.Host)
                End If

                If (False = chkDefineItem(.Comment, objDefObject.Comment)) Then
                    setErrorItem(Constant.Fixed.WINDOWS_NETWORK.Comment)
                End If

                '「スキャン」を parameter値に合わせる
                With .ScanFunction
                    If (False = chkDefineItem(.Enable, objDefObject.ScanFunction.Enable)) Then
                        setErrorItem(Constant.Fixed.WINDOWS_NETWORK.ScanFunction_Enable)
                    End If
                    If (False = chkDefineItem(.NtlmSetting, objDefObject.ScanFunction.NtlmSetting)) Then
                        setErrorItem(Constant.Fixed.WINDOWS_NETWORK.ScanFunction_NtlmSetting)
                    End If
                    If (False = chkDefineItem(.NtlmUserAuthentication, objDefObject.ScanFunction.NtlmUserAuthentication)) Then
                        setErrorItem(Constant.Fixed.WINDOWS_NETWORK.ScanFunction_NtlmUserAuthentication)
                    End If

                End With

                '「印刷」を parameter値に合わせる
                With .PrintFunction

                    If (False = chkDefineItem(.Enable, objDefObject.PrintFunction.Enable)) Then
                        setErrorItem(Constant.Fixed.WINDOWS_NETWORK.PrintFunction_Enable)
                    End If
                    'SmbPrinterList
                    If (.SmbPrinterList Is Nothing) Then
                        ' A missing list is checked as if its size were "0", so a definition that
                        ' does not allow an empty printer list flags ArraySize here.
                        If (False = chkDefineItem("0", objDefObject.PrintFunction.SmbPrinterList.ArraySize)) Then
                            setErrorItem(Constant.Fixed.WINDOWS_NETWORK.PrintFunction_SmbPrinterList_ArraySize)
                        End If
                    Else
                        i = .SmbPrinterList.Count
                        ' The count is passed as text, for example three printers give "3".
                        ' Elements are checked only when this size check passes, so a bad size
                        ' produces one ArraySize error and no element errors.
                        If (False = chkDefineItem(i.ToString, objDefObject.PrintFunction.SmbPrinterList.ArraySize)) Then
                            setErrorItem(Constant.Fixed.WINDOWS_NETWORK.PrintFunction_SmbPrinterList_ArraySize)
                        Else
                            For j = 0 To .SmbPrinterList.Count - 1

                                With .SmbPrinterList.Item(j)

                                    If (False = chkDefineItem(.Index, objDefObject.PrintFunction.SmbPrinterList.SmbPrinter.Index)) Then
                                        ' ErrorArrayPoint is set just before setErrorItem, so the
                                        ' error is tied to this element. For example, a bad name
                                        ' on the second printer records position 1.
                                        Validater.ErrorArrayPoint = j
                                        setErrorItem(Constant.Fixed.WINDOWS_NETWORK.PrintFunction_SmbPrinterList_SmbPrinter_Index)
                                    End If

                                    If (False = chkDefineItem(.Name, objDefObject.PrintFunction.SmbPrinterList.SmbPrinter.Name)) Then
                                        Validater.ErrorArrayPoint = j
                                        setErrorItem(Constant.Fixed.WINDOWS_NETWORK.PrintFunction_SmbPrinterList_SmbPrinter_Name)
                                    End If

                                End With

                            Next
                        End If
                    End If
                End With

                '「WINSの使用」を parameter値に合わせる
                With .Wins
                    If (False = chkDefineItem(.Enable, objDefObject.Wins.Enable)) Then
                        setErrorItem(Constant.Fixed.WINDOWS_NETWORK.Wins_Enable)
                    End If
                    If (False = chkDefineItem(.AutoObtainSetting, objDefObject.Wins.AutoObtainSetting)) Then
                        setErrorItem(Constant.Fixed.WINDOWS_NETWORK.Wins_AutoObtainSetting)
                    End If
                    'Wins_ServerList
                    If (.WinsServerList Is Nothing) Then
                        ' Same rule as the printer list: when there is no server list, its size is
                        ' checked as "0".
                        If (False = chkDefineItem("0", objDefObject.Wins.ServerList.ArraySize)) Then
                            setErrorItem(Constant.Fixed.WINDOWS_NETWORK.Wins_ServerList_ArraySize)
                        End If
                    Else
                        i = .WinsServerList.Count
                        ' Same pattern as the printer list. The server count must pass the
                        ' ArraySize definition before any server's fields are checked.
                        If (False = chkDefineItem(i.ToString, objDefObject.Wins.ServerList.ArraySize)) Then
                            setErrorItem(Constant.Fixed.WINDOWS_NETWORK.Wins_ServerList_ArraySize)
                        Else
                            For j = 0 To .WinsServerList.Count - 1
                                With .WinsServerList.Item(j)
                                    ' Each server is checked against the single Server definition,
                                    ' so all servers share the same rules for Index, Priority and
                                    ' IpAddress.
                                    If (False = chkDefineItem(.Index, objDefObject.Wins.ServerList.Server.Index)) Then
                                        Validater.ErrorArrayPoint = j
                                        setErrorItem(Constant.Fixed.WINDOWS_NETWORK.Wins_ServerList_Server_Index)
                                    End If
                                    ' This .Priority refers to the current server item, because
                                    ' the inner With block applies here.
                                    If (False = chkDefineItem(.Priority, objDefObject.Wins.ServerList.Server.Priority)) Then
                                        Validater.ErrorArrayPoint = j
                                        setErrorItem(Constant.Fixed.WINDOWS_NETWORK.Wins_ServerList_Server_Priority)
                                    End If
                                    If (False = chkDefineItem(.IpAddress, objDefObject.Wins.ServerList.Server.IpAddress)) Then
                                        Validater.ErrorArrayPoint = j
                                        setErrorItem(Constant.Fixed.WINDOWS_NETWORK.Wins_ServerList_Server_IpAddress)
                                    End If
                                End With
                            Next
                        End If
                    End If
                End With


            End With

            ' The result depends only on whether this call added an entry, since the list was
            ' cleared at the start.
            If (Validater.ErrorLists.Count > 0) Then
                Return False
            Else
                Return True
            End If

        End Function

#End Region
    End Class

End Namespace

Namespace Define.Valid.DevicePermanentSetting

    ''' <summary>
    ''' Checks the administrator's name, internal telephone and address against their definitions,
    ''' with an extra byte-length limit on the name.
    ''' </summary>
    Public Class Admin : Inherits CommonCheck

        Overloads Shared Function Valids(ByVal objCheckObject As DataObject.Device.AdminSetting.Permanent.CAdmin, _
                                     ByVal objDefObject As Define.Objects.DevicePermanentSetting.CAdmin) As Boolean

            Validater.ErrorLists.Clear()

            With objCheckObject

                ' The byte-length check runs only when the definition check passes, so a name gets
                ' at most one error from this If block.
                If (False = chkDefineItem(.Name, objDefObject.Name)) Then
                    setErrorItem(Constant.Fixed.ADMIN.Name)
                Else
                    '** 32バイト①に合わせる ****
                    If (Not .Name = "") Then
                        Dim tmp() As Byte = System.Text.Encoding.UTF8.GetBytes(.Name)
                        ' GetUpperBound is the last index, so a name fails once its UTF-8 form
                        ' reaches 33 bytes. The limit is 32 bytes, not 32 characters: ten 3-byte
                        ' characters make 30 bytes and pass, while eleven make 33 bytes and fail.
                        If (tmp.GetUpperBound(0) >= 32) Then
                            ' ErrorStatus is set to MaxLength just before setErrorItem, which
                            ' separates this failure from a failed definition check on the same
                            ' field.
                            Validater.ErrorStatus = Constant.Fixed.ERR_STATUS.MaxLength
                            setErrorItem(Constant.Fixed.ADMIN.Name)
                        End If
                    End If
                    '*******************************
                End If

                ' Telephone and address are checked whatever happened with the name, so several
                ' fields can fail in one call.
                If (False = chkDefineItem(.InternalTelephone, objDefObject.InternalTelephone)) Then
                    setErrorItem(Constant.Fixed.ADMIN.InternalTelephone)
                End If

                If (False = chkDefineItem(.Address, objDefObject.Address)) Then
                    setErrorItem(Constant.Fixed.ADMIN.Address)
                End If

            End With

            If (Validater.ErrorLists.Count > 0) Then
                Return False
            Else
                Return True
            End If

        End Function

    End Class


    ''' <summary>
    ''' Checks the device clock, its time-zone offset and its summer-time setting against the
    ''' definition. Inside this namespace, the name DateTime refers to this class rather than
    ''' System.DateTime.
    ''' </summary>
    Public Class DateTime : Inherits CommonCheck

        Overloads Shared Function Valids(ByVal objCheckObject As DataObject.Device.AdminSetting.Permanent.CDateTimeSetting, _
                                     ByVal objDefObject As Define.Objects.DevicePermanentSetting.CDateTime) As Boolean

            Validater.ErrorLists.Clear()

            With objCheckObject

                With .ComDateTime
                    ' Setting fields come from ComDateTime but their definitions come from
                    ' objDefObject.Time, so the two objects are laid out differently and each pair
                    ' is matched by hand.
                    If (False = chkDefineItem(.Year, objDefObject.Time.Year)) Then
                        setErrorItem(Constant.Fixed.DATE_TIME.Time_Year)
                    End If
                    If (False = chkDefineItem(.Month, objDefObject.Time.Month)) Then
                        setErrorItem(Constant.Fixed.DATE_TIME.Time_Month)
                    End If
                    If (False = chkDefineItem(.Day, objDefObject.Time.Day)) Then
                        setErrorItem(Constant.Fixed.DATE_TIME.Time_Day)
                    End If
                    If (False = chkDefineItem(.Hour, objDefObject.Time.Hour)) Then
                        setErrorItem(Constant.Fixed.DATE_TIME.Time_Hour)
                    End If
                    If (False = chkDefineItem(.Minute, objDefObject.Time.Minute)) Then
                        setErrorItem(Constant.Fixed.DATE_TIME.Time_Minute)
                    End If

                    With .TimeZone2
                        ' Inside this inner With block, .Hour and .Minute mean the time-zone
                        ' offset's fields, not the clock's hour and minute checked above, and each
                        ' has its own error constant.
                        If (False = chkDefineItem(.GmtDirection, objDefObject.Time.TimeZone2.GmtDirection)) Then
                            setErrorItem(Constant.Fixed.DATE_TIME.Time_TimeZone2_GmtDirection)
                        End If
                        If (False = chkDefineItem(.Hour, objDefObject.Time.TimeZone2.Hour)) Then
                            setErrorItem(Constant.Fixed.DATE_TIME.Time_TimeZone2_Hour)
                        End If
                        If (False = chkDefineItem(.Minute, objDefObject.Time.TimeZone2.Minute)) Then
                            setErrorItem(Constant.Fixed.DATE_TIME.Time_TimeZone2_Minute)
                        End If
                    End With
                End With

                With .SummerTime
                    ' Summer-time Enable and Value are checked on their own, so a failed Enable
                    ' does not stop the Value check.
                    If (False = chkDefineItem(.Enable, objDefObject.SummerTime.Enable)) Then
                        setErrorItem(Constant.Fixed.DATE_TIME.SummerTime_Enable)
                    End If
                    If (False = chkDefineItem(.Value, objDefObject.SummerTime.Value)) Then
                        setErrorItem(Constant.Fixed.DATE_TIME.SummerTime_Value)
                    End If

                End With

            End With

            ' As in the other Valids methods, a single error anywhere in the object makes the
            ' result False.
            If (Validater.ErrorLists.Count > 0) Then
                Return False
            Else
                Return True
            End If

        End Function

    End Class


End Namespace
