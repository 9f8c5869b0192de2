' Maps each SNMP key of the admin-setting enumeration to the matching child control of an
' MfpSnmpSetting panel, so shared admin-setting code can work with any SNMP entry through one key.
' For a key, the code can read the child's value or shown text, fetch the child, make it visible,
' or get the device's original value as a string. Every public member takes a plain Control and
' casts it through GetControlType, so callers must pass an MfpSnmpSetting panel. InitControl gives
' each child its define item or on/off messages, the panel's shared ToolTip1 and the parameter
' info. The discovery user name and each v3 user's security level, auth password and privacy
' password are set up inside three composite children, so their keys have empty cases throughout.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl

Namespace GUI.MdiChild.AdminSetting.Common.Process.Network

    ''' <summary>
    ''' Holds only Shared members and no fields, so nothing is kept between calls; every call works
    ''' on the control instance passed to it.
    ''' </summary>
    Public Class CSnmpSetting

#Region "Get Data And Setting"

        ''' <summary>
        ''' CType throws InvalidCastException for a control that is not an MfpSnmpSetting, so a
        ''' wrong panel fails here rather than yielding Nothing. A Nothing argument comes back as
        ''' Nothing, and the caller's first member access on it then throws NullReferenceException.
        ''' </summary>
        Private Shared Function GetControlType(ByVal objControl As Control) As MfpSnmpSetting
            Return CType(objControl, MfpSnmpSetting)
        End Function

        ''' <summary>
        ''' Selects a child by enmType and returns its GetValue result, whereas GetDisplayValue
        ''' returns GetText from the same child. Keys with an empty case, and any key outside this
        ''' SNMP set, return the empty string. As a result, the caller cannot tell an empty field
        ''' from a key that has no child of its own.
        ''' </summary>
        Public Shared Function GetDisplayData(ByVal objControl As Control, _
                                              ByVal enmType As CConst.TypeAdminSetting) As String
            ' Stays the empty string unless one of the cases below assigns it.
            Dim retValue As String = ""
            Dim ctlMfpSnmpSetting As MfpSnmpSetting = GetControlType(objControl)

            Select Case enmType
                Case CConst.TypeAdminSetting.ctlSnmpEnable
                    retValue = ctlMfpSnmpSetting.ctlSnmpEnable.GetValue()

                Case CConst.TypeAdminSetting.ctlSnmpV1V2
                    retValue = ctlMfpSnmpSetting.ctlSnmpV1V2.GetValue()

                Case CConst.TypeAdminSetting.ctlSnmpV3
                    retValue = ctlMfpSnmpSetting.ctlSnmpV3.GetValue()

                Case CConst.TypeAdminSetting.ctlSnmpV1
                    retValue = ctlMfpSnmpSetting.ctlSnmpV1.GetValue()

                Case CConst.TypeAdminSetting.ctlSnmpUdpPortNo
                    retValue = ctlMfpSnmpSetting.ctlSnmpUdpPortNo.GetValue()

                Case CConst.TypeAdminSetting.ctlSnmpWriteCommunityPermission
                    retValue = ctlMfpSnmpSetting.ctlSnmpWriteCommunityPermission.GetValue()

                Case CConst.TypeAdminSetting.ctlSnmpReadCommunityName
                    retValue = ctlMfpSnmpSetting.ctlSnmpReadCommunityName.GetValue()

                Case CConst.TypeAdminSetting.ctlSnmpWriteCommunityName
                    retValue = ctlMfpSnmpSetting.ctlSnmpWriteCommunityName.GetValue()

                Case CConst.TypeAdminSetting.ctlSnmpContextName
                    retValue = ctlMfpSnmpSetting.ctlSnmpContextName.GetValue()

                ' This composite child was initialised with the define item of the discovery user
                ' name, so that key has no child and no value of its own.
                Case CConst.TypeAdminSetting.ctlSnmpDiscoveryUser
                    retValue = ctlMfpSnmpSetting.ctlSnmpDiscoveryUser.GetValue()

                ' These empty cases leave retValue empty, because the discovery user name and each
                ' user's security level and passwords are held by the composite children.
                Case CConst.TypeAdminSetting.ctlSnmpDiscoveryUserName

                Case CConst.TypeAdminSetting.ctlSnmpReadUserSecurityLevel

                ' The read-user child received the name, auth password, privacy password and
                ' security level define items in InitControl, so this one key covers all four
                ' fields.
                Case CConst.TypeAdminSetting.ctlSnmpReadUserName
                    retValue = ctlMfpSnmpSetting.ctlSnmpReadUserName.GetValue()

                Case CConst.TypeAdminSetting.ctlSnmpReadAuthPassword

                Case CConst.TypeAdminSetting.ctlSnmpReadPrivacyPassword

                Case CConst.TypeAdminSetting.ctlSnmpWriteUserSecurityLevel

                ' Like the read case, this single key covers the write user's name, both passwords
                ' and its security level.
                Case CConst.TypeAdminSetting.ctlSnmpWriteUserName
                    retValue = ctlMfpSnmpSetting.ctlSnmpWriteUserName.GetValue()

                Case CConst.TypeAdminSetting.ctlSnmpWriteAuthPassword

                Case CConst.TypeAdminSetting.ctlSnmpWritePrivacyPassword

            End Select

            ' Clearing the local variable only drops this method's reference; the panel and its
            ' children are unchanged.
            ctlMfpSnmpSetting = Nothing
            Return retValue
        End Function

        ''' <summary>
        ''' Uses the same dispatch as GetDisplayData but reads each child's GetText. Keep both case
        ''' lists identical so that the value and the text stay paired for every key. A key added to
        ''' only one method returns the empty string from the other.
        ''' </summary>
        Public Shared Function GetDisplayValue(ByVal objControl As Control, _
                                              ByVal enmType As CConst.TypeAdminSetting) As String
            Dim retValue As String = ""
            Dim ctlMfpSnmpSetting As MfpSnmpSetting = GetControlType(objControl)

            Select Case enmType
                Case CConst.TypeAdminSetting.ctlSnmpEnable
                    retValue = ctlMfpSnmpSetting.ctlSnmpEnable.GetText()

                Case CConst.TypeAdminSetting.ctlSnmpV1V2
                    retValue = ctlMfpSnmpSetting.ctlSnmpV1V2.GetText()

                Case CConst.TypeAdminSetting.ctlSnmpV3
                    retValue = ctlMfpSnmpSetting.ctlSnmpV3.GetText()

                Case CConst.TypeAdminSetting.ctlSnmpV1
                    retValue = ctlMfpSnmpSetting.ctlSnmpV1.GetText()

                Case CConst.TypeAdminSetting.ctlSnmpUdpPortNo
                    retValue = ctlMfpSnmpSetting.ctlSnmpUdpPortNo.GetText()

                Case CConst.TypeAdminSetting.ctlSnmpWriteCommunityPermission
                    retValue = ctlMfpSnmpSetting.ctlSnmpWriteCommunityPermission.GetText()

                Case CConst.TypeAdminSetting.ctlSnmpReadCommunityName
                    retValue = ctlMfpSnmpSetting.ctlSnmpReadCommunityName.GetText()

                Case CConst.TypeAdminSetting.ctlSnmpWriteCommunityName
                    retValue = ctlMfpSnmpSetting.ctlSnmpWriteCommunityName.GetText()

                Case CConst.TypeAdminSetting.ctlSnmpContextName
                    retValue = ctlMfpSnmpSetting.ctlSnmpContextName.GetText()

                Case CConst.TypeAdminSetting.ctlSnmpDiscoveryUser
                    retValue = ctlMfpSnmpSetting.ctlSnmpDiscoveryUser.GetText()

                ' As in GetDisplayData, keys that live inside a composite child fall through and
                ' return the empty string.
                Case CConst.TypeAdminSetting.ctlSnmpDiscoveryUserName

                Case CConst.TypeAdminSetting.ctlSnmpReadUserSecurityLevel

                Case CConst.TypeAdminSetting.ctlSnmpReadUserName
                    retValue = ctlMfpSnmpSetting.ctlSnmpReadUserName.GetText()

                Case CConst.TypeAdminSetting.ctlSnmpReadAuthPassword

                Case CConst.TypeAdminSetting.ctlSnmpReadPrivacyPassword

                Case CConst.TypeAdminSetting.ctlSnmpWriteUserSecurityLevel

                Case CConst.TypeAdminSetting.ctlSnmpWriteUserName
                    retValue = ctlMfpSnmpSetting.ctlSnmpWriteUserName.GetText()

                Case CConst.TypeAdminSetting.ctlSnmpWriteAuthPassword

                Case CConst.TypeAdminSetting.ctlSnmpWritePrivacyPassword

            End Select

            ctlMfpSnmpSetting = Nothing
            Return retValue
        End Function


        ''' <summary>
        ''' Returns the child control for enmType. It returns Nothing both for keys without a child
        ''' of their own and for keys outside this SNMP set, so callers must check for Nothing
        ''' before using the result.
        ''' </summary>
        Public Shared Function GetControl(ByVal objControl As Control, _
                                          ByVal enmType As CConst.TypeAdminSetting) As Control
            Dim ctlMfpSnmpSetting As MfpSnmpSetting = GetControlType(objControl)

            Select Case enmType
                Case CConst.TypeAdminSetting.ctlSnmpEnable
                    Return ctlMfpSnmpSetting.ctlSnmpEnable

                Case CConst.TypeAdminSetting.ctlSnmpV1V2
                    Return ctlMfpSnmpSetting.ctlSnmpV1V2

                Case CConst.TypeAdminSetting.ctlSnmpV3
                    Return ctlMfpSnmpSetting.ctlSnmpV3

                Case CConst.TypeAdminSetting.ctlSnmpV1
                    Return ctlMfpSnmpSetting.ctlSnmpV1

                Case CConst.TypeAdminSetting.ctlSnmpUdpPortNo
                    Return ctlMfpSnmpSetting.ctlSnmpUdpPortNo

                Case CConst.TypeAdminSetting.ctlSnmpWriteCommunityPermission
                    Return ctlMfpSnmpSetting.ctlSnmpWriteCommunityPermission

                Case CConst.TypeAdminSetting.ctlSnmpReadCommunityName
                    Return ctlMfpSnmpSetting.ctlSnmpReadCommunityName

                Case CConst.TypeAdminSetting.ctlSnmpWriteCommunityName
                    Return ctlMfpSnmpSetting.ctlSnmpWriteCommunityName

                Case CConst.TypeAdminSetting.ctlSnmpContextName
                    Return ctlMfpSnmpSetting.ctlSnmpContextName

                Case CConst.TypeAdminSetting.ctlSnmpDiscoveryUser
                    Return ctlMfpSnmpSetting.ctlSnmpDiscoveryUser

                ' This case and the other empty ones have no Return, so control leaves the Select
                ' and ends at Return Nothing below.
                Case CConst.TypeAdminSetting.ctlSnmpDiscoveryUserName

                Case CConst.TypeAdminSetting.ctlSnmpReadUserSecurityLevel

                Case CConst.TypeAdminSetting.ctlSnmpReadUserName
                    Return ctlMfpSnmpSetting.ctlSnmpReadUserName

                Case CConst.TypeAdminSetting.ctlSnmpReadAuthPassword

                Case CConst.TypeAdminSetting.ctlSnmpReadPrivacyPassword

                Case CConst.TypeAdminSetting.ctlSnmpWriteUserSecurityLevel

                Case CConst.TypeAdminSetting.ctlSnmpWriteUserName
                    Return ctlMfpSnmpSetting.ctlSnmpWriteUserName

                Case CConst.TypeAdminSetting.ctlSnmpWriteAuthPassword

                Case CConst.TypeAdminSetting.ctlSnmpWritePrivacyPassword

            End Select

            ' Runs only when no case above returned a control.
            ctlMfpSnmpSetting = Nothing
            Return Nothing
        End Function


        ''' <summary>
        ''' Reads the device's original value for enmType from
        ''' objOriginalDeviceAdminSetting.NetworkSetting.Snmp and returns it as a string keyed the
        ''' same way as the panel getters. Boolean flags go through ToString, so an enabled flag
        ''' gives "True" and a disabled one "False". objControl is cast and used only for the three
        ''' composite keys, which build their string with the child's CreateValueList.
        ''' </summary>
        Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting, _
                                              ByVal enmType As CConst.TypeAdminSetting, _
                                              ByVal objControl As Control) As String
            Dim retValue As String = ""
            ' A Nothing objOriginalDeviceAdminSetting or NetworkSetting throws here. A Nothing
            ' Snmp throws only at the first case that reads a member from it.
            Dim objSnmp As DataObject.Device.AdminSetting.Network.CSnmp = objOriginalDeviceAdminSetting.NetworkSetting.Snmp
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlSnmpEnable
                    retValue = objSnmp.IsEnable.ToString()

                Case CConst.TypeAdminSetting.ctlSnmpV1V2
                    retValue = objSnmp.IsEnableSnmpV1V2.ToString()

                Case CConst.TypeAdminSetting.ctlSnmpV3
                    retValue = objSnmp.IsEnableSnmpV3.ToString()

                Case CConst.TypeAdminSetting.ctlSnmpV1
                    retValue = objSnmp.IsEnableSnmpV1.ToString()

                Case CConst.TypeAdminSetting.ctlSnmpUdpPortNo
                    ' The port is assigned directly rather than through ToString, which relies on
                    ' UdpPortNo already being a string or converting implicitly to one.
                    retValue = objSnmp.UdpPortNo

                Case CConst.TypeAdminSetting.ctlSnmpWriteCommunityPermission
                    retValue = objSnmp.IsWriteCommunityPermission.ToString()

                Case CConst.TypeAdminSetting.ctlSnmpReadCommunityName
                    ' The community list is read by position: entry 0 is taken as the read
                    ' community and entry 1 as the write community. The list therefore needs at
                    ' least two entries in that order for both keys to work.
                    retValue = objSnmp.CommunityList.Item(0).CommunityName

                Case CConst.TypeAdminSetting.ctlSnmpWriteCommunityName
                    retValue = objSnmp.CommunityList.Item(1).CommunityName

                Case CConst.TypeAdminSetting.ctlSnmpContextName
                    retValue = objSnmp.ContextName

                Case CConst.TypeAdminSetting.ctlSnmpDiscoveryUser
                    ' Combines the discovery enable flag with the UserName of the UserList entry
                    ' whose access type is "Discovery". If that lookup returns Nothing, reading
                    ' UserName throws.
                    retValue = GetControlType(objControl).ctlSnmpDiscoveryUser.CreateValueList(objSnmp.IsEnableDiscoveryUser, _
                                                                                               objSnmp.UserList.GetItemByAccessType("Discovery").UserName)
                Case CConst.TypeAdminSetting.ctlSnmpDiscoveryUserName

                Case CConst.TypeAdminSetting.ctlSnmpReadUserSecurityLevel

                Case CConst.TypeAdminSetting.ctlSnmpReadUserName
                    ' Looks up the "ReadOnly" user once for each field and passes six arguments in
                    ' this order: security level, user name, auth flag, auth password, privacy
                    ' flag and privacy password. CreateValueList then packs these into the single
                    ' string this key returns.
                    retValue = GetControlType(objControl).ctlSnmpReadUserName.CreateValueList(objSnmp.ReadUserSecurityLevel, _
                                                                                              objSnmp.UserList.GetItemByAccessType("ReadOnly").UserName, _
                                                                                              objSnmp.UserList.GetItemByAccessType("ReadOnly").IsEnableAuthPassword, _
                                                                                              objSnmp.UserList.GetItemByAccessType("ReadOnly").AuthPassword, _
                                                                                              objSnmp.UserList.GetItemByAccessType("ReadOnly").IsEnablePrivacyPassword, _
                                                                                              objSnmp.UserList.GetItemByAccessType("ReadOnly").PrivacyPassword)
                Case CConst.TypeAdminSetting.ctlSnmpReadAuthPassword

                Case CConst.TypeAdminSetting.ctlSnmpReadPrivacyPassword

                Case CConst.TypeAdminSetting.ctlSnmpWriteUserSecurityLevel

                Case CConst.TypeAdminSetting.ctlSnmpWriteUserName
                    ' Uses the same six-argument order as the read case, filled from
                    ' WriteUserSecurityLevel and the UserList entry with access type "ReadWrite".
                    retValue = GetControlType(objControl).ctlSnmpReadUserName.CreateValueList(objSnmp.WriteUserSecurityLevel, _
                                                                                              objSnmp.UserList.GetItemByAccessType("ReadWrite").UserName, _
                                                                                              objSnmp.UserList.GetItemByAccessType("ReadWrite").IsEnableAuthPassword, _
                                                                                              objSnmp.UserList.GetItemByAccessType("ReadWrite").AuthPassword, _
                                                                                              objSnmp.UserList.GetItemByAccessType("ReadWrite").IsEnablePrivacyPassword, _
                                                                                              objSnmp.UserList.GetItemByAccessType("ReadWrite").PrivacyPassword)
                Case CConst.TypeAdminSetting.ctlSnmpWriteAuthPassword

                Case CConst.TypeAdminSetting.ctlSnmpWritePrivacyPassword

            End Select

            ' Clearing the local variable releases only this method's reference to the Snmp
            ' object.
            objSnmp = Nothing
            Return retValue
        End Function


        ''' <summary>
        ''' Makes the child chosen by enmType visible by setting Visible to True. It never hides a
        ''' control, so a caller that wants one child shown alone must hide the others itself. Keys
        ''' without a child of their own change nothing.
        ''' </summary>
        Public Shared Sub VisibleTargetPanel(ByVal objControl As Control, _
                                             ByVal enmType As CConst.TypeAdminSetting)
            Dim ctlMfpSnmpSetting As MfpSnmpSetting = GetControlType(objControl)

            Select Case enmType
                Case CConst.TypeAdminSetting.ctlSnmpEnable
                    ctlMfpSnmpSetting.ctlSnmpEnable.Visible = True

                Case CConst.TypeAdminSetting.ctlSnmpV1V2
                    ctlMfpSnmpSetting.ctlSnmpV1V2.Visible = True

                Case CConst.TypeAdminSetting.ctlSnmpV3
                    ctlMfpSnmpSetting.ctlSnmpV3.Visible = True

                Case CConst.TypeAdminSetting.ctlSnmpV1
                    ctlMfpSnmpSetting.ctlSnmpV1.Visible = True

                Case CConst.TypeAdminSetting.ctlSnmpUdpPortNo
                    ctlMfpSnmpSetting.ctlSnmpUdpPortNo.Visible = True

                Case CConst.TypeAdminSetting.ctlSnmpWriteCommunityPermission
                    ctlMfpSnmpSetting.ctlSnmpWriteCommunityPermission.Visible = True

                Case CConst.TypeAdminSetting.ctlSnmpReadCommunityName
                    ctlMfpSnmpSetting.ctlSnmpReadCommunityName.Visible = True

                Case CConst.TypeAdminSetting.ctlSnmpWriteCommunityName
                    ctlMfpSnmpSetting.ctlSnmpWriteCommunityName.Visible = True

                Case CConst.TypeAdminSetting.ctlSnmpContextName
                    ctlMfpSnmpSetting.ctlSnmpContextName.Visible = True

                Case CConst.TypeAdminSetting.ctlSnmpDiscoveryUser
                    ctlMfpSnmpSetting.ctlSnmpDiscoveryUser.Visible = True

                Case CConst.TypeAdminSetting.ctlSnmpDiscoveryUserName

                Case CConst.TypeAdminSetting.ctlSnmpReadUserSecurityLevel

                Case CConst.TypeAdminSetting.ctlSnmpReadUserName
                    ctlMfpSnmpSetting.ctlSnmpReadUserName.Visible = True

                Case CConst.TypeAdminSetting.ctlSnmpReadAuthPassword

                Case CConst.TypeAdminSetting.ctlSnmpReadPrivacyPassword

                Case CConst.TypeAdminSetting.ctlSnmpWriteUserSecurityLevel

                Case CConst.TypeAdminSetting.ctlSnmpWriteUserName
                    ctlMfpSnmpSetting.ctlSnmpWriteUserName.Visible = True
                Case CConst.TypeAdminSetting.ctlSnmpWriteAuthPassword

                Case CConst.TypeAdminSetting.ctlSnmpWritePrivacyPassword

            End Select

            ' Clears only the local reference; the visibility change above stays in effect.
            ctlMfpSnmpSetting = Nothing
        End Sub

#End Region

        ''' <summary>
        ''' Casts the panel and forwards to its own GUIToObject, which writes the panel's entries
        ''' into objDeviceAdminSetting; the write itself happens in the panel, not here.
        ''' </summary>
        Public Shared Sub GUIToObject(ByVal objControl As Control, ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)
            GetControlType(objControl).GUIToObject(objDeviceAdminSetting)
        End Sub

        '-----------------------------------------------------------------------
        ' <summary>
        '     Init control. </summary>
        '-----------------------------------------------------------------------
        Public Shared Sub InitControl(ByVal objControl As Control, ByVal objParameterInfo As CParameterInfo)

            ' Sets up every child once, and all children share the panel's ToolTip1 and the same
            ' objParameterInfo.
            Dim ctlMfpSnmpSetting As MfpSnmpSetting

            ctlMfpSnmpSetting = GetControlType(objControl)
            ' The five on/off children (SNMP, v1/v2, v3, v1 and write permission) get OnMessage
            ' and OffMessage as state labels and no define item. The port and name fields get
            ' their define item from GetDefineItem plus an input type: PortNumber for the port and
            ' AlphabetAndNumeric for the names. The discovery child receives the define item of
            ' ctlSnmpDiscoveryUserName, not ctlSnmpDiscoveryUser, plus the caption from resource
            ' key "ColumnName_SnmpDiscoveryUserName". Each v3 user child gets four define items,
            ' its own security-level item list and an access type.
            With ctlMfpSnmpSetting
                ' Snmp enable/disable
                .ctlSnmpEnable.InitControl(objParameterInfo.OnMessage, _
                                           objParameterInfo.OffMessage, _
                                           .ToolTip1, _
                                           objParameterInfo, _
                                           True)
                ' Snmp v1/v2 enable/disable
                .ctlSnmpV1V2.InitControl(objParameterInfo.OnMessage, _
                                           objParameterInfo.OffMessage, _
                                           .ToolTip1, _
                                           objParameterInfo, _
                                           True)
                ' Snmp v3 enable/disable
                .ctlSnmpV3.InitControl(objParameterInfo.OnMessage, _
                                           objParameterInfo.OffMessage, _
                                           .ToolTip1, _
                                           objParameterInfo, _
                                           True)
                ' Snmp v1 enable/disable
                .ctlSnmpV1.InitControl(objParameterInfo.OnMessage, _
                                           objParameterInfo.OffMessage, _
                                           .ToolTip1, _
                                           objParameterInfo, _
                                           True)

                ' Snmp udp port no
                .ctlSnmpUdpPortNo.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlSnmpUdpPortNo), _
                                                UserComponent.PsaInputText.ControlType.PortNumber, _
                                                .ToolTip1, _
                                                objParameterInfo, _
                                                False, _
                                                True)


                ' Snmp Write community permission enable/disable
                .ctlSnmpWriteCommunityPermission.InitControl(objParameterInfo.OnMessage, _
                                                       objParameterInfo.OffMessage, _
                                                       .ToolTip1, _
                                                       objParameterInfo, _
                                                       True)

                ' Snmp read community name
                .ctlSnmpReadCommunityName.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlSnmpReadCommunityName), _
                                                UserComponent.PsaInputText.ControlType.AlphabetAndNumeric, _
                                                .ToolTip1, _
                                                objParameterInfo, _
                                                False, _
                                                True)
                ' Snmp write community name
                .ctlSnmpWriteCommunityName.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlSnmpWriteCommunityName), _
                                                UserComponent.PsaInputText.ControlType.AlphabetAndNumeric, _
                                                .ToolTip1, _
                                                objParameterInfo, _
                                                False, _
                                                True)
                ' Snmp context name
                .ctlSnmpContextName.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlSnmpContextName), _
                                                UserComponent.PsaInputText.ControlType.AlphabetAndNumeric, _
                                                .ToolTip1, _
                                                objParameterInfo, _
                                                False, _
                                                True)
                ' Snmp discovery user check/text
                .ctlSnmpDiscoveryUser.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlSnmpDiscoveryUserName), _
                                                  UserComponent.PsaInputText.ControlType.AlphabetAndNumeric, _
                                                  .ToolTip1, _
                                                  objParameterInfo, _
                                                  objParameterInfo.OnMessage, _
                                                  objParameterInfo.OffMessage, _
                                                  Library.CResource.GetResource("ColumnName_SnmpDiscoveryUserName", "", ""), _
                                                  True, False, True)

                ' Snmp read name - password v3
                .ctlSnmpReadUserName.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlSnmpReadUserName), _
                                             GetDefineItem(CConst.TypeAdminSetting.ctlSnmpReadAuthPassword), _
                                             GetDefineItem(CConst.TypeAdminSetting.ctlSnmpReadPrivacyPassword), _
                                             GetDefineItem(CConst.TypeAdminSetting.ctlSnmpReadUserSecurityLevel), _
                                             Utility.CAdmin.GetSnmpReadUserSecurityLevelItemList, _
                                             .ToolTip1, _
                                             objParameterInfo, _
                                             UCtlAdminNamePasswordV3.AccessType.AccessRead, _
                                             True)

                ' Snmp Write name - password v3
                .ctlSnmpWriteUserName.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlSnmpWriteUserName), _
                                             GetDefineItem(CConst.TypeAdminSetting.ctlSnmpWriteAuthPassword), _
                                             GetDefineItem(CConst.TypeAdminSetting.ctlSnmpWritePrivacyPassword), _
                                             GetDefineItem(CConst.TypeAdminSetting.ctlSnmpWriteUserSecurityLevel), _
                                             Utility.CAdmin.GetSnmpWriteUserSecurityLevelItemList, _
                                             .ToolTip1, _
                                             objParameterInfo, _
                                              UCtlAdminNamePasswordV3.AccessType.AccessWrite, _
                                             True)
            End With

            ' Drops the local reference once all children are set up; the children keep their
            ' configuration.
            ctlMfpSnmpSetting = Nothing
        End Sub


        ''' <summary>
        ''' Returns the define item for a key from the Snmp section in
        ''' Define.Validater.DefDeviceInfoDetail_Snmp. Several keys share one item: both community
        ''' names map to CommunityList.Community.CommunityName, and the discovery, read and write
        ''' user names all map to UserList.User.UserName. Likewise, the read and write auth
        ''' passwords share User.AuthPassword, and both privacy passwords share
        ''' User.PrivacyPassword. A change to one of these shared items therefore affects every key
        ''' that maps to it.
        ''' </summary>
        Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As Define.Objects.Defines.Parameter.CDefineItem
            Dim objSnmp As DeviceInfoDetail.CSnmp = Define.Validater.DefDeviceInfoDetail_Snmp
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlSnmpEnable
                    Return objSnmp.Enable

                Case CConst.TypeAdminSetting.ctlSnmpV1V2
                    Return objSnmp.EnableSnmpV1V2

                Case CConst.TypeAdminSetting.ctlSnmpV3
                    Return objSnmp.EnableSnmpV3

                Case CConst.TypeAdminSetting.ctlSnmpV1
                    Return objSnmp.EnableSnmpV1

                Case CConst.TypeAdminSetting.ctlSnmpUdpPortNo
                    Return objSnmp.UdpPortNo

                Case CConst.TypeAdminSetting.ctlSnmpWriteCommunityPermission
                    Return objSnmp.WriteCommunityPermission

                Case CConst.TypeAdminSetting.ctlSnmpReadCommunityName
                    ' The read and write community names share this one define item, so
                    ' InitControl gives both fields the same settings.
                    Return objSnmp.CommunityList.Community.CommunityName

                Case CConst.TypeAdminSetting.ctlSnmpWriteCommunityName
                    Return objSnmp.CommunityList.Community.CommunityName

                Case CConst.TypeAdminSetting.ctlSnmpContextName
                    Return objSnmp.ContextName

                Case CConst.TypeAdminSetting.ctlSnmpDiscoveryUser
                    Return objSnmp.EnableDiscoveryUser

                Case CConst.TypeAdminSetting.ctlSnmpDiscoveryUserName
                    Return objSnmp.UserList.User.UserName

                Case CConst.TypeAdminSetting.ctlSnmpReadUserSecurityLevel
                    Return objSnmp.ReadUserSecurityLevel

                Case CConst.TypeAdminSetting.ctlSnmpReadUserName
                    ' The read, write and discovery user names all resolve to this same UserName
                    ' item.
                    Return objSnmp.UserList.User.UserName
                Case CConst.TypeAdminSetting.ctlSnmpReadAuthPassword
                    Return objSnmp.UserList.User.AuthPassword
                Case CConst.TypeAdminSetting.ctlSnmpReadPrivacyPassword
                    Return objSnmp.UserList.User.PrivacyPassword

                Case CConst.TypeAdminSetting.ctlSnmpWriteUserSecurityLevel
                    Return objSnmp.WriteUserSecurityLevel

                Case CConst.TypeAdminSetting.ctlSnmpWriteUserName
                    Return objSnmp.UserList.User.UserName
                Case CConst.TypeAdminSetting.ctlSnmpWriteAuthPassword
                    Return objSnmp.UserList.User.AuthPassword
                Case CConst.TypeAdminSetting.ctlSnmpWritePrivacyPassword
                    Return objSnmp.UserList.User.PrivacyPassword

            End Select

            ' Reached only for keys outside the SNMP set, which then get Nothing as their define
            ' item.
            objSnmp = Nothing
            Return Nothing
        End Function
    End Class

End Namespace
