' Provides static helpers for the device admin-settings screens. They fill fallback values into a
' few fax, mail and SNMP settings and predict whether this PC's own IPv4 address would pass the
' device's IP filter. They also validate the settings for the selected function-tree node and
' build the item lists for the screens' combo boxes. AllValidator clears the stored admin errors
' and calls Validator, which runs Define.Validater.Executes on each settings group the node
' selects and then two cross-screen checks, copying Define.Validater.ErrorLists after every failed
' check. Port duplicate detection normalizes port strings before comparing the TCP socket, raw and
' Open API ports against each other.
Imports DRADEVIO.bt.psa.v2.Library.Combo
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace Utility

    ''' <summary>
    ''' Every member is Shared and the class declares no fields. The only state its validators share
    ''' is the static Define.Validater.ErrorLists, which the checks below clear and refill, so a
    ''' caller must copy that list right after the check that filled it.
    ''' </summary>
    Public Class CAdmin

        ''' <summary>
        ''' Fills in fallback values in place on the passed settings object, so the fax outer-line
        ''' call time and the mail binary split size are never left empty or zero. Both values are
        ''' strings. Example for CallTime: "" becomes "20", "abc" becomes "20", "0" becomes "20",
        ''' "30" is kept. Numeric text outside the Integer range, such as "3000000000", passes
        ''' IsNumeric, but CInt then throws OverflowException.
        ''' </summary>
        Public Shared Sub SettingDefaultCollection(objDeviceAdminSetting As CDeviceAdminSetting)
            With objDeviceAdminSetting

                'PermanentSetting.Fax
                With .PermanentSetting.Fax.CircuitParameter.OuterTelephone
                    ' The non-numeric branch covers empty text and any other text that IsNumeric
                    ' rejects.
                    If Not IsNumeric(.CallTime) Then
                        '空だとIPAFFNAは表示できないため、表示可能時間に標準値を設定
                        .CallTime = "20"
                    Else
                        ' Reached only for numeric text. CInt rounds, so a fractional value such
                        ' as "0.4" also counts as zero and is replaced.
                        If CInt(.CallTime) = 0 Then
                            '0だとIPAFFNAは表示できないため、表示可能時間に標準値を設定
                            .CallTime = "20"
                        End If
                    End If
                End With

                'NetworkSetting.MailSend
                With .NetworkSetting.MailSend.BinaryDivision
                    ' The same two-step rule applies to the split size, with "1000" as the
                    ' fallback: "abc" and "0" become "1000", while "250" stays.
                    If Not IsNumeric(.DivisionSize) Then
                        '空だとネットワーク管理ツールは表示できないため、表示可能時間に標準値を設定
                        .DivisionSize = "1000"
                    Else
                        If CInt(.DivisionSize) = 0 Then
                            '0だとネットワーク管理ツールは表示できないため、表示可能時間に標準値を設定
                            .DivisionSize = "1000"
                        End If
                    End If
                End With

            End With
        End Sub


        ''' <summary>
        ''' Adds a community entry for an access right only when the list has no entry with that
        ''' right yet, so repeated calls for the same right still leave exactly one entry. Example:
        ''' if the list already holds an entry with right X and index 3, a call with index 1 and
        ''' right X changes nothing, and the existing entry keeps index 3.
        ''' </summary>
        Public Shared Sub SettingDefaultCommunity(ByRef objCommunityList As CCommunityList, intIndex As Integer, strAccessRight As String)
            With objCommunityList
                ' The lookup is by access right, not by index, so nothing stops two entries from
                ' sharing an index if the caller passes one that is already in use.
                If .GetItemByAccessRight(strAccessRight) Is Nothing Then
                    Dim objCommunity As New CCommunity()
                    With objCommunity
                        ' Only Index, converted to text, and AccessRight are set. Every other
                        ' property keeps the value CCommunity's constructor gives it.
                        .Index = intIndex.ToString()
                        .AccessRight = strAccessRight
                    End With
                    ' The entry is added to the caller's list object itself, so the caller sees
                    ' the new community without any reassignment.
                    .Add(objCommunity)
                End If
            End With
        End Sub

        ''' <summary>
        ''' Works the same way for SNMP users, keyed by access type instead of access right: a user
        ''' is added only when GetItemByAccessType finds none for strAccessType.
        ''' </summary>
        Public Shared Sub SettingDefaultUser(ByRef objUserList As CUserList, intIndex As Integer, strAccessType As String)
            With objUserList
                If .GetItemByAccessType(strAccessType) Is Nothing Then
                    Dim objSnmpUser As New CSnmpUser()
                    With objSnmpUser
                        ' The index is stored as text, like the community index, and the other
                        ' CSnmpUser properties are left as the constructor sets them.
                        .Index = intIndex.ToString()
                        .AccessType = strAccessType
                    End With
                    .Add(objSnmpUser)
                End If
            End With
        End Sub

        ''' <summary>
        ''' Outcome of testing one address against one filter range. NoSetting means both bounds are
        ''' empty or zero, ItsIn means the address lies inside the inclusive range, and ItsOut
        ''' covers everything else.
        ''' </summary>
        Private Enum CheckType
            NoSetting
            ItsIn
            ItsOut
        End Enum
        Private Shared Function CheckIpRange(ByVal lngMyIP As Long, ByVal strFromIP As String, ByVal strTillIp As String) As CheckType
            Dim lngFromIp As Long
            If strFromIP = "" Then
                lngFromIp = 0
            Else
                lngFromIp = IpToLong(strFromIP)
            End If
            Dim lngTillIp As Long
            If strTillIp = "" Then
                lngTillIp = 0
            Else
                lngTillIp = IpToLong(strTillIp)
            End If

            ' The both-zero test comes first so that an empty range row yields NoSetting rather
            ' than ItsOut. Otherwise the result is ItsOut when the address is below the start or
            ' above the end.
            If lngFromIp = 0 And lngTillIp = 0 Then
                Return CheckType.NoSetting
            ElseIf lngMyIP < lngFromIp Or lngMyIP > lngTillIp Then
                Return CheckType.ItsOut
            End If

            Return CheckType.ItsIn
        End Function

        'require nothing
        Public Shared Function IpFilteringValidator(ByVal objDeviceAdminSetting As CDeviceAdminSetting) As Boolean
            '10.2.5.62 自マシンのIPアドレス取得
            Dim strMyIP As String = ""
            ' Resolves this PC's host name through DNS and looks through the returned addresses.
            ' The method returns True when the chosen address is not inside any enabled rejection
            ' range and either admission is off or the address lies inside an admission range. It
            ' also returns True when no usable address is found.
            Dim oIP = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName())
            For Each ipadd In oIP.AddressList
                strMyIP = ipadd.ToString()
                ' Keeps the first address whose text has a dot after the first character and no
                ' colon after the first character, so IPv6 forms such as "fe80::1" are skipped.
                ' Each skipped candidate resets strMyIP to "", so ending the loop without a match
                ' leaves it empty.
                If strMyIP.IndexOf(".") > 0 And strMyIP.IndexOf(":") <= 0 Then
                    Exit For
                Else
                    strMyIP = ""
                End If
            Next

            ' Covers both an empty address list and a list holding only IPv6 addresses.
            If strMyIP.Length = 0 Then
                'IPが取得できないので制限なし
                Return True
            End If

            ' This numeric form is reused for every range comparison below. See IpToLong for how
            ' it is built.
            Dim lngMyIP As Long = IpToLong(strMyIP)

            ' The two locals hold True and False, and they are used as the start and outcome
            ' values of the filter flags below.
            Dim True_ = True
            Dim True_Not = Not True_

            ' Becomes true when admission filtering is off or when the PC lies inside at least one
            ' admission range.
            Dim isAdmissionOK As Boolean
            ' Becomes false only when rejection filtering is on and the PC lies inside at least
            ' one rejection range.
            Dim isRejectionOK As Boolean
            With objDeviceAdminSetting.NetworkSetting.IPFiltering

                With .Admission
                    If .IsEnable Then
                        ' With admission on, the flag starts as refused, so an empty range list
                        ' leaves the PC refused.
                        isAdmissionOK = True_Not

                        Dim intLoopIndex As Integer
                        With .AddressRangeList
                            For intLoopIndex = 0 To .Count - 1
                                With .Item(intLoopIndex)
                                    ' Only ItsIn counts. A row with both bounds empty gives
                                    ' NoSetting and admits nobody.
                                    If CheckIpRange(lngMyIP, .StartAddress, .EndAddress) = CheckType.ItsIn Then
                                        isAdmissionOK = True_
                                        ' Exit For leaves the For loop over the ranges even though
                                        ' it sits inside a With block, so the first matching range
                                        ' decides the result.
                                        Exit For 'For intLoopIndex
                                    End If
                                End With
                            Next
                        End With
                    Else
                        isAdmissionOK = True_
                    End If
                End With

                With .Rejection
                    If .IsEnable Then
                        ' With rejection on, the flag starts as allowed and flips only on a match,
                        ' so an empty rejection list rejects nothing.
                        isRejectionOK = True_

                        Dim intLoopIndex As Integer
                        With .AddressRangeList
                            For intLoopIndex = 0 To .Count - 1
                                With .Item(intLoopIndex)
                                    ' As with admission, only ItsIn counts as a match, so
                                    ' NoSetting and ItsOut rows both leave the PC allowed.
                                    If CheckIpRange(lngMyIP, .StartAddress, .EndAddress) = CheckType.ItsIn Then
                                        isRejectionOK = True_Not
                                        Exit For 'For intLoopIndex
                                    End If
                                End With
                            Next
                        End With
                    Else
                        isRejectionOK = True_
                    End If
                End With

            End With

            ' Rejection takes priority over admission. Example: a PC inside an admission range and
            ' also inside a rejection range gets False. A PC outside every rejection range, with
            ' admission off, gets True.
            If isRejectionOK = True_Not Then
                Return False
            ElseIf isAdmissionOK = True_ Then
                Return True
            Else
                Return False
            End If
        End Function

        Private Shared Function IpToLong(strIpAddress As String) As Long
            Dim strArray() As String = strIpAddress.Split(CChar("."))
            Dim strBuffer As String = ""
            Dim intLoop1 As Integer
            For intLoop1 = 0 To UBound(strArray)
                ' Padding is what keeps octets aligned: without it, "1.20" and "12.0" would both
                ' become "120".
                strBuffer &= strArray(intLoop1).PadLeft(3, "0"c)
            Next intLoop1
            Return CLng(strBuffer)
        End Function

#Region "【AdminSetting】バリデート(GUI<==>ErrorCheck)"
        ''' <summary>
        ''' すべての[Admin Setting]画面チェック
        ''' </summary>
        Public Shared Sub AllValidator(ByVal objDeviceAdminSetting As CDeviceAdminSetting, ByRef objParameterInfo As CParameterInfo, _
                                       ByVal objFunctionTreeNodeType As CGsLpPh20PluginTypes.FunctionTreeNodeType, _
                                       ByVal objDeviceInfo As CDevice)

            ' A fresh list is created for this run, and the stored AdminErrorList is cleared as
            ' well, so errors from an earlier validation never carry over.
            Dim objTempList As New ArrayList()

            '以前のエラー情報をクリアする
            objParameterInfo.AdminErrorList.Clear()

            ' Validator adds one copied error list per failing category to objTempList. Only on
            ' failure is that list handed to setErrorItems, so after a clean run AdminErrorList
            ' stays empty.
            If Validator(objDeviceAdminSetting, objTempList, objFunctionTreeNodeType, objDeviceInfo) = False Then
                'チェックエラーあり
                MdiChild.AdminSetting.Common.ErrorList.CErrorControl.setErrorItems(objDeviceAdminSetting, objTempList, objParameterInfo)
            End If

        End Sub

        ''' <summary>
        ''' [Admin Setting]画面チェック(対象カテゴリー単位)
        ''' </summary>
        Public Shared Function Validator(ByVal objDeviceAdminSetting As CDeviceAdminSetting, ByRef objErrorCategoryList As ArrayList, _
                                         ByVal objFunctionTreeNodeType As CGsLpPh20PluginTypes.FunctionTreeNodeType, _
                                         ByVal objDeviceInfo As CDevice) As Boolean

            If objErrorCategoryList Is Nothing Then
                Dim strUndefined As String
                '未定義
                strUndefined = ""
            End If

            'NetworkSetting depends common to several screen
            With objDeviceAdminSetting.NetworkSetting

                ' Each Select Case below validates one settings group when the node is AdminAll or
                ' one of that group's own node types, so AdminAll runs every group. Some nodes
                ' reach more than one group. For example, AdminRootType runs both
                ' DeviceGeneralInfo and PermanentSetting.Admin, and AdminDnsType runs TcpipGeneral
                ' and the host-name length check.
                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAppleTalkType

                        If Not Define.Validater.Executes(.AppleTalk) Then
                            ' A copy is stored because disCombinationPortNoDup and
                            ' disCombinationNetworkSetting clear this same shared list, and each
                            ' stored entry must keep the errors of the check that just failed.
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminBonjourType

                        If Not Define.Validater.Executes(.Bonjour) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterAdmissionType, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRejectionType

                        ' Both IP-filter nodes validate the whole IPFiltering group, so an
                        ' admission error also surfaces when the rejection node is checked, and
                        ' the other way round.
                        If Not Define.Validater.Executes(.IPFiltering) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFtpType

                        If Not Define.Validater.Executes(.FtpClient) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIppType

                        If Not Define.Validater.Executes(.Ipp) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapType, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer1Type, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer2Type, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer3Type, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer4Type, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer5Type, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll

                        ' The parent LDAP node and all five LDAP server nodes validate the whole
                        ' Ldap group rather than one server.
                        If Not Define.Validater.Executes(.Ldap) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailPopType, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll

                        If Not Define.Validater.Executes(.MailReceive) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailSmtpType, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll

                        If Not Define.Validater.Executes(.MailSend) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetWareType

                        If Not Define.Validater.Executes(.NetWare) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTimeCompensationType, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll

                        If Not Define.Validater.Executes(.Ntp) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRawType

                        If Not Define.Validater.Executes(.RawPort) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSnmpType

                        If Not Define.Validater.Executes(.Snmp) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOnLineSupportType, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRootType

                        ' This case reaches outside the NetworkSetting With target, to
                        ' DeviceDetailInfo.DeviceGeneralInfo, and runs for the online-support node
                        ' as well as the root node.
                        If Not Define.Validater.Executes(objDeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminDnsType

                        If Not Define.Validater.Executes(.TcpipGeneral) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTcpSocketType, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll

                        ' TcpSocket is the only group whose Executes call also receives the device
                        ' info.
                        If Not Define.Validater.Executes(.TcpSocket, objDeviceInfo) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSmbType

                        If Not Define.Validater.Executes(.WindowsNetwork) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

            End With

            'PermanentSetting
            With objDeviceAdminSetting.PermanentSetting

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRootType

                        If Not Define.Validater.Executes(.Admin) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, _
                        CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxMultiLineType, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxRootType

                        ' Both the multi-line fax node and the fax root node validate the same Fax
                        ' group.
                        If Not Define.Validater.Executes(.Fax) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, _
                        CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSleepSettingType

                        If Not Define.Validater.Executes(.Power) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, _
                        CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminScanType

                        If Not Define.Validater.Executes(.Scan) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, _
                        CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminWeeklySettingType

                        If Not Define.Validater.Executes(.WeeklyTimer) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, _
                        CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOperatingDaySettingType

                        If Not Define.Validater.Executes(.WorkingDaySetting) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

            End With

            'Cross menu with same name check
            With objDeviceAdminSetting

                ' The port duplicate check runs for both the TCP socket node and the raw node,
                ' because a clash always involves fields from either screen.
                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTcpSocketType, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRawType

                        ' disCombinationPortNoDup fills the shared ErrorLists itself, and that
                        ' list is then copied just like after Executes.
                        If Not disCombinationPortNoDup(.NetworkSetting, objDeviceInfo) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select

                Select Case objFunctionTreeNodeType
                    Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, _
                         CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminDnsType

                        ' Runs the host-name length check on TcpipGeneral for the DNS node, in
                        ' addition to the TcpipGeneral Executes call above.
                        If Not disCombinationNetworkSetting(.NetworkSetting.TcpipGeneral) Then
                            objErrorCategoryList.Add(Define.Validater.ErrorLists.Clone)
                        End If
                End Select
            End With

            ' Returns True when no category error was added. A Nothing list is also treated as
            ' success.
            Return objErrorCategoryList Is Nothing OrElse objErrorCategoryList.Count = 0
        End Function

#Region "Cross menu with same name check"
        ''' <summary>
        ''' For every port field that is in use, builds an ErrorListItem and asks setDuplicateItem
        ''' which other port fields hold the same number. The item is added to ErrorLists only when
        ''' at least one clash is found. Example: a socket port "9100" and raw Port1 "09100" both
        ''' normalize to "9100", so the socket item lists ctlRawPort1 and the Port1 item lists
        ''' ctlTcpSocketPortNo. Each clash is therefore reported from both sides. Returns False if
        ''' any clash exists.
        ''' </summary>
        Private Shared Function disCombinationPortNoDup(ByVal objNetworkSetting As CDeviceNetworkSetting, ByVal objDeviceInfo As CDevice) As Boolean
            ' Cleared first so that, when Validator copies ErrorLists, it holds only this check's
            ' items.
            Define.Validater.ErrorLists.Clear()
            Dim blnErrorflg = False
            '取得するエラーリストアイテムのため変数宣言
            Dim NO_SOCKET, NO_SOCKET_SSL, NO_SOCKET_ASCIIMODE, _
            NO_RAW1, NO_RAW2, NO_RAW3, NO_RAW4, NO_RAW5, NO_RAW6 As Define.ErrorListItem

            With objNetworkSetting
                ' The three socket fields are checked only while the socket is enabled.
                ' setDuplicateItem applies the same gate, so ports of a disabled socket never
                ' clash.
                If .TcpSocket.IsEnable Then
                    'IF "TCP Socket PortNo <> VL"
                    If .TcpSocket.PortNo <> "" Then
                        'PortNoだけ利用するとかの可変的なオプション項目 対応のため追加
                        NO_SOCKET = New Define.ErrorListItem()
                        ' The category, item and Duplicat status describe which field is in error.
                        ' The list of clashing controls is filled in by setDuplicateItem.
                        NO_SOCKET.ErrorCatecory = Define.Constant.Fixed.CATEGORY.TCP_SOCKET
                        NO_SOCKET.ErrorItem_TCP_SOCKET = Define.Constant.Fixed.TCP_SOCKET.PortNo
                        NO_SOCKET.ErrorStatus = Define.Constant.Fixed.ERR_STATUS.Duplicat
                        'Other menu has same value check
                        If setDuplicateItem(.TcpSocket.PortNo, _
                                            MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlTcpSocketPortNo, _
                                            objNetworkSetting, _
                                            NO_SOCKET, _
                                            objDeviceInfo) = True Then
                            ' The item is added only when setDuplicateItem found at least one
                            ' clash. Otherwise it is discarded.
                            Define.Validater.ErrorLists.Add(NO_SOCKET)
                            blnErrorflg = True
                        End If
                    End If

                    'IF "TCP Socket SSL/TLS Port No. <> VL"
                    If .TcpSocket.IsUserSslTsl = True AndAlso .TcpSocket.SslPortNo <> "" Then
                        ' The SSL port is checked only when IsUserSslTsl is on and the field is
                        ' not empty.
                        NO_SOCKET_SSL = New Define.ErrorListItem()
                        NO_SOCKET_SSL.ErrorCatecory = Define.Constant.Fixed.CATEGORY.TCP_SOCKET
                        NO_SOCKET_SSL.ErrorItem_TCP_SOCKET = Define.Constant.Fixed.TCP_SOCKET.SslPortNo
                        NO_SOCKET_SSL.ErrorStatus = Define.Constant.Fixed.ERR_STATUS.Duplicat
                        'Other menu has same value check
                        If setDuplicateItem(.TcpSocket.SslPortNo, _
                                            MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlTcpSocketSslPortNo, _
                                            objNetworkSetting, _
                                            NO_SOCKET_SSL, _
                                            objDeviceInfo) = True Then
                            Define.Validater.ErrorLists.Add(NO_SOCKET_SSL)
                            blnErrorflg = True
                        End If
                    End If

                    'IF "TCP Socket ASCII Mode Port No. <> VL"
                    If .TcpSocket.IsAsciiMode = True AndAlso .TcpSocket.AsciiModePortNo <> "" Then
                        ' The ASCII-mode port is checked only when IsAsciiMode is on and the field
                        ' is not empty.
                        NO_SOCKET_ASCIIMODE = New Define.ErrorListItem()
                        NO_SOCKET_ASCIIMODE.ErrorCatecory = Define.Constant.Fixed.CATEGORY.TCP_SOCKET
                        NO_SOCKET_ASCIIMODE.ErrorItem_TCP_SOCKET = Define.Constant.Fixed.TCP_SOCKET.AsciiModePortNo
                        NO_SOCKET_ASCIIMODE.ErrorStatus = Define.Constant.Fixed.ERR_STATUS.Duplicat
                        'Other menu has same value check
                        If setDuplicateItem(.TcpSocket.AsciiModePortNo, _
                                            MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlTcpSocketAsciiModePortNo, _
                                            objNetworkSetting, NO_SOCKET_ASCIIMODE, _
                                            objDeviceInfo) = True Then
                            Define.Validater.ErrorLists.Add(NO_SOCKET_ASCIIMODE)
                            blnErrorflg = True
                        End If
                    End If

                End If

                'IF "RAW Port ::Port1 No <> VL "
                If .RawPort.PortSettingList(0).PortNo <> "" Then
                    ' Raw ports are checked whether or not the socket is enabled.
                    ' PortSettingList(0) through PortSettingList(5) are indexed directly, so the
                    ' list must hold at least six entries or the indexing fails.
                    NO_RAW1 = New Define.ErrorListItem()
                    NO_RAW1.ErrorCatecory = Define.Constant.Fixed.CATEGORY.ROW_PORT
                    NO_RAW1.ErrorItem_ROW_PORT = Define.Constant.Fixed.ROW_PORT.PortInfoList_PortInfo_PortNo
                    NO_RAW1.ErrorStatus = Define.Constant.Fixed.ERR_STATUS.Duplicat
                    ' ErrorArrayPoint records which raw port row the error belongs to, counting
                    ' from 0, so Port1 is 0.
                    NO_RAW1.ErrorArrayPoint = 0
                    'Other menu has same value check
                    If setDuplicateItem(.RawPort.PortSettingList(0).PortNo, _
                                        MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlRawPort1, _
                                        objNetworkSetting, _
                                        NO_RAW1, _
                                        objDeviceInfo) = True Then
                        Define.Validater.ErrorLists.Add(NO_RAW1)
                        blnErrorflg = True
                    End If
                End If

                'IF "RAW Port ::Port2 No <> VL "
                If .RawPort.PortSettingList(1).PortNo <> "" Then
                    NO_RAW2 = New Define.ErrorListItem()
                    NO_RAW2.ErrorCatecory = Define.Constant.Fixed.CATEGORY.ROW_PORT
                    NO_RAW2.ErrorItem_ROW_PORT = Define.Constant.Fixed.ROW_PORT.PortInfoList_PortInfo_PortNo
                    NO_RAW2.ErrorStatus = Define.Constant.Fixed.ERR_STATUS.Duplicat
                    ' Port2 sits at row 1. The same pattern continues up to Port6 at row 5.
                    NO_RAW2.ErrorArrayPoint = 1
                    'Other menu has same value check
                    If setDuplicateItem(.RawPort.PortSettingList(1).PortNo, _
                                        MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlRawPort2, _
                                        objNetworkSetting, _
                                        NO_RAW2, _
                                        objDeviceInfo) = True Then
                        Define.Validater.ErrorLists.Add(NO_RAW2)
                        blnErrorflg = True
                    End If
                End If

                'IF "RAW Port ::Port3 No <> VL "
                If .RawPort.PortSettingList(2).PortNo <> "" Then
                    NO_RAW3 = New Define.ErrorListItem()
                    NO_RAW3.ErrorCatecory = Define.Constant.Fixed.CATEGORY.ROW_PORT
                    NO_RAW3.ErrorItem_ROW_PORT = Define.Constant.Fixed.ROW_PORT.PortInfoList_PortInfo_PortNo
                    NO_RAW3.ErrorStatus = Define.Constant.Fixed.ERR_STATUS.Duplicat
                    ' Port3's clashes are checked against its own control, ctlRawPort3, which
                    ' setDuplicateItem skips.
                    NO_RAW3.ErrorArrayPoint = 2
                    'Other menu has same value check
                    If setDuplicateItem(.RawPort.PortSettingList(2).PortNo, _
                                        MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlRawPort3, _
                                        objNetworkSetting, _
                                        NO_RAW3, _
                                        objDeviceInfo) = True Then
                        Define.Validater.ErrorLists.Add(NO_RAW3)
                        blnErrorflg = True
                    End If
                End If

                'IF "RAW Port ::Port4 No <> VL "
                If .RawPort.PortSettingList(3).PortNo <> "" Then
                    NO_RAW4 = New Define.ErrorListItem()
                    NO_RAW4.ErrorCatecory = Define.Constant.Fixed.CATEGORY.ROW_PORT
                    NO_RAW4.ErrorItem_ROW_PORT = Define.Constant.Fixed.ROW_PORT.PortInfoList_PortInfo_PortNo
                    NO_RAW4.ErrorStatus = Define.Constant.Fixed.ERR_STATUS.Duplicat
                    NO_RAW4.ErrorArrayPoint = 3
                    'Other menu has same value check
                    If setDuplicateItem(.RawPort.PortSettingList(3).PortNo, _
                                        MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlRawPort4, _
                                        objNetworkSetting, _
                                        NO_RAW4, _
                                        objDeviceInfo) = True Then
                        Define.Validater.ErrorLists.Add(NO_RAW4)
                        blnErrorflg = True
                    End If
                End If

                'IF "RAW Port ::Port5 No <> VL "
                If .RawPort.PortSettingList(4).PortNo <> "" Then
                    NO_RAW5 = New Define.ErrorListItem()
                    NO_RAW5.ErrorCatecory = Define.Constant.Fixed.CATEGORY.ROW_PORT
                    NO_RAW5.ErrorItem_ROW_PORT = Define.Constant.Fixed.ROW_PORT.PortInfoList_PortInfo_PortNo
                    NO_RAW5.ErrorStatus = Define.Constant.Fixed.ERR_STATUS.Duplicat
                    ' Port5 uses ctlRawPort5 both to skip itself and to identify the field on the
                    ' error item.
                    NO_RAW5.ErrorArrayPoint = 4
                    'Other menu has same value check
                    If setDuplicateItem(.RawPort.PortSettingList(4).PortNo, _
                                        MdiChild.AdminSetting.Common.CConst.TypeAdminSetting. _
                                        ctlRawPort5, _
                                        objNetworkSetting, _
                                        NO_RAW5, _
                                        objDeviceInfo) = True Then
                        Define.Validater.ErrorLists.Add(NO_RAW5)
                        blnErrorflg = True
                    End If
                End If

                'IF "RAW Port ::Port6 No <> VL "
                IF .RawPort.PortSettingList(5).PortNo <> "" THEN
                    NO_RAW6 = New Define.ErrorListItem()
                    NO_RAW6.ErrorCatecory = Define.Constant.Fixed.CATEGORY.ROW_PORT
                    NO_RAW6.ErrorItem_ROW_PORT = Define.Constant.Fixed.ROW_PORT.PortInfoList_PortInfo_PortNo
                    NO_RAW6.ErrorStatus = Define.Constant.Fixed.ERR_STATUS.Duplicat
                    ' Port6 is the last row checked, at index 5.
                    NO_RAW6.ErrorArrayPoint = 5
                    'Other menu has same value check
                    If setDuplicateItem(.RawPort.PortSettingList(5).PortNo, _
                                        MdiChild.AdminSetting.Common.CConst.TypeAdminSetting. _
                                        ctlRawPort6, _
                                        objNetworkSetting, NO_RAW6, _
                                        objDeviceInfo) = True Then
                        Define.Validater.ErrorLists.Add(NO_RAW6)
                        blnErrorflg = True
                    End If
                End If

            End With

            ' True means no port field clashed with any other.
            Return Not blnErrorflg
        End Function

        ''' <summary>
        ''' Returns True when the normalized target equals the normalized value of any other port
        ''' field, and appends each matching control to the item's ErrorDuplicateItem. The target's
        ''' own field is skipped by comparing enuTypeAdminSetting. Example: target raw Port2 "80"
        ''' against Open API port "0080" compares "80" with "80", so ctlOpenAPIPortNo is added.
        ''' </summary>
        Private Shared Function setDuplicateItem(ByVal strTargetPortNo As String, _
                                                 enuTypeAdminSetting As MdiChild.AdminSetting.Common.CConst.TypeAdminSetting, _
                                                 ByVal objNetworkSetting As CDeviceNetworkSetting, _
                                                 ByVal objErrorListItem As Define.ErrorListItem, _
                                                 ByVal objDeviceInfo As CDevice) As Boolean

            ' The result starts as False and any match sets it to True. Assigning to the function
            ' name is the value returned at End Function.
            setDuplicateItem = False

            '数値文字列を同一形式に変換する
            strTargetPortNo = getPortNoValue(strTargetPortNo)
            With objNetworkSetting
                ' This uses the same socket-enabled gate as disCombinationPortNoDup, so a disabled
                ' socket's ports are never compared.
                If .TcpSocket.IsEnable Then
                    ' An empty field normalizes to "" and can never equal a non-empty target.
                    ' disCombinationPortNoDup only passes non-empty targets.
                    If strTargetPortNo = getPortNoValue(.TcpSocket.PortNo) And _
                    enuTypeAdminSetting <> MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlTcpSocketPortNo Then
                        objErrorListItem.ErrorDuplicateItem.Add(MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlTcpSocketPortNo)
                        setDuplicateItem = True
                    End If

                    ' The SSL and ASCII-mode ports join the comparison only when their own flags
                    ' are on, matching the gates used when they are checked as targets.
                    If .TcpSocket.IsUserSslTsl = True Then
                        If strTargetPortNo = getPortNoValue(.TcpSocket.SslPortNo) And _
                        enuTypeAdminSetting <> MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlTcpSocketSslPortNo Then
                            objErrorListItem.ErrorDuplicateItem.Add(MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlTcpSocketSslPortNo)
                            setDuplicateItem = True
                        End If
                    End If

                    If .TcpSocket.IsAsciiMode = True Then
                        If strTargetPortNo = getPortNoValue(.TcpSocket.AsciiModePortNo) And _
                        enuTypeAdminSetting <> MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlTcpSocketAsciiModePortNo Then
                            objErrorListItem.ErrorDuplicateItem.Add(MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlTcpSocketAsciiModePortNo)
                            setDuplicateItem = True
                        End If
                    End If

                End If


                ' Raw ports are compared without any enable flag. Empty raw ports fall out through
                ' the "" mismatch described above.
                If strTargetPortNo = getPortNoValue(.RawPort.PortSettingList(0).PortNo) And _
                enuTypeAdminSetting <> MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlRawPort1 Then
                    objErrorListItem.ErrorDuplicateItem.Add(MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlRawPort1)
                    setDuplicateItem = True
                End If
                If strTargetPortNo = getPortNoValue(.RawPort.PortSettingList(1).PortNo) And _
                enuTypeAdminSetting <> MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlRawPort2 Then
                    objErrorListItem.ErrorDuplicateItem.Add(MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlRawPort2)
                    setDuplicateItem = True
                End If
                If strTargetPortNo = getPortNoValue(.RawPort.PortSettingList(2).PortNo) And _
                enuTypeAdminSetting <> MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlRawPort3 Then
                    objErrorListItem.ErrorDuplicateItem.Add(MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlRawPort3)
                    setDuplicateItem = True
                End If
                If strTargetPortNo = getPortNoValue(.RawPort.PortSettingList(3).PortNo) And _
                enuTypeAdminSetting <> MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlRawPort4 Then
                    objErrorListItem.ErrorDuplicateItem.Add(MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlRawPort4)
                    setDuplicateItem = True
                End If
                If strTargetPortNo = getPortNoValue(.RawPort.PortSettingList(4).PortNo) And _
                enuTypeAdminSetting <> MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlRawPort5 Then
                    objErrorListItem.ErrorDuplicateItem.Add(MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlRawPort5)
                    setDuplicateItem = True
                End If
                If strTargetPortNo = getPortNoValue(.RawPort.PortSettingList(5).PortNo) And _
                enuTypeAdminSetting <> MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlRawPort6 Then
                    objErrorListItem.ErrorDuplicateItem.Add(MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlRawPort6)
                    setDuplicateItem = True
                End If
                ' Both Open API ports are always compared, but disCombinationPortNoDup never
                ' passes them as targets. An Open API clash therefore appears only on socket or
                ' raw items.
                If strTargetPortNo = getPortNoValue(.OpenApiSetting.PortNo) And _
                enuTypeAdminSetting <> MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlOpenAPIPortNo Then
                    objErrorListItem.ErrorDuplicateItem.Add(MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlOpenAPIPortNo)
                    setDuplicateItem = True
                End If
                If strTargetPortNo = getPortNoValue(.OpenApiSetting.SslPortNo) And _
                enuTypeAdminSetting <> MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlOpenAPISSLPortNo Then
                    objErrorListItem.ErrorDuplicateItem.Add(MdiChild.AdminSetting.Common.CConst.TypeAdminSetting.ctlOpenAPISSLPortNo)
                    setDuplicateItem = True
                End If
            End With
        End Function

        ''' <summary>
        ''' Normalizes a port string so that equal numbers compare equal as text. Digits-only text
        ''' becomes the number without leading zeros: "0080" gives "80" and "000" gives "0". Any
        ''' other text is returned unchanged, so " 80" and "80a" never match "80". Digit strings
        ''' beyond the Long range make CLng throw OverflowException.
        ''' </summary>
        Private Shared Function getPortNoValue(ByVal strPortNo As String) As String
            ' The early return is needed because "^[0-9]*$" also matches the empty string, and
            ' CLng("") would throw InvalidCastException.
            If strPortNo = "" Then
                Return ""
            End If
            Dim oMatch As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(strPortNo, "^[0-9]*$")
            If oMatch.Success Then
                '先頭の0を削除するため、数値変換後文字列に戻す
                Return CLng(strPortNo).ToString()
            End If
            Return strPortNo
        End Function

#Region "Cross menu with same name check"
        ''' <summary>
        ''' Checks that the host name joined by one dot to the domain name, and to each of the first
        ''' three search domains, stays within 255 characters. Example: a 200-character host name
        ''' and a 60-character domain give 200 + 60 + 1 = 261, which flags the domain name and also
        ''' the host name. Returns False when any combination is too long.
        ''' </summary>
        Private Shared Function disCombinationNetworkSetting(ByVal objTcpipGeneral As CTcpipGeneral) As Boolean
            Define.Validater.ErrorLists.Clear()
            Dim blnErrorfrag As Boolean = False
            '【Dns】
            With objTcpipGeneral
                ' The whole check is skipped when the host name is empty, since there is nothing
                ' to combine.
                If .Dns.HostName <> "" Then
                    ' AndAlso prevents the length sum from running for an empty domain name. An
                    ' empty domain name is never flagged.
                    If (.Dns.DomainName <> "") AndAlso (.Dns.HostName.Length + .Dns.DomainName.Length + ".".Length > 255) Then
                        Dim NO_255 As New Define.ErrorListItem
                        NO_255.ErrorCatecory = Define.Constant.Fixed.CATEGORY.TCPIP_GENERAL
                        NO_255.ErrorItem_TCPIP_GENERAL = Define.Constant.Fixed.TCPIP_GENERAL.Dns_DomainName
                        NO_255.ErrorStatus = Define.Constant.Fixed.ERR_STATUS.MaxLength
                        Define.Validater.ErrorLists.Add(NO_255)
                        blnErrorfrag = True
                    End If
                    ' Only search domains at index 0 to 2 are checked. The Count test guards lists
                    ' with fewer than three entries, and entries beyond index 2 are ignored.
                    For lngDnsNo As Integer = 0 To 2
                        If .Dns.DnsSearchDomainList.Count > lngDnsNo AndAlso .Dns.DnsSearchDomainList(lngDnsNo).DomainName <> "" Then
                            If .Dns.HostName.Length + .Dns.DnsSearchDomainList(lngDnsNo).DomainName.Length + ".".Length > 255 Then
                                Dim NO_255_DNS As New Define.ErrorListItem
                                NO_255_DNS.ErrorCatecory = Define.Constant.Fixed.CATEGORY.TCPIP_GENERAL
                                NO_255_DNS.ErrorItem_TCPIP_GENERAL = Define.Constant.Fixed.TCPIP_GENERAL.Dns_DnsSearchDomainList_DnsSearchDomain_DomainName
                                NO_255_DNS.ErrorArrayPoint = lngDnsNo '0～2
                                NO_255_DNS.ErrorStatus = Define.Constant.Fixed.ERR_STATUS.MaxLength
                                Define.Validater.ErrorLists.Add(NO_255_DNS)
                                blnErrorfrag = True
                            End If
                        End If
                    Next

                    ' If any combination was too long, one extra MaxLength item is added on the
                    ' host name, so the error shows on both fields. The host name gets one item no
                    ' matter how many combinations failed.
                    If blnErrorfrag Then
                        Dim NO_60 As New Define.ErrorListItem
                        NO_60.ErrorCatecory = Define.Constant.Fixed.CATEGORY.TCPIP_GENERAL
                        NO_60.ErrorItem_TCPIP_GENERAL = Define.Constant.Fixed.TCPIP_GENERAL.Dns_HostName
                        NO_60.ErrorStatus = Define.Constant.Fixed.ERR_STATUS.MaxLength
                        Define.Validater.ErrorLists.Add(NO_60)
                        blnErrorfrag = True
                    End If

                End If
            End With
            Return Not blnErrorfrag
        End Function
#End Region
#End Region
#End Region

#Region "Combo"
        ''' <summary>
        ''' Each Get...ItemList function builds a new ArrayList on every call. Each list pairs a
        ''' fixed value string with text looked up through CResource.GetResource by key, in the
        ''' order the items are added. Because no list is shared, a caller may change the one it
        ''' receives.
        ''' </summary>
        Public Shared Function GetCompressMonoItemList() As ArrayList
            Dim CompressMonoItemList As New ArrayList()
            With CompressMonoItemList
                ' The value strings, such as "Mmr", are fixed in code. Only the second argument
                ' comes from the resource lookup.
                .Add(New CComboBoxListItem("Mmr", CResource.GetResource("CompressMono_Mmr", "", "")))
                .Add(New CComboBoxListItem("Mh", CResource.GetResource("CompressMono_Mh", "", "")))
            End With
            Return CompressMonoItemList
        End Function

        Public Shared Function GetCompressJpegItemList() As ArrayList
            Dim CompressJpegItemList As New ArrayList()
            With CompressJpegItemList
                ' The same rule holds here: the values stay "Low", "Standard" and "High" whatever
                ' text the resource keys return.
                .Add(New CComboBoxListItem("Low", CResource.GetResource("CompressJpeg_Low", "", "")))
                .Add(New CComboBoxListItem("Standard", CResource.GetResource("CompressJpeg_Standard", "", "")))
                .Add(New CComboBoxListItem("High", CResource.GetResource("CompressJpeg_High", "", "")))
            End With
            Return CompressJpegItemList
        End Function


        Public Shared Function GetLine2SettingItemList() As ArrayList
            Dim Line2SettingItemList As New ArrayList()
            With Line2SettingItemList
                .Add(New CComboBoxListItem("TxRx", CResource.GetResource("Line2Setting_TxRx", "", "")))
                .Add(New CComboBoxListItem("ReceiveOnly", CResource.GetResource("Line2Setting_ReceiveOnly", "", "")))
                .Add(New CComboBoxListItem("SendOnly", CResource.GetResource("Line2Setting_SendOnly", "", "")))
            End With
            Return Line2SettingItemList
        End Function

        Public Shared Function GetTtiInfoItemList() As ArrayList
            Dim TtiInfoItemList As New ArrayList()
            With TtiInfoItemList
                .Add(New CComboBoxListItem("Off", CResource.GetResource("Tti_Off", "", "")))
                ' The values are "Inside" and "Outside", but the resource keys are spelled
                ' "Tti_InSide" and "Tti_OutSide". Keys and values are separate strings.
                .Add(New CComboBoxListItem("Inside", CResource.GetResource("Tti_InSide", "", "")))
                .Add(New CComboBoxListItem("Outside", CResource.GetResource("Tti_OutSide", "", "")))
            End With
            Return TtiInfoItemList
        End Function

        Public Shared Function GetRtiInfoItemList() As ArrayList
            Dim RtiInfoItemList As New ArrayList()
            With RtiInfoItemList
                .Add(New CComboBoxListItem("Off", CResource.GetResource("Rti_Off", "", "")))
                ' The RTI list mirrors the TTI list in values, but uses its own "Rti_" resource
                ' keys.
                .Add(New CComboBoxListItem("Inside", CResource.GetResource("Rti_InSide", "", "")))
                .Add(New CComboBoxListItem("Outside", CResource.GetResource("Rti_OutSide", "", "")))
            End With
            Return RtiInfoItemList
        End Function

        Public Shared Function GetDialTypeItemList() As ArrayList
            Dim DialTypeItemList As New ArrayList()
            With DialTypeItemList
                .Add(New CComboBoxListItem("Pb", CResource.GetResource("DialType_Pb", "", "")))
                .Add(New CComboBoxListItem("Pps10", CResource.GetResource("DialType_Pps10", "", "")))
                .Add(New CComboBoxListItem("Pps20", CResource.GetResource("DialType_Pps20", "", "")))
            End With
            Return DialTypeItemList
        End Function

        Public Shared Function GetReceiveTypeItemList() As ArrayList
            Dim ReceiveTypeItemList As New ArrayList()
            With ReceiveTypeItemList
                .Add(New CComboBoxListItem("Auto", CResource.GetResource("ReceiveType_Auto", "", "")))
                .Add(New CComboBoxListItem("Manual", CResource.GetResource("ReceiveType_Manual", "", "")))
            End With
            Return ReceiveTypeItemList
        End Function

        Public Shared Function GetCallTimeItemList() As ArrayList
            Dim CallTimeItemList As New ArrayList()
            With CallTimeItemList
                ' The list includes "20", which is the fallback SettingDefaultCollection writes
                ' into CallTime, so a defaulted value is always one of the offered entries.
                .Add(New CComboBoxListItem("5", CResource.GetResource("CallTime_5sec", "", "")))
                .Add(New CComboBoxListItem("10", CResource.GetResource("CallTime_10sec", "", "")))
                .Add(New CComboBoxListItem("15", CResource.GetResource("CallTime_15sec", "", "")))
                .Add(New CComboBoxListItem("20", CResource.GetResource("CallTime_20sec", "", "")))
                .Add(New CComboBoxListItem("25", CResource.GetResource("CallTime_25sec", "", "")))
                .Add(New CComboBoxListItem("30", CResource.GetResource("CallTime_30sec", "", "")))
                .Add(New CComboBoxListItem("60", CResource.GetResource("CallTime_60sec", "", "")))
                .Add(New CComboBoxListItem("90", CResource.GetResource("CallTime_90sec", "", "")))
                .Add(New CComboBoxListItem("120", CResource.GetResource("CallTime_120sec", "", "")))
                .Add(New CComboBoxListItem("150", CResource.GetResource("CallTime_150sec", "", "")))
                .Add(New CComboBoxListItem("180", CResource.GetResource("CallTime_180sec", "", "")))
                .Add(New CComboBoxListItem("210", CResource.GetResource("CallTime_210sec", "", "")))
                .Add(New CComboBoxListItem("240", CResource.GetResource("CallTime_240sec", "", "")))
            End With
            Return CallTimeItemList
        End Function


        Public Shared Function GetDialType2ndItemList() As ArrayList
            Dim DialType2ndItemList As New ArrayList()
            With DialType2ndItemList
                ' Uses the same values and resource keys as GetDialTypeItemList, but returns a
                ' separate list instance.
                .Add(New CComboBoxListItem("Pb", CResource.GetResource("DialType_Pb", "", "")))
                .Add(New CComboBoxListItem("Pps10", CResource.GetResource("DialType_Pps10", "", "")))
                .Add(New CComboBoxListItem("Pps20", CResource.GetResource("DialType_Pps20", "", "")))
            End With
            Return DialType2ndItemList
        End Function


        Public Shared Function GetPowerSaveKeyItemList() As ArrayList
            Dim PowerSaveKeyItemList As New ArrayList()
            With PowerSaveKeyItemList
                .Add(New CComboBoxListItem("LowPower", CResource.GetResource("SavePowerKey_LowPower", "", "")))
                .Add(New CComboBoxListItem("SleepMode", CResource.GetResource("SavePowerKey_SleepMode", "", "")))
            End With
            Return PowerSaveKeyItemList
        End Function


        Public Shared Function GetIppAuthTypeItemList() As ArrayList
            Dim IppAuthTypeItemList As New ArrayList()
            With IppAuthTypeItemList
                .Add(New CComboBoxListItem("RequestUserName", CResource.GetResource("IppAuthType_RequestUserName", "", "")))
                .Add(New CComboBoxListItem("Basic", CResource.GetResource("IppAuthType_Basic", "", "")))
                .Add(New CComboBoxListItem("Digest", CResource.GetResource("IppAuthType_Digest", "", "")))
            End With
            Return IppAuthTypeItemList
        End Function

        Public Shared Function GetNetworkSettingFrameTypeItemList() As ArrayList
            Dim NetworkSettingFrameTypeItemList As New ArrayList()
            With NetworkSettingFrameTypeItemList
                ' The first frame-type value is "Auto", followed by four fixed Ethernet frame
                ' values.
                .Add(New CComboBoxListItem("Auto", CResource.GetResource("FrameType_Auto", "", "")))
                .Add(New CComboBoxListItem("Ethernet802_3", CResource.GetResource("FrameType_Ethernet802_3", "", "")))
                .Add(New CComboBoxListItem("EthernetII", CResource.GetResource("FrameType_EthernetII", "", "")))
                .Add(New CComboBoxListItem("Ethernet802_2", CResource.GetResource("FrameType_Ethernet802_2", "", "")))
                .Add(New CComboBoxListItem("EthernetSnap", CResource.GetResource("FrameType_EthernetSnap", "", "")))
            End With
            Return NetworkSettingFrameTypeItemList
        End Function


        Public Shared Function GetNetWarePrintModeItemList() As ArrayList
            Dim NetWarePrintModeItemList As New ArrayList()
            With NetWarePrintModeItemList
                .Add(New CComboBoxListItem("PServer", CResource.GetResource("PrintMode_PServer", "", "")))
                .Add(New CComboBoxListItem("NPrinter", CResource.GetResource("PrintMode_NPrinter", "", "")))
            End With
            Return NetWarePrintModeItemList
        End Function


        Public Shared Function GetPServerModeItemList() As ArrayList
            Dim PServerModeItemList As New ArrayList()
            With PServerModeItemList
                .Add(New CComboBoxListItem("Nds", CResource.GetResource("Mode_Nds", "", "")))
                .Add(New CComboBoxListItem("Both", CResource.GetResource("Mode_Both", "", "")))
            End With
            Return PServerModeItemList
        End Function


        Public Shared Function GetNtlmSettingItemList() As ArrayList
            Dim NtlmSettingItemList As New ArrayList()
            With NtlmSettingItemList
                ' The values "V1", "V2" and "V1V2" take their labels from the shared "Mode_"
                ' resource keys.
                .Add(New CComboBoxListItem("V1", CResource.GetResource("Mode_V1", "", "")))
                .Add(New CComboBoxListItem("V2", CResource.GetResource("Mode_V2", "", "")))
                .Add(New CComboBoxListItem("V1V2", CResource.GetResource("Mode_V1V2", "", "")))
            End With
            Return NtlmSettingItemList
        End Function


        Public Shared Function GetMailReceiveTimeOutItemList() As ArrayList
            Dim MailReceiveTimeOutItemList As New ArrayList()
            With MailReceiveTimeOutItemList
                ' The "Mode_...sec" resource keys are shared with GetMailSendTimeOutItemList, so
                ' both timeout combos show identical labels for identical values.
                .Add(New CComboBoxListItem("30", CResource.GetResource("Mode_30sec", "", "")))
                .Add(New CComboBoxListItem("60", CResource.GetResource("Mode_60sec", "", "")))
                .Add(New CComboBoxListItem("90", CResource.GetResource("Mode_90sec", "", "")))
                .Add(New CComboBoxListItem("120", CResource.GetResource("Mode_120sec", "", "")))
                .Add(New CComboBoxListItem("150", CResource.GetResource("Mode_150sec", "", "")))
                .Add(New CComboBoxListItem("180", CResource.GetResource("Mode_180sec", "", "")))
                .Add(New CComboBoxListItem("210", CResource.GetResource("Mode_210sec", "", "")))
                .Add(New CComboBoxListItem("240", CResource.GetResource("Mode_240sec", "", "")))
                .Add(New CComboBoxListItem("270", CResource.GetResource("Mode_270sec", "", "")))
                .Add(New CComboBoxListItem("300", CResource.GetResource("Mode_300sec", "", "")))
            End With
            Return MailReceiveTimeOutItemList
        End Function


        Public Shared Function GetSnmpReadUserSecurityLevelItemList() As ArrayList
            Dim SnmpReadUserSecurityLevelItemList As New ArrayList()
            With SnmpReadUserSecurityLevelItemList
                ' The read-user and write-user security lists have the same values but draw labels
                ' from different resource keys.
                .Add(New CComboBoxListItem("None", CResource.GetResource("ReadUserSecurityLevel_None", "", "")))
                .Add(New CComboBoxListItem("AuthPassword", CResource.GetResource("ReadUserSecurityLevel_AuthPassword", "", "")))
                .Add(New CComboBoxListItem("AuthPrivPassword", CResource.GetResource("ReadUserSecurityLevel_AuthPrivPassword", "", "")))
            End With
            Return SnmpReadUserSecurityLevelItemList
        End Function


        Public Shared Function GetSnmpWriteUserSecurityLevelItemList() As ArrayList
            Dim SnmpWriteUserSecurityLevelItemList As New ArrayList()
            With SnmpWriteUserSecurityLevelItemList
                .Add(New CComboBoxListItem("None", CResource.GetResource("WriteUserSecurityLevel_None", "", "")))
                .Add(New CComboBoxListItem("AuthPassword", CResource.GetResource("WriteUserSecurityLevel_AuthPassword", "", "")))
                .Add(New CComboBoxListItem("AuthPrivPassword", CResource.GetResource("WriteUserSecurityLevel_AuthPrivPassword", "", "")))
            End With
            Return SnmpWriteUserSecurityLevelItemList
        End Function


        Public Shared Function GetMailSendTimeOutItemList() As ArrayList
            Dim MailSendTimeOutItemList As New ArrayList()
            With MailSendTimeOutItemList
                ' This list has the same ten values and keys as the receive timeout list, from
                ' "30" up to "300".
                .Add(New CComboBoxListItem("30", CResource.GetResource("Mode_30sec", "", "")))
                .Add(New CComboBoxListItem("60", CResource.GetResource("Mode_60sec", "", "")))
                .Add(New CComboBoxListItem("90", CResource.GetResource("Mode_90sec", "", "")))
                .Add(New CComboBoxListItem("120", CResource.GetResource("Mode_120sec", "", "")))
                .Add(New CComboBoxListItem("150", CResource.GetResource("Mode_150sec", "", "")))
                .Add(New CComboBoxListItem("180", CResource.GetResource("Mode_180sec", "", "")))
                .Add(New CComboBoxListItem("210", CResource.GetResource("Mode_210sec", "", "")))
                .Add(New CComboBoxListItem("240", CResource.GetResource("Mode_240sec", "", "")))
                .Add(New CComboBoxListItem("270", CResource.GetResource("Mode_270sec", "", "")))
                .Add(New CComboBoxListItem("300", CResource.GetResource("Mode_300sec", "", "")))
            End With
            Return MailSendTimeOutItemList
        End Function


        Public Shared Function GetMailSendAuthTypeItemList() As ArrayList
            Dim MailSendAuthTypeItemList As New ArrayList()
            With MailSendAuthTypeItemList
                ' "Both" here uses its own "SendMode_Both" key, separate from "Mode_Both" in the
                ' PServer list.
                .Add(New CComboBoxListItem("Off", CResource.GetResource("SendMode_Off", "", "")))
                .Add(New CComboBoxListItem("PopBeforeSmtp", CResource.GetResource("SendMode_PopBeforeSmtp", "", "")))
                .Add(New CComboBoxListItem("SmtpAuthentication", CResource.GetResource("SendMode_SmtpAuthentication", "", "")))
                .Add(New CComboBoxListItem("Both", CResource.GetResource("SendMode_Both", "", "")))
            End With
            Return MailSendAuthTypeItemList
        End Function


        Public Shared Function GetLdapDefaultServerItemList() As ArrayList
            Dim LdapDefaultServerItemList As New ArrayList()
            With LdapDefaultServerItemList
                ' The values "1" to "5" are text numbers for the five LDAP servers, matching the
                ' five LDAP server node types that Validator handles.
                .Add(New CComboBoxListItem("1", CResource.GetResource("LdapServer1", "", "")))
                .Add(New CComboBoxListItem("2", CResource.GetResource("LdapServer2", "", "")))
                .Add(New CComboBoxListItem("3", CResource.GetResource("LdapServer3", "", "")))
                .Add(New CComboBoxListItem("4", CResource.GetResource("LdapServer4", "", "")))
                .Add(New CComboBoxListItem("5", CResource.GetResource("LdapServer5", "", "")))
            End With
            Return LdapDefaultServerItemList
        End Function


        Public Shared Function GetLdapAuthMethodItemList() As ArrayList
            Dim LdapAuthMethodItemList As New ArrayList()
            With LdapAuthMethodItemList
                .Add(New CComboBoxListItem("Anonymous", CResource.GetResource("AuthenticationMethod_Anonymous", "", "")))
                ' The authentication-method list has six fixed values, each with its own resource
                ' key.
                .Add(New CComboBoxListItem("Simple", CResource.GetResource("AuthenticationMethod_Simple", "", "")))
                .Add(New CComboBoxListItem("Sasl", CResource.GetResource("AuthenticationMethod_Sasl", "", "")))
                .Add(New CComboBoxListItem("ActiveDirectory", CResource.GetResource("AuthenticationMethod_ActiveDirectory", "", "")))
                .Add(New CComboBoxListItem("Ntlmv1", CResource.GetResource("AuthenticationMethod_Ntlmv1", "", "")))
                .Add(New CComboBoxListItem("Ntlmv2", CResource.GetResource("AuthenticationMethod_Ntlmv2", "", "")))
            End With
            Return LdapAuthMethodItemList
        End Function


        Public Shared Function GetLdapServerAuthMethodItemList() As ArrayList
            Dim LdapServerAuthMethodItemList As New ArrayList()
            With LdapServerAuthMethodItemList
                ' The three server authentication values each have a "ServerAuthenticationMethod_"
                ' resource key.
                .Add(New CComboBoxListItem("SetValue", CResource.GetResource("ServerAuthenticationMethod_SetValue", "", "")))
                .Add(New CComboBoxListItem("UserAuth", CResource.GetResource("ServerAuthenticationMethod_UserAuth", "", "")))
                .Add(New CComboBoxListItem("DynamicAuth", CResource.GetResource("ServerAuthenticationMethod_DynamicAuth", "", "")))
            End With
            Return LdapServerAuthMethodItemList
        End Function
#End Region

        ''' <summary>
        ''' Changes the passed CWindowsNetwork object in place through CStringUtil.ConvertToUpper.
        ''' Nothing is returned.
        ''' </summary>
        Public Shared Sub UpdateSmbData(ByVal oTarget As CWindowsNetwork)
            'Host, WorkGroup, PrinterNameは入力文字を全て大文字にする
            oTarget.Host = CStringUtil.ConvertToUpper(oTarget.Host)
            oTarget.WorkGroup = CStringUtil.ConvertToUpper(oTarget.WorkGroup)
            ' Only the first SMB printer's name is converted. The guard skips a Nothing or empty
            ' list, so index 0 is never read when it does not exist.
            If Not oTarget.PrintFunction.SmbPrinterList Is Nothing AndAlso oTarget.PrintFunction.SmbPrinterList.Count > 0 Then
                oTarget.PrintFunction.SmbPrinterList(0).Name = CStringUtil.ConvertToUpper(oTarget.PrintFunction.SmbPrinterList(0).Name)
            End If
        End Sub

    End Class

End Namespace
