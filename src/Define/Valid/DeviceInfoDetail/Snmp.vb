' Checks a device's SNMP settings against a validation definition and returns True only when no
' mismatch was recorded. Valids clears the shared Validater error list and then works through
' three groups in order: the basic switches and port, the V1/V2 community list, and the V3 user
' list. Later checks depend on earlier values of the same object. The version flags depend on
' IsEnable, community names on IsWriteCommunityPermission, and user passwords on AccessType
' together with the read or write security level. List entries are checked one by one, and each
' failure is tagged with its index through Validater.ErrorArrayPoint before setErrorItem is
' called.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant

Namespace Define.Valid.DeviceInfoDetail

    ''' <summary>
    ''' SNMP検証クラス
    ''' </summary>
    ''' <remarks>SNMPの検査をまとめたクラス</remarks>
    Public Class Snmp
        Inherits Define.Valid.Check.CommonCheck

#Region " 設定値が検証基準に沿っているかを検査する "

        ''' <summary>
        ''' 設定値が検証基準に沿っているかを検査する関数
        ''' </summary>
        ''' <param name="objCheckObject">検査対象となる機器情報オブジェクトを指定してください</param>
        ''' <param name="objDefObject">検証設定情報のオブジェクトを指定してください</param>
        ''' <returns>検証基準に沿った値である:True, そうでない:False</returns>
        ''' <remarks>設定値が検証基準に沿っているかを検査する</remarks>
        Public Shared Function Valids(ByVal objCheckObject As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.CSnmp, _
                               ByVal objDefObject As Objects.DeviceInfoDetail.CSnmp) As Boolean

            'エラー内容一覧のクリア
            Validater.ErrorLists.Clear()

            With objCheckObject

#Region " 基本設定 "

                ' Enable is always checked. The individual version flags below are checked only
                ' when the device reports SNMP as enabled, so with SNMP disabled their values are
                ' never examined.
                If chkDefineItem(.Enable, objDefObject.Enable) = False Then
                    setErrorItem(Fixed.SNMP.Enable)
                End If

                If .IsEnable = True Then
                    If chkDefineItem(.EnableSnmpV1V2, objDefObject.EnableSnmpV1V2) = False Then
                        setErrorItem(Fixed.SNMP.EnableSnmpV1V2)
                    End If
                    If chkDefineItem(.EnableSnmpV3, objDefObject.EnableSnmpV3) = False Then
                        setErrorItem(Fixed.SNMP.EnableSnmpV3)
                    End If
                    If chkDefineItem(.EnableSnmpV1, objDefObject.EnableSnmpV1) = False Then
                        setErrorItem(Fixed.SNMP.EnableSnmpV1)
                    End If
                End If

                ' The UDP port and the write permission are checked whether or not SNMP is
                ' enabled.
                If chkDefineItem(.UdpPortNo, objDefObject.UdpPortNo) = False Then
                    setErrorItem(Fixed.SNMP.UdpPortNo)
                End If
                If chkDefineItem(.WriteCommunityPermission, objDefObject.WriteCommunityPermission) = False Then
                    setErrorItem(Fixed.SNMP.WriteCommunityPermission)
                End If

#End Region

#Region " SNMP V1/V2設定 "

                ' A missing community list counts as zero entries, so it is compared with the
                ' defined array size as the string "0".
                If .CommunityList Is Nothing = True Then
                    If chkDefineItem("0", objDefObject.CommunityList.ArraySize) = False Then
                        setErrorItem(Fixed.SNMP.CommunityList_ArraySize)
                    End If
                Else
                    ' If the count does not match the defined size, only the size error is
                    ' recorded and no community entry is examined.
                    If chkDefineItem(CType(.CommunityList.Count, String), objDefObject.CommunityList.ArraySize) = False Then
                        setErrorItem(Fixed.SNMP.CommunityList_ArraySize)

                    Else
                        For lngLoopNo As Integer = 0 To .CommunityList.Count - 1
                            With .CommunityList.Item(lngLoopNo)

                                ' Index is checked for every community, whatever its access right.
                                If chkDefineItem(.Index, objDefObject.CommunityList.Community.Index) = False Then
                                    Validater.ErrorArrayPoint = lngLoopNo
                                    setErrorItem(Fixed.SNMP.CommunityList_Community_Index)
                                End If

                                ' AndAlso binds tighter than OrElse, so the condition reads as
                                ' ReadOnly, or else ReadWrite together with write permission. A
                                ' ReadOnly community always has its name checked. A ReadWrite
                                ' community has its name checked only when
                                ' IsWriteCommunityPermission is True. Any other access right skips
                                ' the name check entirely.
                                If .AccessRight = "ReadOnly" OrElse _
                                   .AccessRight = "ReadWrite" AndAlso objCheckObject.IsWriteCommunityPermission = True Then
                                    If chkDefineItem(.CommunityName, objDefObject.CommunityList.Community.CommunityName) = False Then
                                        Validater.ErrorArrayPoint = lngLoopNo
                                        setErrorItem(Fixed.SNMP.CommunityList_Community_CommunityName)
                                    End If
                                End If

                                ' AccessRight is checked even when the name check was skipped, so
                                ' an unexpected access right value is still reported for this
                                ' entry.
                                If chkDefineItem(.AccessRight, objDefObject.CommunityList.Community.AccessRight) = False Then
                                    Validater.ErrorArrayPoint = lngLoopNo
                                    setErrorItem(Fixed.SNMP.CommunityList_Community_AccessRight)
                                End If

                            End With
                        Next
                    End If
                End If

#End Region

#Region " SNMP V3設定 "

                ' The V3 settings are checked whether or not EnableSnmpV3 or Enable is set.
                If chkDefineItem(.EnableDiscoveryUser, objDefObject.EnableDiscoveryUser) = False Then
                    setErrorItem(Fixed.SNMP.EnableDiscoveryUser)
                End If

                If chkDefineItem(.ReadUserSecurityLevel, objDefObject.ReadUserSecurityLevel) = False Then
                    setErrorItem(Fixed.SNMP.ReadUserSecurityLevel)
                End If

                If chkDefineItem(.WriteUserSecurityLevel, objDefObject.WriteUserSecurityLevel) = False Then
                    setErrorItem(Fixed.SNMP.WriteUserSecurityLevel)
                End If

                If chkDefineItem(.ContextName, objDefObject.ContextName) = False Then
                    setErrorItem(Fixed.SNMP.ContextName)
                End If

                ' The user list follows the same rule as the community list: null counts as "0",
                ' and a size mismatch stops all per-user checks.
                If .UserList Is Nothing = True Then
                    If chkDefineItem("0", objDefObject.UserList.ArraySize) = False Then
                        setErrorItem(Fixed.SNMP.UserList_ArraySize)
                    End If
                Else
                    If chkDefineItem(CType(.UserList.Count, String), objDefObject.UserList.ArraySize) = False Then
                        setErrorItem(Fixed.SNMP.UserList_ArraySize)

                    Else
                        For lngLoopNo As Integer = 0 To .UserList.Count - 1
                            With .UserList.Item(lngLoopNo)

                                'アクセスタイプごとの検証
                                Select Case .AccessType
                                    ' Only the three listed access types get name or password
                                    ' checks. A user with any other AccessType reaches only the
                                    ' AccessType check after the Select.
                                    Case "Discovery"
                                        ' A discovery user's name is checked only while discovery
                                        ' users are enabled, and discovery users never have their
                                        ' passwords checked.
                                        If objCheckObject.IsEnableDiscoveryUser = True Then
                                            If chkDefineItem(.UserName, objDefObject.UserList.User.UserName) = False Then
                                                Validater.ErrorArrayPoint = lngLoopNo
                                                setErrorItem(Fixed.SNMP.UserList_User_UserName)
                                            End If
                                        End If
                                    Case "ReadOnly"
                                        If chkDefineItem(.UserName, objDefObject.UserList.User.UserName) = False Then
                                            Validater.ErrorArrayPoint = lngLoopNo
                                            setErrorItem(Fixed.SNMP.UserList_User_UserName)
                                        End If
                                        ' The auth password is checked only when the user flags it
                                        ' as enabled and the read security level requires
                                        ' authentication. For example, with the flag set and level
                                        ' "AuthPrivPassword" it is checked, but with level
                                        ' "NoAuth" or any other value it is skipped.
                                        If .IsEnableAuthPassword = True Then
                                            Select Case objCheckObject.ReadUserSecurityLevel
                                                Case "AuthPassword", "AuthPrivPassword"
                                                    If chkDefineItem(.AuthPassword, objDefObject.UserList.User.AuthPassword) = False Then
                                                        Validater.ErrorArrayPoint = lngLoopNo
                                                        setErrorItem(Fixed.SNMP.UserList_User_AuthPassword)
                                                    End If
                                            End Select
                                        End If
                                        ' The privacy password requires the highest read level. If
                                        ' the level is "AuthPassword", the privacy password is
                                        ' skipped even when the user flags it as enabled.
                                        If .IsEnablePrivacyPassword = True Then
                                            Select Case objCheckObject.ReadUserSecurityLevel
                                                Case "AuthPrivPassword"
                                                    If chkDefineItem(.PrivacyPassword, objDefObject.UserList.User.PrivacyPassword) = False Then
                                                        Validater.ErrorArrayPoint = lngLoopNo
                                                        setErrorItem(Fixed.SNMP.UserList_User_PrivacyPassword)
                                                    End If
                                            End Select
                                        End If
                                    ' ReadWrite users mirror the ReadOnly checks but take their
                                    ' level from WriteUserSecurityLevel. The same user can
                                    ' therefore be held to a different password rule than a read
                                    ' user.
                                    Case "ReadWrite"
                                        If chkDefineItem(.UserName, objDefObject.UserList.User.UserName) = False Then
                                            Validater.ErrorArrayPoint = lngLoopNo
                                            setErrorItem(Fixed.SNMP.UserList_User_UserName)
                                        End If
                                        If .IsEnableAuthPassword = True Then
                                            Select Case objCheckObject.WriteUserSecurityLevel
                                                Case "AuthPassword", "AuthPrivPassword"
                                                    If chkDefineItem(.AuthPassword, objDefObject.UserList.User.AuthPassword) = False Then
                                                        Validater.ErrorArrayPoint = lngLoopNo
                                                        setErrorItem(Fixed.SNMP.UserList_User_AuthPassword)
                                                    End If
                                            End Select
                                        End If
                                        If .IsEnablePrivacyPassword = True Then
                                            Select Case objCheckObject.WriteUserSecurityLevel
                                                Case "AuthPrivPassword"
                                                    If chkDefineItem(.PrivacyPassword, objDefObject.UserList.User.PrivacyPassword) = False Then
                                                        Validater.ErrorArrayPoint = lngLoopNo
                                                        setErrorItem(Fixed.SNMP.UserList_User_PrivacyPassword)
                                                    End If
                                            End Select
                                        End If
                                End Select

                                ' AccessType is checked for every user, including those whose type
                                ' matched no case above.
                                If chkDefineItem(.AccessType, objDefObject.UserList.User.AccessType) = False Then
                                    Validater.ErrorArrayPoint = lngLoopNo
                                    setErrorItem(Fixed.SNMP.UserList_User_AccessType)
                                End If

                            End With
                        Next
                    End If
                End If

#End Region

            End With

            ' The error list was cleared at the start, so any error recorded in any of the three
            ' groups during this call makes the result False.
            If Validater.ErrorLists.Count > 0 Then
                Return False
            End If

            Return True

        End Function

#End Region

    End Class

End Namespace
