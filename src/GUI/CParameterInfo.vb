Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl

Namespace GUI
    ''' <summary>
    ''' Holds the state for one device window: the localized labels, the tree item tables, the
    ''' edited and error state of each tree item, and the list column layouts. The labels are read
    ''' from resources once, in the constructor.
    ''' </summary>
    Public Class CParameterInfo

#Region " Variable "
        ''' <summary>
        ''' Three parallel arrays, all indexed by the TreeItem constants: the label text, the item
        ''' type, and the tree node.
        ''' </summary>
        Public FunctionStringArray As String()
        ''' <summary>
        ''' Built once by CreateParameter and never resized. Its upper bound, 46, sets the size of
        ''' FunctionStringArray, FunctionNodeArray and the per-update flag array in UpdateAdminTree.
        ''' NodeToIndex searches it to turn a node's Tag back into a position, so each type should
        ''' appear in it only once.
        ''' </summary>
        Public FunctionValueArray As CGsLpPh20PluginTypes.FunctionTreeNodeType()
        ''' <summary>
        ''' This class never fills these slots; nodes are assigned through this public field.
        ''' SetNodeText, the ancestor walk in UpdateAdminTree and the admin root lookup read each
        ''' stored node's Parent, Tag, NodeFont and Text, so a stored node's Tag must hold its own
        ''' FunctionTreeNodeType for NodeToIndex to find it again.
        ''' </summary>
        Public FunctionNodeArray As TreeNode()
#End Region

#Region "Enumration"
        ''' <summary>
        ''' Read only by GetSendModeName, and only for the "None" send mode, where a speed dial and
        ''' a program key get different labels. Every other send mode ignores it.
        ''' </summary>
        Public Enum AbbrType
            SpeedDial
            ProgramKey
        End Enum

        ''' <summary>
        ''' Begins with a backslash, so appending it to a folder path that has no trailing separator
        ''' gives a full file path without adding one.
        ''' </summary>
        Public Const HELP_FILE_NAME As String = "\AdminToolHelp.chm"

        ''' <summary>
        ''' Index of each item in FunctionValueArray, FunctionStringArray, FunctionNodeArray and the
        ''' AbstractMfpView array. The values must run from 0 without gaps and in the same order as
        ''' the list in CreateParameter, because NodeToIndex and every tree lookup go by position.
        ''' </summary>
        Public Const TreeItem_DeviceInfo As Integer = 0
        ''' <summary>
        ''' Items 0 to 2 form the device information group. They have slots in the edited and error
        ''' arrays, but no check in UpdateTree sets those slots, so they never change the write
        ''' button.
        ''' </summary>
        Public Const TreeItem_SystemInfo As Integer = 1
        Public Const TreeItem_CounterInfo As Integer = 2

        ''' <summary>
        ''' Items 3 to 5 form the auth group. IsAuthSettingError and IsAuthSettingEdited combine
        ''' exactly these three slots, and UpdateAuthTree styles item 3 from that combined result.
        ''' </summary>
        Public Const TreeItem_AuthSetting As Integer = 3
        Public Const TreeItem_TrackSetting As Integer = 4
        Public Const TreeItem_UserSetting As Integer = 5
        ''' <summary>
        ''' Item 6 is the address root. Its own edited and error slots are never set or read.
        ''' IsAddressSettingError and IsAddressSettingEdited combine only items 7 to 12, and
        ''' UpdateAddressTree styles this item from that result.
        ''' </summary>
        Public Const TreeItem_AddressInfo As Integer = 6
        Public Const TreeItem_AddressSetting As Integer = 7
        Public Const TreeItem_GroupSetting As Integer = 8
        Public Const TreeItem_ProgramKeySetting As Integer = 9
        Public Const TreeItem_TitleSetting As Integer = 10
        Public Const TreeItem_TextSetting As Integer = 11
        Public Const TreeItem_PrefixSetting As Integer = 12

        ''' <summary>
        ''' Item 13 is the last index below TreeItem_AdminSetting, so it is the last item with a
        ''' slot in myIsErrorNode and myIsEditedNode. No check in UpdateTree sets those slots for
        ''' it.
        ''' </summary>
        Public Const TreeItem_BoxInfo As Integer = 13

        ''' <summary>
        ''' TreeItem_AdminSetting also sets the size of myIsErrorNode and myIsEditedNode, which
        ''' cover items 0 to 13. Items from here on keep their state as edit flags in
        ''' UpdateAdminTree instead. Any item that uses those two arrays needs an index below this
        ''' one.
        ''' </summary>
        Public Const TreeItem_AdminSetting As Integer = 14
        ''' <summary>
        ''' Items 15 to 46 are admin items. UpdateAdminNode picks each one by the
        ''' FunctionTreeNodeType stored at its position, not by this number. The value therefore
        ''' only has to match its position in the CreateParameter list.
        ''' </summary>
        Public Const TreeItem_OnLineSupport As Integer = 15
        ''' <summary>
        ''' The numbering says nothing about which item sits under which in the tree.
        ''' UpdateAdminTree finds ancestors only through each node's Parent property and maps them
        ''' back with NodeToIndex.
        ''' </summary>
        Public Const TreeItem_Scan As Integer = 16
        Public Const TreeItem_FaxRoot As Integer = 17
        Public Const TreeItem_FaxMultiLine As Integer = 18
        Public Const TreeItem_SecurityRoot As Integer = 19
        Public Const TreeItem_PowerManageRoot As Integer = 20
        Public Const TreeItem_SleepSetting As Integer = 21
        Public Const TreeItem_WeeklySetting As Integer = 22
        Public Const TreeItem_OperatingDaySetting As Integer = 23
        Public Const TreeItem_NetworkRoot As Integer = 24
        Public Const TreeItem_Dns As Integer = 25
        Public Const TreeItem_Raw As Integer = 26
        Public Const TreeItem_IpFilterRoot As Integer = 27
        Public Const TreeItem_IpFilterAdmission As Integer = 28
        Public Const TreeItem_IpFilterRejection As Integer = 29
        Public Const TreeItem_NetWare As Integer = 30
        Public Const TreeItem_Ipp As Integer = 31
        Public Const TreeItem_Ftp As Integer = 32
        Public Const TreeItem_Snmp As Integer = 33
        Public Const TreeItem_Smb As Integer = 34
        Public Const TreeItem_AppleTalk As Integer = 35
        Public Const TreeItem_Bonjour As Integer = 36
        Public Const TreeItem_Ldap As Integer = 37
        ''' <summary>
        ''' The five server items, 38 to 42, each keep their own slot in the view array and in the
        ''' flag array. Each open server view is therefore reviewed on its own, and each closed one
        ''' is looked up in the error list by its own type.
        ''' </summary>
        Public Const TreeItem_LdapServer1 As Integer = 38
        Public Const TreeItem_LdapServer2 As Integer = 39
        Public Const TreeItem_LdapServer3 As Integer = 40
        Public Const TreeItem_LdapServer4 As Integer = 41
        Public Const TreeItem_LdapServer5 As Integer = 42
        Public Const TreeItem_EMailSmtp As Integer = 43
        Public Const TreeItem_EMailPop As Integer = 44
        Public Const TreeItem_TcpSocket As Integer = 45
        ''' <summary>
        ''' Last index, 46. FunctionValueArray has 47 entries to match. A new item after this one
        ''' needs a new constant with value 47, a new entry at the end of the CreateParameter list
        ''' and its own label line.
        ''' </summary>
        Public Const TreeItem_TimeCompensation As Integer = 46

        ''' <summary>
        ''' Used as a case label in GetSearchKey, where the code "NoSetting" selects the last search
        ''' key label.
        ''' </summary>
        Public Const NO_SETTING As String = "NoSetting"

        ''' <summary>
        ''' Pixels held back for the vertical scrollbar in ChangeListViewSize.
        ''' </summary>
        Private Const SCROLLBAR_WIDTH As Integer = 22

        Public Enum DataExistStatus
            ExistEntryData
            NoEntryData
        End Enum

        Public Enum DataEmptyStatus
            Normal
            LimitOver
        End Enum
#End Region

        ''' <summary>
        ''' _DeviceInfo is used only to build the list columns and is not kept.
        ''' </summary>
        Sub New(ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo,
                ByVal _MessageBoxTitle As String,
                ByVal _DataFolderPath As String, ByVal _HelpFolderPath As String,
                ByVal _DeviceInfo As DataObject.CDevice)

            ' Kept only for UpdateTree, which reads its load configuration list for the Admin
            ' function to decide whether the admin part of the tree is worked out at all.
            myDeviceManagementInfo = _DeviceManagementInfo
            ' These three values are stored once and handed back unchanged by the read-only
            ' properties below. Nothing in this class changes them after construction.
            myMessageBoxTitle = _MessageBoxTitle
            myDataFolderPath = _DataFolderPath
            myHelpFolderPath = _HelpFolderPath

            ' Runs first so the tree tables exist before anything else.
            Call CreateParameter()

            ' The fixed sizes of these label arrays, declared with the fields, limit the indices
            ' used here and in the Get methods.
            myEditModeString(0) = Library.CResource.GetResource("EditMode_Add", "", "")
            myEditModeString(1) = Library.CResource.GetResource("EditMode_Delete", "", "")
            myEditModeString(2) = Library.CResource.GetResource("EditMode_Update", "", "")
            myEditModeString(3) = Library.CResource.GetResource("EditMode_Unregistered", "", "")
            myEditModeString(4) = Library.CResource.GetResource("EditMode_Registered", "", "")
            myEditModeString(5) = Library.CResource.GetResource("EditMode_Error", "", "")
            myEditModeString(6) = Library.CResource.GetResource("EditMode_Duplicate", "", "")

            ' Eleven send mode labels, 0 to 10. Slots 1 to 9 map one to one to mode strings in
            ' GetSendModeName. Slots 0 and 10 are both reached only through the "None" mode,
            ' depending on the abbreviation type and the entry flag.
            mySendModeString(0) = Library.CResource.GetResource("SendMode_None", "", "")
            mySendModeString(1) = Library.CResource.GetResource("SendMode_Email", "", "")
            mySendModeString(2) = Library.CResource.GetResource("SendMode_Smb", "", "")
            mySendModeString(3) = Library.CResource.GetResource("SendMode_Box", "", "")
            mySendModeString(4) = Library.CResource.GetResource("SendMode_Ifax", "", "")
            mySendModeString(5) = Library.CResource.GetResource("SendMode_Fax", "", "")
            mySendModeString(6) = Library.CResource.GetResource("SendMode_Abbr", "", "")
            mySendModeString(7) = Library.CResource.GetResource("SendMode_GroupAbbr", "", "")
            mySendModeString(8) = Library.CResource.GetResource("SendMode_UniversalSend", "", "")
            mySendModeString(9) = Library.CResource.GetResource("SendMode_Ftp", "", "")
            ' This label has no mode string of its own. GetSendModeName returns it for a speed
            ' dial with mode "None" and for a program key with mode "None" and no entry.
            mySendModeString(10) = Library.CResource.GetResource("SendMode_NoRegistered", "", "")

            ' Filled in the order Scan, Fax, DoNotCare, which is the slot order GetSendGroupName
            ' uses for those group strings.
            mySendGroupString(0) = Library.CResource.GetResource("SendGroup_Scan", "", "")
            mySendGroupString(1) = Library.CResource.GetResource("SendGroup_Fax", "", "")
            mySendGroupString(2) = Library.CResource.GetResource("SendGroup_DoNotCare", "", "")

            ' Twenty-one search key labels, 0 to 20, filled in the slot order GetSearchKey uses
            ' for its codes. The last slot is the one chosen by the NO_SETTING code.
            mySearchKey(0) = Library.CResource.GetResource("SearchKey_Aa", "", "")
            mySearchKey(1) = Library.CResource.GetResource("SearchKey_Ka", "", "")
            mySearchKey(2) = Library.CResource.GetResource("SearchKey_Sa", "", "")
            mySearchKey(3) = Library.CResource.GetResource("SearchKey_Ta", "", "")
            mySearchKey(4) = Library.CResource.GetResource("SearchKey_Na", "", "")
            mySearchKey(5) = Library.CResource.GetResource("SearchKey_Ha", "", "")
            mySearchKey(6) = Library.CResource.GetResource("SearchKey_Ma", "", "")
            mySearchKey(7) = Library.CResource.GetResource("SearchKey_Ya", "", "")
            mySearchKey(8) = Library.CResource.GetResource("SearchKey_RaWa", "", "")
            mySearchKey(9) = Library.CResource.GetResource("SearchKey_Ascii", "", "")
            mySearchKey(10) = Library.CResource.GetResource("SearchKey_Abc", "", "")
            mySearchKey(11) = Library.CResource.GetResource("SearchKey_Def", "", "")
            mySearchKey(12) = Library.CResource.GetResource("SearchKey_Ghi", "", "")
            mySearchKey(13) = Library.CResource.GetResource("SearchKey_Jkl", "", "")
            mySearchKey(14) = Library.CResource.GetResource("SearchKey_Mno", "", "")
            mySearchKey(15) = Library.CResource.GetResource("SearchKey_Prqs", "", "")
            mySearchKey(16) = Library.CResource.GetResource("SearchKey_Tuv", "", "")
            mySearchKey(17) = Library.CResource.GetResource("SearchKey_Wxyz", "", "")
            mySearchKey(18) = Library.CResource.GetResource("SearchKey_Other", "", "")
            mySearchKey(19) = Library.CResource.GetResource("SearchKey_JpOther", "", "")
            mySearchKey(20) = Library.CResource.GetResource("SearchKey_NoSetting", "", "")

            ' GetWellUse returns this label for True and an empty string for False, so no off
            ' label is loaded for it.
            myWellUse = Library.CResource.GetResource("WellUseON", "", "")

            ' Two pairs of labels exposed as read-only properties: Enabled and Disabled, and a
            ' separate On and Off pair that comes from the Enable and Disable resource keys.
            myEnabledMessage = Library.CResource.GetResource("Enabled", "", "")
            myDisabledMessage = Library.CResource.GetResource("Disabled", "", "")
            myOnMessage = Library.CResource.GetResource("Enable", "", "")
            myOffMessage = Library.CResource.GetResource("Disable", "", "")

            ' The print, function and send labels from here on are the parts that
            ' GetTrackPrintEnabled and GetUserPrintEnabled join into one comma-separated list.
            myBwPrint = Library.CResource.GetResource("EnableBwPrint", "", "")
            myColorPrint = Library.CResource.GetResource("EnableColorPrint", "", "")

            myEnableCopy = Library.CResource.GetResource("EnableCopy", "", "")
            myEnableScan = Library.CResource.GetResource("EnableScan", "", "")
            myEnableFaxSend = Library.CResource.GetResource("EnableFaxSend", "", "")
            myEnableBox = Library.CResource.GetResource("EnableBox", "", "")
            myEnablePrint = Library.CResource.GetResource("EnablePrint", "", "")
            myEnablePrintSend = Library.CResource.GetResource("EnablePrintSend", "", "")

            myColorSend = Library.CResource.GetResource("EnableColorSend", "", "")

            ' Used by GetLimitManage, where each label is followed by a colon and the limit
            ' number, for example the total label, ":" and 500.
            myTotalLimit = Library.CResource.GetResource("TotalLimit", "", "")
            myBwLimit = Library.CResource.GetResource("BwLimit", "", "")
            myColorLimit = Library.CResource.GetResource("ColorLimit", "", "")

            ' The all-enabled label replaces the whole list in both print-enabled getters. The
            ' no-limit label is what GetCounterLimit puts after the slash when the limit is off.
            myAllEnabled = Library.CResource.GetResource("All_Enabled", "", "")
            myNoLimitSetting = Library.CResource.GetResource("No_Limit_Setting", "", "")

            myFunctionEnabled = Library.CResource.GetResource("FunctionEnabled", "", "")

            ' Returned by GetNoSettingMessage. It comes from a different resource key than the
            ' search key no-setting label in slot 20 of mySearchKey.
            myNoSetting = Library.CResource.GetResource("No_Setting", "", "")

            ' Exposed through ManageOnMessage and ManageOffMessage. Nothing in this class chooses
            ' between the two.
            myManageOn = Library.CResource.GetResource("ManageOn", "", "")
            myManageOff = Library.CResource.GetResource("ManageOff", "", "")

            ' Exposed through the MsgFunc properties. The on, off and auto labels and the setting
            ' and no-setting labels are handed out as they are, with no choice made here.
            myFunctionOn = Library.CResource.GetResource("Function_On", "", "")
            myFunctionOff = Library.CResource.GetResource("Function_Off", "", "")

            myFunctionAuto = Library.CResource.GetResource("Function_Auto", "", "")
            myFunctionSetting = Library.CResource.GetResource("Function_Setting", "", "")
            myFunctionNoSetting = Library.CResource.GetResource("Function_NoSetting", "", "")

            ' Exposed through ConnectEnabledMessage and ConnectDisabledMessage.
            myConnectEnabled = Library.CResource.GetResource("ConnectEnabled", "", "")
            myConnectDisabled = Library.CResource.GetResource("ConnectDisabled", "", "")

            ' Uses the same resource keys as the Error and Update edit mode labels. These are the
            ' suffixes SetNodeText adds to tree labels.
            myErrorResource = Library.CResource.GetResource("EditMode_Error", "", "")
            myEditedResource = Library.CResource.GetResource("EditMode_Update", "", "")

            ' Exposed through DoUseMessage and DoNotUseMessage.
            myDoUseMessage = Library.CResource.GetResource("DoUse", "", "")
            myDoNotUseMessage = Library.CResource.GetResource("DoNotUse", "", "")

            ' Exposed through PasswordEnableMessage and PasswordDisableMessage.
            myEnablePassword = Library.CResource.GetResource("EnablePassword", "", "")
            myDisablePassword = Library.CResource.GetResource("DisablePassword", "", "")

            ' GetBoxAttribute returns the third label for any attribute that is neither "Public"
            ' nor "Private".
            myBoxAttributePublic = Library.CResource.GetResource("BoxAttribute_Public", "", "")
            myBoxAttributePrivate = Library.CResource.GetResource("BoxAttribute_Private", "", "")
            myBoxAttributePrivateAndPublic = Library.CResource.GetResource("BoxAttribute_PrivateAndPublic", "", "")

            ' GetBoxType maps "User", "Relay" and "BulletinBoard" to these three labels and gives
            ' an empty string for anything else.
            myBoxTypeUser = Library.CResource.GetResource("BoxType_User", "", "")
            myBoxTypeRelay = Library.CResource.GetResource("BoxType_Relay", "", "")
            myBoxTypeBulletinBoard = Library.CResource.GetResource("BoxType_BulletinBoard", "", "")

            ' GetBookCopyTypeName maps the four type strings Book, Divide, FrontCover and
            ' FrontRearCover to these labels.
            myBookCopyTypeNameBook = Library.CResource.GetResource("BookCopyType_Book", "", "")
            myBookCopyTypeNameDivide = Library.CResource.GetResource("BookCopyType_Divide", "", "")
            myBookCopyTypeNameFront = Library.CResource.GetResource("BookCopyType_FrontCover", "", "")
            myBookCopyTypeNameFrontRear = Library.CResource.GetResource("BookCopyType_FrontRearCover", "", "")

            ' Read by GetBookCopyBindName. The page copy pair on the next lines comes from
            ' separate resource keys and is read by GetPageCopyBindName.
            myBookCopyBindNameRight = Library.CResource.GetResource("BookCopyBind_Right", "", "")
            myBookCopyBindNameLeft = Library.CResource.GetResource("BookCopyBind_Left", "", "")

            ' Read only by GetPageCopyBindName.
            myPageCopyBindNameRight = Library.CResource.GetResource("PageCopyBind_Right", "", "")
            myPageCopyBindNameLeft = Library.CResource.GetResource("PageCopyBind_Left", "", "")

            myBindDirectionNameTop = Library.CResource.GetResource("Bind_Top", "", "")
            myBindDirectionNameRight = Library.CResource.GetResource("Bind_Right", "", "")
            myBindDirectionNameLeft = Library.CResource.GetResource("Bind_Left", "", "")
            myBindDirectionNameTopBottom = Library.CResource.GetResource("Bind_TopBottom", "", "")
            myBindDirectionNameLeftRight = Library.CResource.GetResource("Bind_LeftRight", "", "")

            ' Used by GetOrientationName, one label per side with no send group rule. The bind
            ' direction labels above are a separate set.
            myDirectionNameTop = Library.CResource.GetResource("Direction_Top", "", "")
            myDirectionNameRight = Library.CResource.GetResource("Direction_Right", "", "")
            myDirectionNameLeft = Library.CResource.GetResource("Direction_Left", "", "")
            myDirectionNameBottom = Library.CResource.GetResource("Direction_Bottom", "", "")

            ' Returned by GetPageFormatSettingName for the strings "PerPage" and "AllPage".
            myPerPage = Library.CResource.GetResource("OUTPUT_PAGE_MODE_PERPAGE", "", "")
            myAllPage = Library.CResource.GetResource("OUTPUT_PAGE_MODE_ALLPAGE", "", "")

            ' GetDuplexName chooses among these two and the cover duplex label below from its two
            ' Boolean arguments.
            myBothSide = Library.CResource.GetResource("Duplex_BothSide", "", "")
            myOneSide = Library.CResource.GetResource("Duplex_OneSide", "", "")

            ' The cover duplex label comes from a column name resource key. The two special origin
            ' labels are returned by GetSpecialOriginName for "MixedOrigin" and "None".
            myCoverDuplex = Library.CResource.GetResource("ColumnName_CoverDuplex", "", "")
            mySpecialOriginMixed = Library.CResource.GetResource("SpacialOrigin_MixedOrigin", "", "")
            mySpecialOriginNone = Library.CResource.GetResource("SpacialOrigin_None", "", "")

            ' _DeviceInfo must have authentication data, because the track columns depend on
            ' whether the device uses password-only tracking.
            Call CreateListColumn(_DeviceInfo)

            ' Must exist before UpdateTree, since admin views that are not open take their state
            ' from this list.
            myAdminErrorList = New MdiChild.AdminSetting.Common.ErrorList.CErrorItemCollection

            ' Filled from Sunday to Saturday, so the slot order matches the Weekday call in
            ' GetWeekDayNameByDate, which counts Sunday as the first day.
            myWeekDayName(0) = Library.CResource.GetResource("WeekDay_Sun", "", "")
            myWeekDayName(1) = Library.CResource.GetResource("WeekDay_Mon", "", "")
            myWeekDayName(2) = Library.CResource.GetResource("WeekDay_Tue", "", "")
            myWeekDayName(3) = Library.CResource.GetResource("WeekDay_Wed", "", "")
            myWeekDayName(4) = Library.CResource.GetResource("WeekDay_Thr", "", "")
            myWeekDayName(5) = Library.CResource.GetResource("WeekDay_Fri", "", "")
            myWeekDayName(6) = Library.CResource.GetResource("WeekDay_Sat", "", "")

            ' Returned unchanged by GetStartRunningMessage.
            myStartRunning = Library.CResource.GetResource("StartRunning", "", "")

            ' Both stay False until the first UpdateTree.
            myAdminSettingEdited = False
            myAdminSettingOnError = False

            ' The run setting display starts at the current year and month, with the month from 1
            ' to 12.
            myRunSettingDispYear = DateTime.Today.Year
            myRunSettingDispMonth = DateTime.Today.Month
        End Sub

        ''' <summary>
        ''' Only the constructor calls this. Each call replaces all three arrays, so any nodes
        ''' already stored in FunctionNodeArray would be dropped along with the old array.
        ''' </summary>
        Private Sub CreateParameter()
            ' This order fixes each item's index and must match the TreeItem constants one to one.
            ' Moving an entry without renumbering the constants puts the wrong label on the wrong
            ' node and breaks NodeToIndex.
            Me.FunctionValueArray = New CGsLpPh20PluginTypes.FunctionTreeNodeType() {
                CGsLpPh20PluginTypes.FunctionTreeNodeType.DeviceInfoRootType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.DeviceSystemType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.DeviceCounterType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthRootType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthAccountType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthUserType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressRootType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressSpeedDialType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressGroupType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressProgramType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressTitleType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressTextType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressPrefixSuffixType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.BoxRootType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRootType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOnLineSupportType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminScanType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxRootType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxMultiLineType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSecurityRootType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminPowerManageRootType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSleepSettingType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminWeeklySettingType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOperatingDaySettingType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetworkRootType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminDnsType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRawType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRootType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterAdmissionType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRejectionType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetWareType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIppType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFtpType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSnmpType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSmbType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAppleTalkType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminBonjourType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer1Type,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer2Type,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer3Type,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer4Type,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer5Type,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailSmtpType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailPopType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTcpSocketType,
                CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTimeCompensationType}

            ' Sized from FunctionValueArray, so its 47 entries line up with TreeItem_DeviceInfo
            ' through TreeItem_TimeCompensation. Any entry not assigned below stays Nothing.
            ReDim FunctionStringArray(UBound(FunctionValueArray))
            ' Each label is read with a resource key equal to the constant's own name, so a new
            ' tree item also needs a resource entry with its constant's name.
            FunctionStringArray(TreeItem_DeviceInfo) = Library.CResource.GetResource("TreeItem_DeviceInfo", "", "")
            FunctionStringArray(TreeItem_SystemInfo) = Library.CResource.GetResource("TreeItem_SystemInfo", "", "")
            FunctionStringArray(TreeItem_CounterInfo) = Library.CResource.GetResource("TreeItem_CounterInfo", "", "")
            FunctionStringArray(TreeItem_AuthSetting) = Library.CResource.GetResource("TreeItem_AuthSetting", "", "")
            FunctionStringArray(TreeItem_TrackSetting) = Library.CResource.GetResource("TreeItem_TrackSetting", "", "")
            FunctionStringArray(TreeItem_UserSetting) = Library.CResource.GetResource("TreeItem_UserSetting", "", "")
            FunctionStringArray(TreeItem_AddressInfo) = Library.CResource.GetResource("TreeItem_AddressInfo", "", "")
            FunctionStringArray(TreeItem_AddressSetting) = Library.CResource.GetResource("TreeItem_AddressSetting", "", "")
            FunctionStringArray(TreeItem_GroupSetting) = Library.CResource.GetResource("TreeItem_GroupSetting", "", "")
            FunctionStringArray(TreeItem_ProgramKeySetting) = Library.CResource.GetResource("TreeItem_ProgramKeySetting", "", "")
            FunctionStringArray(TreeItem_TitleSetting) = Library.CResource.GetResource("TreeItem_TitleSetting", "", "")
            FunctionStringArray(TreeItem_TextSetting) = Library.CResource.GetResource("TreeItem_TextSetting", "", "")
            FunctionStringArray(TreeItem_PrefixSetting) = Library.CResource.GetResource("TreeItem_PrefixSetting", "", "")
            FunctionStringArray(TreeItem_BoxInfo) = Library.CResource.GetResource("TreeItem_BoxInfo", "", "")
            FunctionStringArray(TreeItem_AdminSetting) = Library.CResource.GetResource("TreeItem_AdminSetting", "", "")
            FunctionStringArray(TreeItem_OnLineSupport) = Library.CResource.GetResource("TreeItem_OnLineSupport", "", "")
            FunctionStringArray(TreeItem_Scan) = Library.CResource.GetResource("TreeItem_Scan", "", "")
            FunctionStringArray(TreeItem_FaxRoot) = Library.CResource.GetResource("TreeItem_FaxRoot", "", "")
            FunctionStringArray(TreeItem_FaxMultiLine) = Library.CResource.GetResource("TreeItem_FaxMultiLine", "", "")
            FunctionStringArray(TreeItem_SecurityRoot) = Library.CResource.GetResource("TreeItem_SecurityRoot", "", "")
            FunctionStringArray(TreeItem_PowerManageRoot) = Library.CResource.GetResource("TreeItem_PowerManageRoot", "", "")
            FunctionStringArray(TreeItem_SleepSetting) = Library.CResource.GetResource("TreeItem_SleepSetting", "", "")
            FunctionStringArray(TreeItem_WeeklySetting) = Library.CResource.GetResource("TreeItem_WeeklySetting", "", "")
            FunctionStringArray(TreeItem_OperatingDaySetting) = Library.CResource.GetResource("TreeItem_OperatingDaySetting", "", "")
            FunctionStringArray(TreeItem_NetworkRoot) = Library.CResource.GetResource("TreeItem_NetworkRoot", "", "")
            FunctionStringArray(TreeItem_Dns) = Library.CResource.GetResource("TreeItem_Dns", "", "")
            FunctionStringArray(TreeItem_Raw) = Library.CResource.GetResource("TreeItem_Raw", "", "")
            FunctionStringArray(TreeItem_IpFilterRoot) = Library.CResource.GetResource("TreeItem_IpFilterRoot", "", "")
            FunctionStringArray(TreeItem_IpFilterAdmission) = Library.CResource.GetResource("TreeItem_IpFilterAdmission", "", "")
            FunctionStringArray(TreeItem_IpFilterRejection) = Library.CResource.GetResource("TreeItem_IpFilterRejection", "", "")
            FunctionStringArray(TreeItem_NetWare) = Library.CResource.GetResource("TreeItem_NetWare", "", "")
            FunctionStringArray(TreeItem_Ipp) = Library.CResource.GetResource("TreeItem_Ipp", "", "")
            FunctionStringArray(TreeItem_Ftp) = Library.CResource.GetResource("TreeItem_Ftp", "", "")
            FunctionStringArray(TreeItem_Snmp) = Library.CResource.GetResource("TreeItem_Snmp", "", "")
            FunctionStringArray(TreeItem_Smb) = Library.CResource.GetResource("TreeItem_Smb", "", "")
            FunctionStringArray(TreeItem_AppleTalk) = Library.CResource.GetResource("TreeItem_AppleTalk", "", "")
            FunctionStringArray(TreeItem_Bonjour) = Library.CResource.GetResource("TreeItem_Bonjour", "", "")
            FunctionStringArray(TreeItem_Ldap) = Library.CResource.GetResource("TreeItem_Ldap", "", "")
            FunctionStringArray(TreeItem_LdapServer1) = Library.CResource.GetResource("TreeItem_LdapServer1", "", "")
            FunctionStringArray(TreeItem_LdapServer2) = Library.CResource.GetResource("TreeItem_LdapServer2", "", "")
            FunctionStringArray(TreeItem_LdapServer3) = Library.CResource.GetResource("TreeItem_LdapServer3", "", "")
            FunctionStringArray(TreeItem_LdapServer4) = Library.CResource.GetResource("TreeItem_LdapServer4", "", "")
            FunctionStringArray(TreeItem_LdapServer5) = Library.CResource.GetResource("TreeItem_LdapServer5", "", "")
            FunctionStringArray(TreeItem_EMailSmtp) = Library.CResource.GetResource("TreeItem_EMailSmtp", "", "")
            FunctionStringArray(TreeItem_EMailPop) = Library.CResource.GetResource("TreeItem_EMailPop", "", "")
            FunctionStringArray(TreeItem_TcpSocket) = Library.CResource.GetResource("TreeItem_TcpSocket", "", "")
            FunctionStringArray(TreeItem_TimeCompensation) = Library.CResource.GetResource("TreeItem_TimeCompensation", "", "")

            ' Empty slots only; the tree nodes are put in elsewhere. In this class every reader
            ' checks for Nothing, except the admin root lookup in UpdateAdminTree.
            ReDim FunctionNodeArray(UBound(FunctionValueArray))
        End Sub

        Private myAdminErrorList As MdiChild.AdminSetting.Common.ErrorList.CErrorItemCollection
        ''' <summary>
        ''' Settable from outside. UpdateAdminNode reads whatever collection is current at each
        ''' update, so replacing it changes the state shown for every admin view that is not open.
        ''' </summary>
        Public Property AdminErrorList As MdiChild.AdminSetting.Common.ErrorList.CErrorItemCollection
            Get
                Return myAdminErrorList
            End Get
            Set(value As MdiChild.AdminSetting.Common.ErrorList.CErrorItemCollection)
                myAdminErrorList = value
            End Set
        End Property

        ''' <summary>
        ''' Read only in UpdateTree, through LoadConfigList.ItemByFunction for the Admin function.
        ''' </summary>
        Private myDeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo

        Private myMessageBoxTitle As String
        ''' <summary>
        ''' Returns the title given to the constructor. This class never reads it itself.
        ''' </summary>
        Public ReadOnly Property MessageBoxTitle As String
            Get
                Return myMessageBoxTitle
            End Get
        End Property

        Private myDataFolderPath As String
        ''' <summary>
        ''' Returns the folder path passed to the constructor, unchanged.
        ''' </summary>
        Public ReadOnly Property DataFolderPath As String
            Get
                Return myDataFolderPath
            End Get
        End Property

        Private myHelpFolderPath As String
        Public ReadOnly Property HelpFolderPath As String
            Get
                Return myHelpFolderPath
            End Get
        End Property

        ''' <summary>
        ''' Write-only. The value is stored, and nothing in this class reads it back.
        ''' </summary>
        Private mySelectedFunction As CGsLpPh20PluginTypes.FunctionTreeNodeType
        Public WriteOnly Property SelectedFunction As CGsLpPh20PluginTypes.FunctionTreeNodeType
            Set(value As CGsLpPh20PluginTypes.FunctionTreeNodeType)
                mySelectedFunction = value
            End Set
        End Property

        ''' <summary>
        ''' Indexed by the TreeItem constants and must have an entry for every item up to
        ''' TreeItem_TimeCompensation. Entries are Nothing for views that are not open.
        ''' </summary>
        Private myAbstractMfpView As MdiChild.AbstractMfpView()
        ''' <summary>
        ''' The array is kept by reference. Views that are later put into or removed from the same
        ''' array are seen by UpdateTree, UpdateAdminNode and UpdateListViewItem without setting
        ''' this property again.
        ''' </summary>
        Public WriteOnly Property AbstractMfpView As MdiChild.AbstractMfpView()
            Set(value As MdiChild.AbstractMfpView())
                myAbstractMfpView = value
            End Set
        End Property

        Private myFDeviceView As Main.FDeviceView
        ''' <summary>
        ''' Its setter does more than store the form. UpdateTree and SetEnabledWriteButton use the
        ''' cached field and the cached write button, not this getter.
        ''' </summary>
        Public Property FDeviceView As Main.FDeviceView
            Get
                Return myFDeviceView
            End Get
            Set(value As Main.FDeviceView)
                ' Must be set before SetEnabledWriteButton or UpdateTree runs. It caches the load
                ' and write buttons and starts with writing disabled. Setting it to Nothing throws
                ' here.
                myFDeviceView = value
                myLoadButton = value.btnLoad_AcsD
                myWriteButton = value.btnWrite_AcsD
                ' SetEnabledWriteButton also touches the form's write menu item. It can run here
                ' only because myFDeviceView and myWriteButton were assigned on the lines above.
                SetEnabledWriteButton(False)
            End Set
        End Property

        Private myLoadButton As Button
        Private myWriteButton As Button

        ''' <summary>
        ''' Edited and error state for items 0 to TreeItem_AdminSetting - 1 only, 14 entries each.
        ''' Using an admin item index here throws IndexOutOfRangeException.
        ''' </summary>
        Private myIsErrorNode(TreeItem_AdminSetting - 1) As Boolean
        Private myIsEditedNode(TreeItem_AdminSetting - 1) As Boolean

        ''' <summary>
        ''' The bounds fix the label counts: 7 edit modes (0 to 6), 11 send modes (0 to 10), 3 send
        ''' groups (0 to 2) and 21 search keys (0 to 20). The constructor fills every slot.
        ''' </summary>
        Private myEditModeString(6) As String
        Private mySendModeString(10) As String
        Private mySendGroupString(2) As String
        Private mySearchKey(20) As String
        ''' <summary>
        ''' Starts as an empty string, not Nothing, so FindKeyWord returns an empty string before
        ''' any search text is set.
        ''' </summary>
        Private myFindKeyWord As String = ""
        Private myWellUse As String
        Private myEnabledMessage As String
        Private myDisabledMessage As String
        Private myOnMessage As String
        Private myOffMessage As String
        Private myBwPrint As String
        Private myColorPrint As String
        Private myEnableCopy As String
        Private myEnableScan As String
        Private myEnableFaxSend As String
        Private myEnableBox As String
        Private myEnablePrint As String
        Private myEnablePrintSend As String

        Private myColorSend As String

        Private myFunctionEnabled As String
        Private myBoxAttributePublic As String
        Private myBoxAttributePrivate As String
        Private myBoxAttributePrivateAndPublic As String

        Private myBoxTypeUser As String
        Private myBoxTypeRelay As String
        Private myBoxTypeBulletinBoard As String

        Private myAllEnabled As String
        Private myTotalLimit As String
        Private myBwLimit As String
        Private myColorLimit As String
        Private myNoLimitSetting As String

        Private myNoSetting As String

        Private myManageOn As String
        Private myManageOff As String
        Private myFunctionOn As String
        Private myFunctionOff As String
        Private myFunctionAuto As String
        Private myFunctionSetting As String
        Private myFunctionNoSetting As String

        Private myConnectEnabled As String
        Private myConnectDisabled As String

        Private myDoUseMessage As String
        Private myDoNotUseMessage As String

        Private myEnablePassword As String
        Private myDisablePassword As String

        Private myBookCopyTypeNameBook As String
        Private myBookCopyTypeNameDivide As String
        Private myBookCopyTypeNameFront As String
        Private myBookCopyTypeNameFrontRear As String

        Private myBookCopyBindNameRight As String
        Private myBookCopyBindNameLeft As String
        Private myPageCopyBindNameRight As String
        Private myPageCopyBindNameLeft As String

        Private myBindDirectionNameTop As String
        Private myBindDirectionNameRight As String
        Private myBindDirectionNameLeft As String
        Private myBindDirectionNameTopBottom As String
        Private myBindDirectionNameLeftRight As String

        Private myDirectionNameTop As String
        Private myDirectionNameRight As String
        Private myDirectionNameLeft As String
        Private myDirectionNameBottom As String

        Private myPerPage As String
        Private myAllPage As String

        Private myBothSide As String
        Private myOneSide As String

        Private myCoverDuplex As String

        Private mySpecialOriginMixed As String
        Private mySpecialOriginNone As String

        Private myErrorResource As String
        Private myEditedResource As String

        ''' <summary>
        ''' Plain storage for search text. Nothing in this class filters on it.
        ''' </summary>
        Public Property FindKeyWord As String
            Get
                Return myFindKeyWord
            End Get
            Set(value As String)
                myFindKeyWord = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the label for an edit flag. Unregistered and unknown flags give an empty string;
        ''' index 3 is loaded but never returned here.
        ''' </summary>
        Public Function GetStatusMessage(objEditFlag As Device.Common.CEnumDefine.EEditFlag) As String

            ' Each edit flag picks a fixed slot in myEditModeString: Add 0, Delete 1, Update 2,
            ' Registered 4, Error 5, Duplicate 6.
            Select Case objEditFlag
                Case Device.Common.CEnumDefine.EEditFlag.Add
                    Return myEditModeString(0)
                Case Device.Common.CEnumDefine.EEditFlag.Delete
                    Return myEditModeString(1)
                Case Device.Common.CEnumDefine.EEditFlag.Update
                    Return myEditModeString(2)
                Case Device.Common.CEnumDefine.EEditFlag.Unregistered
                    Return ""
                Case Device.Common.CEnumDefine.EEditFlag.Registered
                    Return myEditModeString(4)
                Case Device.Common.CEnumDefine.EEditFlag.Error
                    Return myEditModeString(5)
                Case Device.Common.CEnumDefine.EEditFlag.Duplicate
                    Return myEditModeString(6)
                Case Else
                    Return ""
            End Select

        End Function

        ''' <summary>
        ''' Matching is on the whole string. Any value other than the four listed, including an
        ''' empty one, gives an empty string.
        ''' </summary>
        Public Function GetBookCopyTypeName(ByVal strType As String) As String
            Select Case strType
                Case "Book"
                    Return myBookCopyTypeNameBook
                Case "Divide"
                    Return myBookCopyTypeNameDivide
                Case "FrontCover"
                    Return myBookCopyTypeNameFront
                Case "FrontRearCover"
                    Return myBookCopyTypeNameFrontRear
                Case Else
                    Return ""
            End Select
        End Function

        ''' <summary>
        ''' Only "RightBind" and "LeftBind" are recognised; any other value gives an empty string.
        ''' </summary>
        Public Function GetBookCopyBindName(ByVal strBind As String) As String
            Select Case strBind

                Case "RightBind"
                    Return myBookCopyBindNameRight
                Case "LeftBind"
                    Return myBookCopyBindNameLeft
                Case Else
                    Return ""
            End Select
        End Function

        ''' <summary>
        ''' Two bind strings are recognised; any other value gives an empty string.
        ''' </summary>
        Public Function GetPageCopyBindName(ByVal strBind As String) As String
            Select Case strBind

                Case "LeftBind"
                    Return myPageCopyBindNameRight
                Case "RightBind"
                    Return myPageCopyBindNameLeft
                Case Else
                    Return ""
            End Select
        End Function

        ''' <summary>
        ''' Right has a single label. Left and Top depend on the send group: Scan gets the one-side
        ''' label, Fax gets the paired label (LeftRight, TopBottom). Other groups and unknown values
        ''' reach the final Return and give an empty string.
        ''' </summary>
        Public Function GetBindDirectionName(ByVal strBindDirection As String, ByVal enmSendGroupType As Device.Common.CEnumDefine.SendGroupType) As String
            Select Case strBindDirection
                Case "Left"
                    Select Case enmSendGroupType
                        Case Device.Common.CEnumDefine.SendGroupType.Scan
                            Return myBindDirectionNameLeft

                        Case Device.Common.CEnumDefine.SendGroupType.Fax
                            Return myBindDirectionNameLeftRight

                        Case Else
                            ' Exit Select leaves only this inner Select. Control then drops out of
                            ' the outer Case, past its End Select, to the final Return.
                            Exit Select

                    End Select
                Case "Right"
                    Return myBindDirectionNameRight

                Case "Top"
                    Select Case enmSendGroupType
                        Case Device.Common.CEnumDefine.SendGroupType.Scan
                            Return myBindDirectionNameTop

                        Case Device.Common.CEnumDefine.SendGroupType.Fax
                            Return myBindDirectionNameTopBottom

                        Case Else
                            Exit Select

                    End Select
                Case Else
                    Return ""

            End Select

            ' Reached only when "Left" or "Top" meets a send group other than Scan or Fax. "Right"
            ' and unknown directions return earlier.
            Return ""
        End Function

        ''' <summary>
        ''' Unlike GetBindDirectionName, this has a Bottom case and takes no send group. The same
        ''' "Left" or "Top" string gets a plain direction label here.
        ''' </summary>
        Public Function GetOrientationName(ByVal strBindDirection As String) As String
            Select Case strBindDirection

                Case "Top"
                    Return myDirectionNameTop

                Case "Bottom"
                    Return myDirectionNameBottom

                Case "Left"
                    Return myDirectionNameLeft

                Case "Right"
                    Return myDirectionNameRight
                Case Else
                    Return ""

            End Select
        End Function

        ''' <summary>
        ''' Strings other than "PerPage" and "AllPage", including an empty one, give an empty
        ''' string.
        ''' </summary>
        Public Function GetPageFormatSettingName(ByVal strPageFormat As String) As String
            Select Case strPageFormat
                Case "PerPage"
                    Return myPerPage
                Case "AllPage"
                    Return myAllPage
                Case Else
                    Return ""
            End Select
        End Function

        Public Function GetDuplexName(ByVal blnDuplex As Boolean, ByVal blnCoverDuplex As Boolean) As String
            ' Cover duplex takes priority over the duplex flag.
            If blnCoverDuplex = True Then
                Return myCoverDuplex
            Else
                ' With cover duplex off, the duplex flag alone decides: True gives the both-sides
                ' label and False the one-side label.
                If blnDuplex = True Then
                    Return myBothSide
                Else
                    Return myOneSide
                End If
            End If
        End Function

        ''' <summary>
        ''' Strings other than "None" and "MixedOrigin" give an empty string.
        ''' </summary>
        Public Function GetSpecialOriginName(ByVal strSpecialOrigin As String) As String
            Select Case strSpecialOrigin
                Case "None"
                    Return mySpecialOriginNone
                Case "MixedOrigin"
                    Return mySpecialOriginMixed
                Case Else
                    Return ""
            End Select
        End Function

        ''' <summary>
        ''' Maps a search key code to its label; unknown codes give an empty string.
        ''' </summary>
        Public Function GetSearchKey(ByVal strSearchKey As String) As String
            ' Each code maps to a fixed slot in mySearchKey, in the order the constructor filled
            ' them. For example, "Abc" gives slot 10 and "Wxyz" gives slot 17.
            Select Case strSearchKey
                Case "Aa"
                    Return mySearchKey(0)
                Case "Ka"
                    Return mySearchKey(1)
                Case "Sa"
                    Return mySearchKey(2)
                Case "Ta"
                    Return mySearchKey(3)
                Case "Na"
                    Return mySearchKey(4)
                Case "Ha"
                    Return mySearchKey(5)
                Case "Ma"
                    Return mySearchKey(6)
                Case "Ya"
                    Return mySearchKey(7)
                Case "RaWa"
                    Return mySearchKey(8)
                Case "Ascii"
                    Return mySearchKey(9)
                Case "Abc"
                    Return mySearchKey(10)
                Case "Def"
                    Return mySearchKey(11)
                Case "Ghi"
                    Return mySearchKey(12)
                Case "Jkl"
                    Return mySearchKey(13)
                Case "Mno"
                    Return mySearchKey(14)
                Case "Pqrs"
                    Return mySearchKey(15)
                Case "Tuv"
                    Return mySearchKey(16)
                Case "Wxyz"
                    Return mySearchKey(17)
                Case "Other"
                    Return mySearchKey(18)
                Case "Other"
                    Return mySearchKey(19)
                ' NO_SETTING holds "NoSetting", so that code gives the label in the last slot, 20.
                Case NO_SETTING
                    Return mySearchKey(20)
                Case Else
                    Return ""
            End Select
        End Function

        ''' <summary>
        ''' Passing True has no effect here, because the speed dial branch does not read blnEntry.
        ''' </summary>
        Public Function GetSendModeNameSpeedDial(ByVal strSendMode As String) As String
            ' Speed dial lists need only the mode string here; the abbreviation type is fixed to
            ' SpeedDial.
            Return GetSendModeName(strSendMode, AbbrType.SpeedDial, True)
        End Function

        Public Function GetSendModeNameProgramKey(ByVal strSendMode As String, ByVal blnEntry As Boolean) As String
            ' For example, mode "None" with blnEntry False gives slot 10, and with True gives slot
            ' 0. Mode "Fax" gives slot 5 whatever blnEntry holds.
            Return GetSendModeName(strSendMode, AbbrType.ProgramKey, blnEntry)
        End Function

        ''' <summary>
        ''' "None" is the only mode whose label depends on the caller. A speed dial always shows the
        ''' not-registered label (index 10). A program key shows the None label when it has an
        ''' entry, and the not-registered label when it has none. Every other mode ignores
        ''' enmAbbrType and blnEntry.
        ''' </summary>
        Public Function GetSendModeName(ByVal strSendMode As String, ByVal enmAbbrType As AbbrType, ByVal blnEntry As Boolean) As String
            Select Case strSendMode
                Case "None"
                    Select Case enmAbbrType
                        Case AbbrType.ProgramKey
                            If blnEntry = True Then
                                Return mySendModeString(0)
                            Else
                                Return mySendModeString(10)
                            End If

                        Case AbbrType.SpeedDial
                            Return mySendModeString(10)

                        Case Else
                            ' Exit Select leaves only the inner Select. An AbbrType value outside
                            ' the two members then drops to the final Return and gives an empty
                            ' string.
                            Exit Select

                    End Select
                Case "Email"
                    Return mySendModeString(1)

                Case "Smb"
                    Return mySendModeString(2)

                Case "Box"
                    Return mySendModeString(3)

                Case "Ifax"
                    Return mySendModeString(4)

                Case "Fax"
                    Return mySendModeString(5)

                Case "Abbr"
                    Return mySendModeString(6)

                Case "GroupAbbr"
                    Return mySendModeString(7)

                Case "UniversalSend"
                    Return mySendModeString(8)

                Case "Ftp"
                    Return mySendModeString(9)

                Case Else
                    Return ""

            End Select

            ' Reached only through the inner Exit Select under "None". Every other path returns
            ' inside the Select.
            Return ""
        End Function

        ''' <summary>
        ''' Strings other than "Scan", "Fax" and "DoNotCare" give an empty string.
        ''' </summary>
        Public Function GetSendGroupName(ByVal strSendGroup As String) As String
            Select Case strSendGroup
                Case "Scan"
                    Return mySendGroupString(0)

                Case "Fax"
                    Return mySendGroupString(1)

                Case "DoNotCare"
                    Return mySendGroupString(2)

                Case Else
                    Return ""

            End Select
        End Function

        ''' <summary>
        ''' Text for the destination column, chosen by send mode. Only the part of objAddressInfo
        ''' for the current mode is read. UniversalSend, "None", empty and unknown modes give an
        ''' empty string.
        ''' </summary>
        Public Function GetAddressPhone(ByVal objAddressInfo As Address.Parameter.CAddressInfo,
                                        Optional objAbbrCollection As Address.CAbbrCollection = Nothing,
                                        Optional objGroupAbbrCollection As Address.CGroupAbbrCollection = Nothing) As String

            ' SendMode is read first, so objAddressInfo must not be Nothing. For example, an "Smb"
            ' entry shows only its host, and a "Fax" entry only its phone number.
            Select Case objAddressInfo.SendMode
                Case "Email"
                    ' For Email and Ifax the text comes from each mode object's ToInfo, so its
                    ' format is set by that object, not here.
                    Return objAddressInfo.EmailMode.ToInfo

                Case "Smb"
                    Return objAddressInfo.SmbMode.Host

                Case "Box"
                    ' A box with no ID shows its name alone; otherwise the text is "ID:Name".
                    If objAddressInfo.BoxMode.BoxID = "" Then
                        Return objAddressInfo.BoxMode.Name
                    Else
                        ' For example, box ID "5" with name "Scans" gives "5:Scans". The same box
                        ' with an empty ID gives "Scans".
                        Return objAddressInfo.BoxMode.BoxID & ":" & objAddressInfo.BoxMode.Name
                    End If

                Case "Ifax"
                    Return objAddressInfo.IfaxMode.ToInfo

                Case "Fax"
                    Return objAddressInfo.FaxMode.PhoneNumber

                Case "Abbr"
                    ' A non-numeric number gives an empty string. The lookup matches on the
                    ' displayed number and adds the name of the first match, so "012" with an
                    ' entry named "Office" gives "012:Office". With no collection or no match, the
                    ' number is shown alone.
                    If IsNumeric(objAddressInfo.AbbrNo) = True Then
                        ' The stored number is only tested to be numeric. The text shown and
                        ' matched is DispAbbrNo, so the lookup compares display forms on both
                        ' sides.
                        Dim strDispAbbrNo As String = objAddressInfo.DispAbbrNo

                        If objAbbrCollection IsNot Nothing Then

                            With objAbbrCollection
                                Dim i As Integer

                                ' Stops at the first entry whose display number matches, so a
                                ' later entry with the same display number is never used. An empty
                                ' collection leaves the number as it is.
                                For i = 0 To .Count - 1
                                    If .Item(i).DispAbbrNo = strDispAbbrNo Then
                                        strDispAbbrNo = strDispAbbrNo & ":" & .Item(i).Name
                                        Exit For
                                    End If
                                Next
                            End With
                        End If
                        Return strDispAbbrNo
                    Else
                        Return ""
                    End If

                Case "GroupAbbr"
                    ' Same rule for group numbers, matched against the group collection.
                    If IsNumeric(objAddressInfo.GroupAbbrNo) = True Then
                        ' The stored group number is tested for a number, but DispGroupAbbrNo is
                        ' what is shown and matched.
                        Dim strDispGroupAbbrNo As String = objAddressInfo.DispGroupAbbrNo

                        If objGroupAbbrCollection IsNot Nothing Then
                            With objGroupAbbrCollection
                                Dim i As Integer

                                ' First match wins, as for speed dials. With no match, the display
                                ' number is returned alone.
                                For i = 0 To .Count - 1
                                    If .Item(i).DispGroupAbbrNo = strDispGroupAbbrNo Then
                                        strDispGroupAbbrNo = strDispGroupAbbrNo & ":" & .Item(i).Name
                                        Exit For
                                    End If
                                Next
                            End With
                        End If
                        Return strDispGroupAbbrNo
                    Else
                        Return ""
                    End If

                Case "UniversalSend"
                    Return ""

                Case "Ftp"
                    ' The FTP destination column shows the server address alone.
                    Return objAddressInfo.FtpServerMode.Address

                Case "None"
                    Return ""

                Case ""
                    Return ""

                Case Else
                    Return ""
            End Select

        End Function

        ''' <summary>
        ''' Off gives an empty string, not an off label.
        ''' </summary>
        Public Function GetWellUse(ByVal bolWellUse As Boolean) As String
            If bolWellUse = True Then
                Return myWellUse
            Else
                Return ""
            End If
        End Function

        ''' <summary>
        ''' Returns the same all-enabled label the two print-enabled getters use.
        ''' </summary>
        Public Function GetAllEnabledMessage() As String
            Return myAllEnabled
        End Function

        ''' <summary>
        ''' When colour print, black and white print and colour send are all on, the single
        ''' all-enabled label is shown instead of a list. Otherwise the enabled items are joined
        ''' with ", " in a fixed order: colour print, black and white print, colour send. If nothing
        ''' is enabled the result is an empty string.
        ''' </summary>
        Public Function GetTrackPrintEnabled(ByVal objTrackSetting As UserAuth.Parameter.CTrackSetting) As String
            Dim strPrintEnabled As String = ""

            With objTrackSetting
                ' And evaluates all three operands. For example, colour print on, black and white
                ' off and colour send on gives the colour print label, ", " and the colour send
                ' label.
                If .ColorPrint.IsPrint = True And
                   .BwPrint.IsPrint = True And
                   .ColorSend.IsSend = True Then
                    ' strPrintEnabled is still empty here, so the result is the all-enabled label
                    ' alone.
                    strPrintEnabled = strPrintEnabled & myAllEnabled
                Else
                    ' Inside the With block the code names objTrackSetting again; both forms read
                    ' the same object.
                    If objTrackSetting.ColorPrint.IsPrint = True Then
                        strPrintEnabled = strPrintEnabled & myColorPrint
                    End If

                    If objTrackSetting.BwPrint.IsPrint = True Then
                        ' A separator goes in only when something is already there, so the list
                        ' never starts with ", ".
                        If strPrintEnabled <> "" Then
                            strPrintEnabled = strPrintEnabled & ", "
                        End If
                        strPrintEnabled = strPrintEnabled & myBwPrint
                    End If

                    If objTrackSetting.ColorSend.IsSend = True Then
                        If strPrintEnabled <> "" Then
                            strPrintEnabled = strPrintEnabled & ", "
                        End If
                        strPrintEnabled = strPrintEnabled & myColorSend
                    End If
                End If
            End With

            Return strPrintEnabled
        End Function

        ''' <summary>
        ''' Same rule over nine flags, and all nine must be on for the all-enabled label. The list
        ''' order is colour print, black and white print, copy, scan, fax send, box, print, print
        ''' send, colour send.
        ''' </summary>
        Public Function GetUserPrintEnabled(ByVal objAuthUserSetting As UserAuth.Parameter.CAuthUserSetting) As String
            Dim strPrintEnabled As String = ""

            With objAuthUserSetting
                ' All nine flags must be on. If any one is off, even colour send alone, the list
                ' below is built instead, which can then hold up to eight labels.
                If .ColorPrint.IsPrint = True And
                   .BwPrint.IsPrint = True And
                   .FunctionLimit.IsEnableCopy = True And
                   .FunctionLimit.IsEnableScan = True And
                   .FunctionLimit.IsEnableFaxSend = True And
                   .FunctionLimit.IsEnableBox = True And
                   .FunctionLimit.IsEnablePrint = True And
                   .FunctionLimit.IsEnablePrintSend = True And
                   .ColorSend.IsSend = True Then
                    strPrintEnabled = strPrintEnabled & myAllEnabled
                Else
                    ' For example, with only copy and scan enabled, the first two checks add
                    ' nothing and the result is the copy label, ", " and the scan label.
                    If .ColorPrint.IsPrint = True Then
                        strPrintEnabled = strPrintEnabled & myColorPrint
                    End If

                    If .BwPrint.IsPrint = True Then
                        If strPrintEnabled <> "" Then
                            strPrintEnabled = strPrintEnabled & ", "
                        End If
                        strPrintEnabled = strPrintEnabled & myBwPrint
                    End If

                    If .FunctionLimit.IsEnableCopy = True Then
                        If strPrintEnabled <> "" Then
                            strPrintEnabled = strPrintEnabled & ", "
                        End If
                        strPrintEnabled = strPrintEnabled & myEnableCopy
                    End If

                    If .FunctionLimit.IsEnableScan = True Then
                        If strPrintEnabled <> "" Then
                            strPrintEnabled = strPrintEnabled & ", "
                        End If
                        strPrintEnabled = strPrintEnabled & myEnableScan
                    End If

                    If .FunctionLimit.IsEnableFaxSend = True Then
                        If strPrintEnabled <> "" Then
                            strPrintEnabled = strPrintEnabled & ", "
                        End If
                        strPrintEnabled = strPrintEnabled & myEnableFaxSend
                    End If

                    If .FunctionLimit.IsEnableBox = True Then
                        If strPrintEnabled <> "" Then
                            strPrintEnabled = strPrintEnabled & ", "
                        End If
                        strPrintEnabled = strPrintEnabled & myEnableBox
                    End If

                    If .FunctionLimit.IsEnablePrint = True Then
                        If strPrintEnabled <> "" Then
                            strPrintEnabled = strPrintEnabled & ", "
                        End If
                        strPrintEnabled = strPrintEnabled & myEnablePrint
                    End If

                    If .FunctionLimit.IsEnablePrintSend = True Then
                        If strPrintEnabled <> "" Then
                            strPrintEnabled = strPrintEnabled & ", "
                        End If
                        strPrintEnabled = strPrintEnabled & myEnablePrintSend
                    End If

                    If .ColorSend.IsSend = True Then
                        If strPrintEnabled <> "" Then
                            strPrintEnabled = strPrintEnabled & ", "
                        End If
                        strPrintEnabled = strPrintEnabled & myColorSend
                    End If
                End If
            End With

            Return strPrintEnabled
        End Function

        ''' <summary>
        ''' An active total limit hides the colour and black and white limits. For example, a total
        ''' limit of 500 gives "&lt;total label&gt;:500". Without a total limit, colour 200 and
        ''' black and white 300 give "&lt;colour label&gt;:200, &lt;bw label&gt;:300". With no limit
        ''' on, the result is an empty string.
        ''' </summary>
        Public Function GetLimitManage(ByVal objTotalPrint As UserAuth.Parameter.CTotalPrint,
                                       ByVal objColorPrint As UserAuth.Parameter.CColorPrint,
                                       ByVal objBwPrint As UserAuth.Parameter.CBwPrint) As String
            Dim strLimitManage As String = ""

            If objTotalPrint.IsLimitOn = True Then
                ' The colour and black and white objects are not read at all when the total limit
                ' is on. The limit number is turned into text with ToString.
                strLimitManage = strLimitManage & myTotalLimit & ":" & (objTotalPrint.Limit.ToString)
            Else
                If objColorPrint.IsLimitOn = True Then
                    strLimitManage = strLimitManage & myColorLimit & ":" & objColorPrint.Limit.ToString
                End If

                ' The separator is added only when the colour part was written. For example, black
                ' and white 300 alone gives the black and white label followed by ":300", with no
                ' leading comma.
                If objBwPrint.IsLimitOn = True Then
                    If strLimitManage <> "" Then
                        strLimitManage = strLimitManage & ", "
                    End If
                    strLimitManage = strLimitManage & myBwLimit & ":" & objBwPrint.Limit.ToString
                End If
            End If

            Return strLimitManage
        End Function

        ''' <summary>
        ''' A counter of 120 with a limit of 500 gives "120 / 500". With the limit off, strLimit is
        ''' ignored and the no-limit label follows the slash.
        ''' </summary>
        Public Function GetCounterLimit(ByVal blnLimitOn As Boolean, ByVal strLimit As String, ByVal strCounter As String) As String
            Dim strCounterLimit As String = ""
            ' The counter text and " / " always come first. An empty counter with a limit of 500
            ' gives " / 500".
            strCounterLimit = strCounterLimit & strCounter & " / "

            If blnLimitOn = True Then
                strCounterLimit = strCounterLimit & strLimit
            Else
                ' For example, counter 120 with the limit off gives "120 / " followed by the
                ' no-limit label.
                strCounterLimit = strCounterLimit & myNoLimitSetting
            End If

            Return strCounterLimit
        End Function

        Public Function GetNoSettingMessage() As String
            Return myNoSetting
        End Function

        Public Function GetStartRunningMessage() As String
            Return myStartRunning
        End Function

        ''' <summary>
        ''' Off gives an empty string, not an off label.
        ''' </summary>
        Public Function GetFunctionEnabled(ByVal blnFunctionEnabled As Boolean) As String
            If blnFunctionEnabled = True Then
                Return myFunctionEnabled
            Else
                Return ""

            End If
        End Function

        ''' <summary>
        ''' Any value other than "Public" or "Private", including an empty one, shows the
        ''' private-and-public label.
        ''' </summary>
        Public Function GetBoxAttribute(ByVal strAttribute As String) As String
            Select Case strAttribute
                Case "Public"
                    Return myBoxAttributePublic
                Case "Private"
                    Return myBoxAttributePrivate
                Case Else
                    Return myBoxAttributePrivateAndPublic
            End Select

        End Function

        Public Function GetBoxType(ByVal strBoxType As String) As String
            Select Case strBoxType

                Case "User"
                    Return myBoxTypeUser
                Case "Relay"
                    Return myBoxTypeRelay
                Case "BulletinBoard"
                    Return myBoxTypeBulletinBoard
                Case Else
                    Return ""

            End Select
        End Function

        ''' <summary>
        ''' These read-only properties hand out the labels loaded in the constructor. Each returns
        ''' the same string on every call and reads no resource.
        ''' </summary>
        Public ReadOnly Property MsgFuncON As String
            Get
                Return myFunctionOn
            End Get
        End Property

        Public ReadOnly Property MsgFuncOFF As String
            Get
                Return myFunctionOff
            End Get
        End Property

        Public ReadOnly Property MsgFuncAUTO As String
            Get
                Return myFunctionAuto
            End Get
        End Property

        Public ReadOnly Property MsgFuncNoSetting As String
            Get
                Return myFunctionNoSetting
            End Get
        End Property

        Public ReadOnly Property MsgFuncSetting As String
            Get
                Return myFunctionSetting
            End Get
        End Property

        ''' <summary>
        ''' The enabled and disabled labels here come from different resource keys than the on and
        ''' off pair below.
        ''' </summary>
        Public ReadOnly Property EnabledMessage As String
            Get
                Return myEnabledMessage
            End Get
        End Property

        Public ReadOnly Property DisabledMessage As String
            Get
                Return myDisabledMessage
            End Get
        End Property

        Public ReadOnly Property OnMessage As String
            Get
                Return myOnMessage
            End Get
        End Property

        Public ReadOnly Property OffMessage As String
            Get
                Return myOffMessage
            End Get
        End Property

        ''' <summary>
        ''' Exposes the connect labels. Nothing in this class chooses between them.
        ''' </summary>
        Public ReadOnly Property ConnectEnabledMessage As String
            Get
                Return myConnectEnabled
            End Get
        End Property

        Public ReadOnly Property ConnectDisabledMessage As String
            Get
                Return myConnectDisabled
            End Get
        End Property

        Public ReadOnly Property ManageOnMessage As String
            Get
                Return myManageOn
            End Get
        End Property

        Public ReadOnly Property ManageOffMessage As String
            Get
                Return myManageOff
            End Get
        End Property

        ''' <summary>
        ''' Exposes the use and do-not-use labels. Nothing in this class chooses between them.
        ''' </summary>
        Public ReadOnly Property DoUseMessage As String
            Get
                Return myDoUseMessage
            End Get
        End Property

        Public ReadOnly Property DoNotUseMessage As String
            Get
                Return myDoNotUseMessage
            End Get
        End Property

        ''' <summary>
        ''' Exposes the password enable and disable labels. Nothing in this class chooses between
        ''' them.
        ''' </summary>
        Public ReadOnly Property PasswordEnableMessage As String
            Get
                Return myEnablePassword
            End Get
        End Property

        Public ReadOnly Property PasswordDisableMessage As String
            Get
                Return myDisablePassword
            End Get
        End Property

        ''' <summary>
        ''' Sizes the list view columns to fit the control. Visible columns in the collection map,
        ''' in order, onto the list view columns, and hidden ones take no slot. A column with a
        ''' negative ColumnWidth is auto width and takes whatever width is left.
        ''' </summary>
        Public Shared Sub ChangeListViewSize(ByVal objListColumnCollection As CListView.CListColumnCollection, ByVal lstListView As ListView)
            ' The width is kept as a Double and converted back with CInt when the auto column is
            ' sized.
            Dim dblWidth As Double
            Dim i As Integer
            Dim intTotalWidth As Integer

            Dim intAutoWidthColumn As Integer

            ' Width for the vertical scrollbar is held back from the width being shared.
            dblWidth = (lstListView.Size.Width) - SCROLLBAR_WIDTH
            intTotalWidth = 0
            ' -1 means no auto column has been seen yet. Any value of 0 or more is the list view
            ' slot that gets the remaining width.
            intAutoWidthColumn = -1
            With lstListView
                ' A list view with no columns is left alone, and the collection is not read at
                ' all.
                If .Columns.Count > 0 Then
                    ' Starts at zero for every column, so list view columns beyond the number of
                    ' visible collection columns end up 0 wide. The collection must not have more
                    ' visible columns than the list view has, or i2 runs past the end of this
                    ' array.
                    Dim aryDataWidth(.Columns.Count - 1) As Integer
                    Dim i2 As Integer = 0
                    ' i walks the whole collection, while i2 counts only visible entries, so i2 is
                    ' the list view column each visible entry goes to.
                    For i = 0 To objListColumnCollection.Count - 1
                        With objListColumnCollection.Item(i)
                            If .ColumnVisible = True Then
                                If .ColumnWidth < 0 Then
                                    ' If more than one visible column has a negative width, the
                                    ' last one fills the space and the earlier ones stay at 0.
                                    intAutoWidthColumn = i2
                                Else
                                    ' Only fixed widths count toward the total that the auto
                                    ' column's width is worked out from.
                                    aryDataWidth(i2) = .ColumnWidth
                                    intTotalWidth = intTotalWidth + .ColumnWidth
                                End If
                                i2 = i2 + 1
                            End If
                        End With
                    Next i

                    If intAutoWidthColumn <> -1 Then
                        ' Example: a list 600 wide leaves 578. Fixed columns summing to 400 give
                        ' the auto column 178. If the fixed columns sum to 520, the result of 58
                        ' is raised to the 70 minimum.
                        aryDataWidth(intAutoWidthColumn) = CInt(dblWidth) - intTotalWidth
                        ' The auto column never goes below 70, even if the columns then add up to
                        ' more than the space. For example, fixed columns of 560 in a 578 space
                        ' give a total of 630.
                        If aryDataWidth(intAutoWidthColumn) <= 70 Then
                            aryDataWidth(intAutoWidthColumn) = 70
                        End If
                    End If

                    ' The loop runs over the list view's own columns, not over the collection, so
                    ' every list view column gets exactly one width.
                    For i = 0 To UBound(aryDataWidth)
                        .Columns(i).Width = aryDataWidth(i)
                    Next i
                End If
            End With
        End Sub

        ''' <summary>
        ''' Returns GetColumn's answer unchanged, including -1 when no visible column has ItemNo
        ''' equal to iPos.
        ''' </summary>
        Public Function GetFindColumn(ByVal iPos As Integer,
                                       ByVal objListColumnCollection As CListView.CListColumnCollection) As Integer

            Return GetColumn(iPos, objListColumnCollection)

        End Function

        ''' <summary>
        ''' Returns the position in the collection of the first visible column whose ItemNo equals
        ''' iPos, or -1 when there is none. Hidden columns count toward that position.
        ''' </summary>
        Private Function GetColumn(ByVal iPos As Integer, ByVal objListColumnCollection As CListView.CListColumnCollection) As Integer
            Dim i As Integer
            Dim intColumnNo As Integer
            intColumnNo = -1
            ' Stops at the first match, so the earlier of two visible columns with the same ItemNo
            ' wins. For example, [hidden A, visible B with ItemNo 3] and iPos 3 give 1.
            For i = 0 To objListColumnCollection.Count - 1
                If objListColumnCollection.Item(i).ColumnVisible = True AndAlso
                    objListColumnCollection.Item(i).ItemNo = iPos Then
                    intColumnNo = i
                    Exit For
                End If
            Next i
            Return intColumnNo
        End Function

        ''' <summary>
        ''' Clears only the auth and address flags. Admin state is not kept between updates; it is
        ''' recomputed each time.
        ''' </summary>
        Private Sub ClearUpdateCounter()
            ' Both arrays have the same bound, TreeItem_AdminSetting - 1, so one loop clears both.
            Dim i As Integer

            For i = 0 To UBound(myIsErrorNode)
                myIsErrorNode(i) = False
                myIsEditedNode(i) = False
            Next
        End Sub

        ''' <summary>
        ''' Recomputes every edited and error mark from the device data and the open views, then
        ''' enables or disables writing. AbstractMfpView and FDeviceView must be set first.
        ''' </summary>
        Public Sub UpdateTree(objDevice As CDevice, Optional ByVal blnUpdateTrackList As Boolean = False, Optional ByVal blnUpdateUserList As Boolean = False)
            ' Set on both branches of the load check below, so it always holds a value before the
            ' admin edited and error checks read it.
            Dim enmEditFlag As Device.Common.CEnumDefine.EEditFlag

            ' The checks below only ever set flags to True. Without clearing first, an item that
            ' was edited earlier would stay marked after its edit is undone.
            ClearUpdateCounter()

            ' Each of these two calls catches its own exceptions, so a failure in the auth checks
            ' still lets the address checks and the rest of UpdateTree run.
            UpdateAuthTree(objDevice)
            UpdateAddressTree(objDevice)
            ' The address info view is redrawn after its state is recomputed, and only when it is
            ' open.
            If myAbstractMfpView(TreeItem_AddressInfo) IsNot Nothing Then
                ' The cast needs the view in that slot to be an MfpAddressInfo; a view of any
                ' other class there throws InvalidCastException.
                CType(myAbstractMfpView(TreeItem_AddressInfo), MdiChild.AddressSetting.MfpAddressInfo).DispData()
            End If

            ' The track and user lists are redrawn only when asked through the optional flags.
            ' Both default to False.
            If blnUpdateTrackList = True Then
                If myAbstractMfpView(TreeItem_TrackSetting) IsNot Nothing Then
                    CType(myAbstractMfpView(TreeItem_TrackSetting), MdiChild.AuthSetting.MfpTrackSetting).DispListView()
                End If
            End If

            If blnUpdateUserList = True Then
                If myAbstractMfpView(TreeItem_UserSetting) IsNot Nothing Then
                    CType(myAbstractMfpView(TreeItem_UserSetting), MdiChild.AuthSetting.MfpUserSetting).DispListView()
                End If
            End If

            ' Admin state is worked out only when the admin function is in the load list.
            ' Otherwise it counts as Unregistered, which is neither edited nor error.
            If myDeviceManagementInfo.LoadConfigList.ItemByFunction(InterfaceDefine.CEnumDefine.EFunction.Admin).DoLoad = True Then
                ' UpdateAdminTree writes the admin root's final flag back into enmEditFlag through
                ' its ByRef parameter.
                UpdateAdminTree(enmEditFlag)
            Else
                enmEditFlag = Device.Common.CEnumDefine.EEditFlag.Unregistered
            End If

            ' Runs before the admin edited and error flags are refreshed below. Anything it reads
            ' from them still holds the previous update's values.
            myFDeviceView.SetMenuEnabled()

            ' Add, Delete and Update count as edited; Error and Duplicate count as error. For
            ' example, a root flag of Update sets edited to True and error to False.
            myAdminSettingEdited = IsAdminSettingEdited(enmEditFlag)
            myAdminSettingOnError = IsAdminSettingError(enmEditFlag)

            ' An error anywhere disables writing, even when there are also edits. Writing is
            ' enabled only when there are edits and no errors.
            If IsAuthSettingError() = True Or
               IsAddressSettingError() = True Or
               myAdminSettingOnError = True Then
                SetEnabledWriteButton(False)
            ElseIf IsAuthSettingEdited() = True Or
               IsAddressSettingEdited() = True Or
               myAdminSettingEdited = True Then
                SetEnabledWriteButton(True)
            Else
                SetEnabledWriteButton(False)
            End If
        End Sub

        ''' <summary>
        ''' Works out the admin part of the tree. It gets one edit flag per tree item, carries each
        ''' child's state up to all its ancestors, then restyles the nodes. The admin root's final
        ''' flag goes back through the ByRef argument, and UpdateTree turns it into the admin edited
        ''' and error states.
        ''' </summary>
        Private Sub UpdateAdminTree(ByRef enmParentEditFlag As Device.Common.CEnumDefine.EEditFlag)
            Dim i As Integer
            Dim singleNode As TreeNode
            Dim intParentIndex As Integer
            ' One flag per entry of FunctionValueArray, at the same index as the TreeItem
            ' constants.
            Dim enmEditFlag(UBound(FunctionValueArray)) As Device.Common.CEnumDefine.EEditFlag
            ' UpdateAdminNode fills every slot. Non-admin slots come back Unregistered, so both
            ' loops below skip them.
            UpdateAdminNode(enmEditFlag)
            ' For example, an Error child under a Registered parent and a Registered grandparent
            ' turns both of them into Error. An Update child under an Error parent leaves that
            ' parent as Error.
            For i = 0 To UBound(FunctionValueArray)
                ' Unregistered items are never treated as children. Nodes not built yet have no
                ' parents to walk.
                If (enmEditFlag(i) <> Device.Common.CEnumDefine.EEditFlag.Unregistered) AndAlso
                   (FunctionNodeArray(i) IsNot Nothing) Then
                    ' Every ancestor is visited, not only the direct parent, so an error several
                    ' levels down still reaches the admin root. Each ancestor is compared with
                    ' this child's own flag, not with the flag of the node below it.
                    singleNode = FunctionNodeArray(i).Parent
                    ' The walk ends when Parent returns Nothing at the top of the tree.
                    Do While singleNode IsNot Nothing
                        ' The node Tag holds its FunctionTreeNodeType, and NodeToIndex turns it
                        ' back into an array index. An ancestor whose type is not in
                        ' FunctionValueArray gives -1 and is skipped.
                        intParentIndex = NodeToIndex(CType(singleNode.Tag, CGsLpPh20PluginTypes.FunctionTreeNodeType))
                        If intParentIndex <> -1 Then
                            ' A parent's state can only get more severe. Registered can become
                            ' Update or Error, Update can become Error, and Error stays. Ancestors
                            ' outside the admin part keep Unregistered, which has no case here, so
                            ' this walk never touches auth or address nodes.
                            Select Case enmEditFlag(intParentIndex)
                                ' Error is already the strongest state, so nothing changes.
                                Case Device.Common.CEnumDefine.EEditFlag.Error

                                ' A Registered parent takes on its child's Error or Update. An
                                ' Add, Delete or Duplicate child leaves it Registered.
                                Case Device.Common.CEnumDefine.EEditFlag.Registered
                                    Select Case enmEditFlag(i)
                                        Case Device.Common.CEnumDefine.EEditFlag.Error
                                            enmEditFlag(intParentIndex) = _
                                                Device.Common.CEnumDefine.EEditFlag.Error
                                        Case Device.Common.CEnumDefine.EEditFlag.Update
                                            enmEditFlag(intParentIndex) = _
                                                Device.Common.CEnumDefine.EEditFlag.Update
                                    End Select

                                ' An Update parent changes only for an Error child.
                                Case Device.Common.CEnumDefine.EEditFlag.Update
                                    Select Case enmEditFlag(i)
                                        Case Device.Common.CEnumDefine.EEditFlag.Error
                                            enmEditFlag(intParentIndex) = _
                                                Device.Common.CEnumDefine.EEditFlag.Error
                                    End Select

                            End Select

                        End If
                        singleNode = singleNode.Parent
                    Loop
                End If
            Next

            ' Only Registered, Update and Error change the node text. Add, Delete and Duplicate
            ' leave the node as it was.
            For i = 0 To UBound(FunctionValueArray)
                ' Skipping Unregistered slots leaves the device, auth, address and box labels as
                ' UpdateAuthTree and UpdateAddressTree set them.
                If enmEditFlag(i) <> Device.Common.CEnumDefine.EEditFlag.Unregistered Then
                    Select Case enmEditFlag(i)
                        Case Device.Common.CEnumDefine.EEditFlag.Registered
                            SetNodeText(NodeType.Normal, i)
                        Case Device.Common.CEnumDefine.EEditFlag.Update
                            SetNodeText(NodeType.Edited, i)
                        Case Device.Common.CEnumDefine.EEditFlag.Error
                            SetNodeText(NodeType.OnError, i)
                    End Select
                End If
            Next i

            ' The admin root node must be in FunctionNodeArray, or reading its Tag throws. Its
            ' flag already includes everything carried up from the items below it.
            enmParentEditFlag = _
                enmEditFlag(NodeToIndex(CType(FunctionNodeArray(TreeItem_AdminSetting).Tag, CGsLpPh20PluginTypes.FunctionTreeNodeType)))

            ' These two root views are reviewed again once propagation and restyling are done, and
            ' only when they are open.
            If myAbstractMfpView(TreeItem_PowerManageRoot) IsNot Nothing Then
                ' These two root views are reviewed twice in each update: once in UpdateAdminNode,
                ' and again here after the node texts have changed.
                CType(myAbstractMfpView(TreeItem_PowerManageRoot), MdiChild.AdminSetting.MfpPawerManageInfo).ReviewSubItem()
            End If

            If myAbstractMfpView(TreeItem_IpFilterRoot) IsNot Nothing Then
                CType(myAbstractMfpView(TreeItem_IpFilterRoot), MdiChild.AdminSetting.Network.MfpIPFilteringInfo).ReviewSubItem()
            End If

        End Sub

        ''' <summary>
        ''' Fills the caller's array in place. The array is passed ByVal, but it is a reference, so
        ''' the writes reach UpdateAdminTree.
        ''' </summary>
        Private Sub UpdateAdminNode(ByVal enmEditFlag As Device.Common.CEnumDefine.EEditFlag())
            Dim i As Integer

            For i = 0 To UBound(FunctionValueArray)
                ' Every entry starts as Unregistered. Only admin item types are changed below, so
                ' device, auth, address and box entries stay Unregistered.
                enmEditFlag(i) = Device.Common.CEnumDefine.EEditFlag.Unregistered
                ' Case Is = compares the item's type with each listed value. A type with no case
                ' keeps the Unregistered set on the line above.
                Select Case FunctionValueArray(i)
                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRootType
                        ' An open view reports its own state through ReviewSubItem. A view that is
                        ' not open takes its state from the admin error list, looked up by item
                        ' type.
                        If myAbstractMfpView(i) IsNot Nothing Then
                            ' ReviewSubItem's return value becomes this item's flag directly. The
                            ' cast names the view class expected in this slot, and a view of
                            ' another class there throws InvalidCastException.
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.MfpAdminSetting).ReviewSubItem
                        Else
                            ' Looked up by this item's type, the same value FunctionValueArray
                            ' holds at position i.
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                    ' Each admin case below repeats the same two-way choice, open view or error
                    ' list, with its own view class.
                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOnLineSupportType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.MfpOnlineSupportSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminScanType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.MfpScannerSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxRootType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.MfpFaxSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxMultiLineType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Fax.MfpMultiLineSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                    ' The security, power management, network and IP filter roots are always
                    ' Registered here. Their shown state comes only from their children, through
                    ' the propagation in UpdateAdminTree.
                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSecurityRootType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            ' The result of ReviewSubItem is not used for these roots; their flag
                            ' is set to Registered just after.
                            CType(myAbstractMfpView(i), MdiChild.AdminSetting.MfpSecurityInfo).ReviewSubItem()
                        End If
                        enmEditFlag(i) = Device.Common.CEnumDefine.EEditFlag.Registered

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminPowerManageRootType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            CType(myAbstractMfpView(i), MdiChild.AdminSetting.MfpPawerManageInfo).ReviewSubItem()
                        End If
                        enmEditFlag(i) = Device.Common.CEnumDefine.EEditFlag.Registered

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSleepSettingType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.PowerManage.MfpSleepSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If


                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminWeeklySettingType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.PowerManage.MfpWeeklyTimerSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOperatingDaySettingType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.PowerManage.MfpRunSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If
                    ' The network root follows the same rule as the security and power management
                    ' roots: the open view is reviewed, and its flag is Registered.
                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetworkRootType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            CType(myAbstractMfpView(i), MdiChild.AdminSetting.MfpNetworkInfo).ReviewSubItem()
                        End If
                        enmEditFlag(i) = Device.Common.CEnumDefine.EEditFlag.Registered


                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminDnsType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.MfpDnsSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRawType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.MfpRawSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRootType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.MfpIPFilteringInfo).ReviewSubItem()
                        End If
                        enmEditFlag(i) = Device.Common.CEnumDefine.EEditFlag.Registered

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterAdmissionType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.IPFiltering.MfpAdmissionSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRejectionType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.IPFiltering.MfpRejectionSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetWareType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.MfpNetwereSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If
                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIppType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.MfpIppSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFtpType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.MfpFtpSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSnmpType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.MfpSnmpSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSmbType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.MfpSmbSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAppleTalkType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.MfpAppleTalkSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminBonjourType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.MfpBonjourSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.MfpLdapSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If
                    ' The five LDAP server items share one view class, with one instance per
                    ' index.
                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer1Type
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.LDAP.MfpServerSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If
                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer2Type
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.LDAP.MfpServerSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If
                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer3Type
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.LDAP.MfpServerSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If
                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer4Type
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.LDAP.MfpServerSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If
                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer5Type
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.LDAP.MfpServerSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailSmtpType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.MfpEmailSmtpSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailPopType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.MfpEmailPopSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTcpSocketType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.MfpTcpSocketSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                    Case Is = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTimeCompensationType
                        If myAbstractMfpView(i) IsNot Nothing Then
                            enmEditFlag(i) = CType(myAbstractMfpView(i), MdiChild.AdminSetting.Network.MfpTimeCompensationSetting).ReviewSubItem
                        Else
                            enmEditFlag(i) = _
                                myAdminErrorList.GetEditFlag(FunctionValueArray(i))
                        End If

                End Select
            Next
        End Sub

        ''' <summary>
        ''' Linear search that returns the first match, or -1 when the type is not in the table.
        ''' </summary>
        Private Function NodeToIndex(ByVal enmFunctionTreeNodeType As CGsLpPh20PluginTypes.FunctionTreeNodeType) As Integer
            Dim i As Integer
            Dim intReturnNo As Integer
            intReturnNo = -1
            ' For example, the Tag AdminDnsType finds index 25, equal to TreeItem_Dns. A type
            ' listed twice would always give the earlier index.
            For i = 0 To UBound(FunctionValueArray)
                If FunctionValueArray(i) = enmFunctionTreeNodeType Then
                    intReturnNo = i
                    Exit For
                End If
            Next
            Return intReturnNo
        End Function

        Private Sub UpdateAuthTree(ByVal objDevice As CDevice)
            ' Any exception ends the checks without a message. Flags already set stay set, and
            ' UpdateTree still uses them for the write button.
            Try
                With objDevice
                    ' CheckAuthSettingUpdate sets only flags, while the track and user checks also
                    ' set their own node text.
                    CheckAuthSettingUpdate(.DeviceData.Authentication.AuthSetting)
                    ' If an earlier check throws, the later checks and the root text are skipped,
                    ' and their flags stay False from ClearUpdateCounter.
                    CheckTrackUpdate(.DeviceData.Authentication.TrackCollection)
                    CheckUserUpdate(.DeviceData.Authentication.UserCollection)
                End With

                ' The auth root shows the combined state of itself and its track and user items,
                ' with error taking priority over edited.
                If IsAuthSettingError() = True Then
                    SetNodeText(NodeType.OnError, TreeItem_AuthSetting)
                Else
                    If IsAuthSettingEdited() = True Then
                        SetNodeText(NodeType.Edited, TreeItem_AuthSetting)
                    Else
                        SetNodeText(NodeType.Normal, TreeItem_AuthSetting)
                    End If
                End If
            Catch ex As Exception
            Finally
            End Try
        End Sub

        ''' <summary>
        ''' Or reads all three flags; any one True makes the result True. For example, an error in
        ''' the user list alone gives True.
        ''' </summary>
        Private Function IsAuthSettingError() As Boolean
            Return myIsErrorNode(TreeItem_AuthSetting) Or
                myIsErrorNode(TreeItem_TrackSetting) Or
                myIsErrorNode(TreeItem_UserSetting)
        End Function

        Private Function IsAuthSettingEdited() As Boolean
            Return myIsEditedNode(TreeItem_AuthSetting) Or
                myIsEditedNode(TreeItem_TrackSetting) Or
                myIsEditedNode(TreeItem_UserSetting)
        End Function

        ''' <summary>
        ''' Sets only the flags. The auth root's text is set afterwards by UpdateAuthTree from the
        ''' combined state. Error wins over edited, so at most one of the two is set.
        ''' </summary>
        Private Sub CheckAuthSettingUpdate(ByVal objAuthSetting As UserAuth.CAuthSetting)
            If Utility.CAuthSetting.IsError(objAuthSetting) = True Then
                myIsErrorNode(TreeItem_AuthSetting) = True
            Else
                If Utility.CAuthSetting.IsEdited(objAuthSetting) = True Then
                    myIsEditedNode(TreeItem_AuthSetting) = True
                End If
            End If
        End Sub

        ''' <summary>
        ''' Error wins over edited, so at most one of the two flags is set for this item.
        ''' </summary>
        Private Sub CheckTrackUpdate(ByVal objTrackCollection As UserAuth.CTrackInfoCollection)
            ' Sets the node text at once, unlike CheckAuthSettingUpdate. The track node shows its
            ' own state, while the auth root shows the combined state.
            Dim intFunctionItem As Integer = TreeItem_TrackSetting
            If Utility.CTrack.IsError(objTrackCollection) = True Then
                SetNodeText(NodeType.OnError, intFunctionItem)
                myIsErrorNode(intFunctionItem) = True
            Else
                If Utility.CTrack.IsEdited(objTrackCollection) = True Then
                    SetNodeText(NodeType.Edited, intFunctionItem)
                    myIsEditedNode(intFunctionItem) = True
                Else
                    SetNodeText(NodeType.Normal, intFunctionItem)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Same pattern as CheckTrackUpdate, for the user item and its collection.
        ''' </summary>
        Private Sub CheckUserUpdate(ByVal objUserCollection As UserAuth.CUserInfoCollection)
            Dim intFunctionItem As Integer = TreeItem_UserSetting
            If Utility.CUser.IsError(objUserCollection) = True Then
                SetNodeText(NodeType.OnError, intFunctionItem)
                myIsErrorNode(intFunctionItem) = True
            Else
                If Utility.CUser.IsEdited(objUserCollection) = True Then
                    SetNodeText(NodeType.Edited, intFunctionItem)
                    myIsEditedNode(intFunctionItem) = True
                Else
                    SetNodeText(NodeType.Normal, intFunctionItem)
                End If
            End If
        End Sub

        Private Sub UpdateAddressTree(ByVal objDevice As CDevice)
            ' Same silent exception handling as UpdateAuthTree. The address root shows the
            ' combined state of the six address items.
            Try
                With objDevice
                    ' Each of the six checks writes only its own item's flags and text, so their
                    ' order does not change the result.
                    CheckAbbrUpdate(.DeviceData.Address.AbbrCollection)
                    CheckGroupAbbrUpdate(.DeviceData.Address.GroupAbbrCollection)
                    CheckProgramKeyUpdate(.DeviceData.Address.ProgramKeyCollection)
                    ' For the edited check, title and text compare the permanent setting in
                    ' DeviceData with the one in DeviceDataB02.
                    CheckSubjectUpdate(.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.SubjectSettingList,
                                       .DeviceData.DeviceAdminSetting.PermanentSetting,
                                       .DeviceDataB02.DeviceAdminSetting.PermanentSetting)
                    CheckContentUpdate(.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.ContentSettingList,
                                       .DeviceData.DeviceAdminSetting.PermanentSetting,
                                       .DeviceDataB02.DeviceAdminSetting.PermanentSetting)
                    ' Prefix and suffix share one tree item, so one check covers both collections.
                    CheckPrefixSuffixUpdate(.DeviceData.DeviceAdminSetting.PermanentSetting.Scan.PrefixSettingList,
                                            .DeviceData.DeviceAdminSetting.PermanentSetting.Scan.SuffixSettingList)
                End With

                If IsAddressSettingError() = True Then
                    SetNodeText(NodeType.OnError, TreeItem_AddressInfo)
                Else
                    If IsAddressSettingEdited() = True Then
                        SetNodeText(NodeType.Edited, TreeItem_AddressInfo)
                    Else
                        SetNodeText(NodeType.Normal, TreeItem_AddressInfo)
                    End If
                End If

            Catch ex As Exception
            Finally
            End Try
        End Sub

        ''' <summary>
        ''' The address root's own slot is not part of the result; only the six child items count.
        ''' </summary>
        Private Function IsAddressSettingError() As Boolean
            Return myIsErrorNode(TreeItem_AddressSetting) Or
                   myIsErrorNode(TreeItem_GroupSetting) Or
                   myIsErrorNode(TreeItem_ProgramKeySetting) Or
                   myIsErrorNode(TreeItem_TitleSetting) Or
                   myIsErrorNode(TreeItem_TextSetting) Or
                   myIsErrorNode(TreeItem_PrefixSetting)
        End Function

        Private Function IsAddressSettingEdited() As Boolean
            Return myIsEditedNode(TreeItem_AddressSetting) Or
                   myIsEditedNode(TreeItem_GroupSetting) Or
                   myIsEditedNode(TreeItem_ProgramKeySetting) Or
                   myIsEditedNode(TreeItem_TitleSetting) Or
                   myIsEditedNode(TreeItem_TextSetting) Or
                   myIsEditedNode(TreeItem_PrefixSetting)
        End Function

        ''' <summary>
        ''' Duplicate counts as an error, so it disables writing.
        ''' </summary>
        Private Function IsAdminSettingError(ByVal enmEditFlag As Device.Common.CEnumDefine.EEditFlag) As Boolean
            Select Case enmEditFlag
                Case Device.Common.CEnumDefine.EEditFlag.Error,
                     Device.Common.CEnumDefine.EEditFlag.Duplicate
                    Return True

                Case Else
                    Return False
            End Select
        End Function

        ''' <summary>
        ''' Registered and Unregistered count as neither edited nor error.
        ''' </summary>
        Private Function IsAdminSettingEdited(ByVal enmEditFlag As Device.Common.CEnumDefine.EEditFlag) As Boolean
            Select Case enmEditFlag
                Case Device.Common.CEnumDefine.EEditFlag.Add,
                     Device.Common.CEnumDefine.EEditFlag.Delete,
                     Device.Common.CEnumDefine.EEditFlag.Update
                    Return True

                Case Else
                    Return False
            End Select
        End Function

        ''' <summary>
        ''' Speed dials use TreeItem_AddressSetting as their tree item. Error is checked first, and
        ''' edited only when there is no error.
        ''' </summary>
        Private Sub CheckAbbrUpdate(ByVal objAbbrCollection As Address.CAbbrCollection)
            Dim intFunctionItem As Integer = TreeItem_AddressSetting
            If Utility.CAbbr.IsError(objAbbrCollection) = True Then
                SetNodeText(NodeType.OnError, intFunctionItem)
                myIsErrorNode(intFunctionItem) = True
            Else
                If Utility.CAbbr.IsEdited(objAbbrCollection) = True Then
                    SetNodeText(NodeType.Edited, intFunctionItem)
                    myIsEditedNode(intFunctionItem) = True
                Else
                    SetNodeText(NodeType.Normal, intFunctionItem)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Same pattern for group numbers, on TreeItem_GroupSetting.
        ''' </summary>
        Private Sub CheckGroupAbbrUpdate(ByVal objGroupAbbrCollection As Address.CGroupAbbrCollection)
            Dim intFunctionItem As Integer = TreeItem_GroupSetting
            If Utility.CGroupAbbr.IsError(objGroupAbbrCollection) = True Then
                SetNodeText(NodeType.OnError, intFunctionItem)
                myIsErrorNode(intFunctionItem) = True
            Else
                If Utility.CGroupAbbr.IsEdited(objGroupAbbrCollection) = True Then
                    SetNodeText(NodeType.Edited, intFunctionItem)
                    myIsEditedNode(intFunctionItem) = True
                Else
                    SetNodeText(NodeType.Normal, intFunctionItem)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Same pattern for program keys, on TreeItem_ProgramKeySetting.
        ''' </summary>
        Private Sub CheckProgramKeyUpdate(ByVal objProgramKeyCollection As Address.CProgramKeyCollection)
            Dim intFunctionItem As Integer = TreeItem_ProgramKeySetting
            If Utility.CProgramKey.IsError(objProgramKeyCollection) = True Then
                SetNodeText(NodeType.OnError, intFunctionItem)
                myIsErrorNode(intFunctionItem) = True
            Else
                If Utility.CProgramKey.IsEdited(objProgramKeyCollection) = True Then
                    SetNodeText(NodeType.Edited, intFunctionItem)
                    myIsEditedNode(intFunctionItem) = True
                Else
                    SetNodeText(NodeType.Normal, intFunctionItem)
                End If
            End If
        End Sub

        ''' <summary>
        ''' The error check reads only the subject list, while the edited check compares the two
        ''' permanent settings, so the two tests look at different data.
        ''' </summary>
        Private Sub CheckSubjectUpdate(ByVal objSubjectSettingList As AdminSetting.Permanent.Parameter.CSubjectSettingCollection,
                                       ByVal objParmanentSetting As AdminSetting.CDevicePermanentSetting,
                                       ByVal objOriginalParmanentSetting As AdminSetting.CDevicePermanentSetting)
            Dim intFunctionItem As Integer = TreeItem_TitleSetting

            If Utility.CSubjectContent.IsSubjectError(objSubjectSettingList) = True Then
                SetNodeText(NodeType.OnError, intFunctionItem)
                myIsErrorNode(intFunctionItem) = True
            Else

                If Utility.CSubjectContent.IsSubjectEdited(objParmanentSetting, objOriginalParmanentSetting) = True Then
                    SetNodeText(NodeType.Edited, intFunctionItem)
                    myIsEditedNode(intFunctionItem) = True
                Else
                    SetNodeText(NodeType.Normal, intFunctionItem)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Same split for text settings: the content list is used for errors, and the two permanent
        ''' settings for edits.
        ''' </summary>
        Private Sub CheckContentUpdate(ByVal objContentSettingList As AdminSetting.Permanent.Parameter.CContentSettingCollection,
                                       ByVal objParmanentSetting As AdminSetting.CDevicePermanentSetting,
                                       ByVal objOriginalParmanentSetting As AdminSetting.CDevicePermanentSetting)
            Dim intFunctionItem As Integer = TreeItem_TextSetting

            If Utility.CSubjectContent.IsContentError(objContentSettingList) = True Then
                SetNodeText(NodeType.OnError, intFunctionItem)
                myIsErrorNode(intFunctionItem) = True
            Else

                If Utility.CSubjectContent.IsContentEdited(objParmanentSetting, objOriginalParmanentSetting) = True Then
                    SetNodeText(NodeType.Edited, intFunctionItem)
                    myIsEditedNode(intFunctionItem) = True
                Else
                    SetNodeText(NodeType.Normal, intFunctionItem)
                End If
            End If
        End Sub

        ''' <summary>
        ''' The first condition that holds wins, checked in this order: prefix error, suffix error,
        ''' prefix edited, suffix edited.
        ''' </summary>
        Private Sub CheckPrefixSuffixUpdate(ByVal objPrefixSettingCollection As AdminSetting.Permanent.Parameter.CPrefixSettingCollection,
                                            ByVal objSuffixSettingCollection As AdminSetting.Permanent.Parameter.CSuffixSettingCollection)
            Dim intFunctionItem As Integer = TreeItem_PrefixSetting

            If Utility.CPrefixSuffix.IsPrefixError(objPrefixSettingCollection) = True Then
                SetNodeText(NodeType.OnError, intFunctionItem)
                myIsErrorNode(intFunctionItem) = True
            ElseIf Utility.CPrefixSuffix.IsSuffixError(objSuffixSettingCollection) = True Then
                SetNodeText(NodeType.OnError, intFunctionItem)
                myIsErrorNode(intFunctionItem) = True
            ElseIf Utility.CPrefixSuffix.IsPrefixEdited(objPrefixSettingCollection) = True Then
                SetNodeText(NodeType.Edited, intFunctionItem)
                myIsEditedNode(intFunctionItem) = True
            ElseIf Utility.CPrefixSuffix.IsSuffixEdited(objSuffixSettingCollection) = True Then
                SetNodeText(NodeType.Edited, intFunctionItem)
                myIsEditedNode(intFunctionItem) = True
            Else
                SetNodeText(NodeType.Normal, intFunctionItem)
            End If
        End Sub

        ''' <summary>
        ''' The three display styles SetNodeText can apply: plain text, text with the edited suffix,
        ''' and text with the error suffix.
        ''' </summary>
        Private Enum NodeType
            Normal
            Edited
            OnError
        End Enum

        ''' <summary>
        ''' Rebuilds the label from the base text in FunctionStringArray every time, so repeated
        ''' calls never pile up suffixes. Does nothing for a node that has not been created.
        ''' </summary>
        Private Sub SetNodeText(ByVal enmNodeType As NodeType, ByVal intFunctionItem As Integer)
            ' Each case builds a new Font from the node's current font name and size, so repeated
            ' calls keep the size the node already has.
            Dim singleFont As System.Drawing.Font = Nothing
            If FunctionNodeArray(intFunctionItem) IsNot Nothing Then
                Dim strDisplayMsg As String = FunctionStringArray(intFunctionItem)
                Dim myNode As TreeNode = FunctionNodeArray(intFunctionItem)
                Select Case enmNodeType
                    Case NodeType.Normal
                        strDisplayMsg = strDisplayMsg
                        singleFont = New System.Drawing.Font(myNode.NodeFont.Name, myNode.NodeFont.Size, System.Drawing.FontStyle.Regular)

                    Case NodeType.Edited
                        strDisplayMsg = strDisplayMsg & "(" & myEditedResource & ")"
                        ' Pads with as many spaces as the text already has. For example, a 12
                        ' character label with its suffix gets 12 spaces, 24 characters in all.
                        strDisplayMsg = strDisplayMsg & Space(Len(strDisplayMsg))
                        ' Edited is bold, error is bold italic and normal is regular, each in the
                        ' node's current font name and size.
                        singleFont = New System.Drawing.Font(myNode.NodeFont.Name, myNode.NodeFont.Size, System.Drawing.FontStyle.Bold)

                    Case NodeType.OnError
                        strDisplayMsg = strDisplayMsg & "(" & myErrorResource & ")"
                        strDisplayMsg = strDisplayMsg & Space(Len(strDisplayMsg))
                        singleFont = New System.Drawing.Font(myNode.NodeFont.Name, myNode.NodeFont.Size, System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Bold)
                End Select

                If myNode.NodeFont IsNot Nothing Then
                    myNode.NodeFont = singleFont
                End If

                myNode.Text = strDisplayMsg
                myNode = Nothing
            End If
        End Sub

        ''' <summary>
        ''' A mode that is not listed, such as "Abbr", "GroupAbbr" or "UniversalSend", reaches the
        ''' end without a Return and gives False.
        ''' </summary>
        Public Function IsEnableSendMode(ByVal strSendGroup As String, ByVal strSendMode As String, ByVal objDeviceInfo As CDevice) As Boolean
            Select Case strSendGroup
                ' The DoNotCare group allows every mode without checking the device.
                Case "DoNotCare"
                    Return True
                Case Else
                    Exit Select
            End Select

            Select Case strSendMode
                Case "Email"
                    ' Email ignores the send group.
                    Return IsSupportEmail(objDeviceInfo)
                Case "Ftp"
                    Return IsSupportFtp(objDeviceInfo, strSendGroup)
                Case "Smb"
                    Return IsSupportSmb(objDeviceInfo, strSendGroup)
                Case "Fax"
                    ' IsSupportFax returns True only for an empty group. So
                    ' IsEnableSendMode("Fax", "Fax", device) gives False, while
                    ' IsEnableSendMode("", "Fax", device) follows the device's fax support.
                    Return IsSupportFax(objDeviceInfo, strSendGroup)
                Case "Box"
                    Return IsSupportBox(objDeviceInfo)
                Case "Ifax"
                    Return IsSupportIfax()
            End Select
        End Function

        ''' <summary>
        ''' Any group other than Scan or Fax returns False, the default value of a Function that
        ''' reaches its end without a Return.
        ''' </summary>
        Public Function IsEnableSendGroup(ByVal objDeviceInfo As CDevice, ByVal strSendGroup As String) As Boolean
            Select Case strSendGroup
                Case "Scan"
                    With objDeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.SupportFunction
                        Return .IsSupportScan
                    End With

                Case "Fax"
                    With objDeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.SupportFunction
                        Return .IsSupportFax
                    End With
            End Select

        End Function

        Public Function IsSupportEmail(ByVal objDeviceInfo As CDevice) As Boolean
            Try
                With objDeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.SupportFunction
                    Return True
                End With

            Catch ex As Exception
                Return False
            End Try

        End Function

        ''' <summary>
        ''' Never available for the Fax group; otherwise it follows scan support. If part of the
        ''' device data is missing, the With throws and the result is False.
        ''' </summary>
        Public Function IsSupportFtp(ByVal objDeviceInfo As CDevice, ByVal strSendGroup As String) As Boolean
            Try
                Select Case strSendGroup
                    Case "Fax"
                        Return False
                    Case Else
                        Exit Select
                End Select

                With objDeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.SupportFunction
                    Return .IsSupportScan
                End With

            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Same rule as FTP: never available for the Fax group, otherwise it follows scan support.
        ''' </summary>
        Public Function IsSupportSmb(ByVal objDeviceInfo As CDevice, ByVal strSendGroup As String) As Boolean
            Try
                Select Case strSendGroup
                    Case "Fax"
                        Return False
                    Case Else
                        Exit Select
                End Select

                With objDeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.SupportFunction
                    Return .IsSupportScan
                End With

            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Fax support is read only when the group string is empty; any non-empty group gives
        ''' False.
        ''' </summary>
        Public Function IsSupportFax(ByVal objDeviceInfo As CDevice, ByVal strSendGroup As String) As Boolean
            Try
                Select Case strSendGroup
                    Case ""
                        With objDeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.SupportFunction
                            Return .IsSupportFax
                        End With
                    Case Else
                        Return False
                End Select

            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Same rule for the second fax line.
        ''' </summary>
        Public Function IsSupportFax2nd(ByVal objDeviceInfo As CDevice, ByVal strSendGroup As String) As Boolean
            Try
                Select Case strSendGroup
                    Case ""
                        With objDeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.SupportFunction
                            Return .IsSupportFax2nd
                        End With
                    Case Else
                        Return False
                End Select

            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The HDD Installed text is compared with "True" without regard to case, so "true" and
        ''' "TRUE" both count. Any other text, or a missing part of the device data, gives False.
        ''' </summary>
        Public Function IsSupportBox(ByVal objDeviceInfo As CDevice) As Boolean
            Try
                If objDeviceInfo.DeviceData.DeviceAdminSetting.DeviceDetailInfo.LoadingOption.Hdd.Installed.ToUpper.Equals(Boolean.TrueString.ToUpper) Then
                    Return True
                End If

                Return False

            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Function IsSupportIfax() As Boolean
            Try
                Return False
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Used by CreateListColumn to choose the track columns. There is no Try here, so missing
        ''' authentication data throws to the caller.
        ''' </summary>
        Public Function IsTrackTypePassword(ByVal objDeviceInfo As CDevice) As Boolean
            If objDeviceInfo.DeviceData.Authentication.AuthSetting.SimpleAuthenticateMode = UserAuth.CAuthSetting.EAuthModeSimple.TrackPasswordOnly Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Compares the auth type string exactly with "Server"; the overload below does the same on
        ''' a plain string.
        ''' </summary>
        Public Function IsAuthTypeServer(ByVal objDeviceInfo As CDevice) As Boolean
            If objDeviceInfo.DeviceData.Authentication.AuthSetting.AuthMode.AuthType = "Server" Then
                Return True
            End If
            Return False
        End Function

        Public Function IsTrackOnWith(ByVal objDeviceInfo As CDevice) As Boolean
            ' True only for the exact track type string "OnWithUserAuthentication".
            If objDeviceInfo.DeviceData.Authentication.AuthSetting.TrackMode.TrackType = "OnWithUserAuthentication" Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Keeps the write button and the write-to-device menu item in step.
        ''' </summary>
        Public Sub SetEnabledWriteButton(ByVal blnEnabled As Boolean)
            ' Needs both myWriteButton and myFDeviceView, so it can run only after FDeviceView has
            ' been set.
            myWriteButton.Enabled = blnEnabled
            myFDeviceView.mnuWriteToDevice.Enabled = blnEnabled
        End Sub

        ''' <summary>
        ''' Reads the resource on every call, unlike the labels cached in the constructor. NoSetting
        ''' and unknown modes give an empty string.
        ''' </summary>
        Public Function GetAuthModeDisplayExpression(ByVal objAuthSetting As UserAuth.CAuthSetting) As String
            Select Case objAuthSetting.SimpleAuthenticateMode
                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.None
                    Return Library.CResource.GetResource("AuthModeSimple_None", "", "")

                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.TrackAccount
                    Return Library.CResource.GetResource("AuthModeSimple_TrackAccount", "", "")

                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.TrackPasswordOnly
                    Return Library.CResource.GetResource("AuthModeSimple_TrackPasswordOnly", "", "")

                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.UserAuth
                    Return Library.CResource.GetResource("AuthModeSimple_UserAuth", "", "")

                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.UserAuthAndTrack
                    Return Library.CResource.GetResource("AuthModeSimple_UserAuthAndTrack", "", "")

                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.NoSetting
                    Return ""

                Case Else
                    Return ""

            End Select
        End Function

        ''' <summary>
        ''' Userが有効かどうか
        ''' </summary>
        ''' <param name="objAuthSetting"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function DoUserSetting(ByVal objAuthSetting As UserAuth.CAuthSetting) As Boolean
            ' True only for UserAuth and UserAuthAndTrack.
            Select Case objAuthSetting.SimpleAuthenticateMode
                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.None
                    Return False

                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.TrackAccount
                    Return False

                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.TrackPasswordOnly
                    Return False

                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.UserAuth
                    Return True

                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.UserAuthAndTrack
                    Return True

                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.NoSetting
                    Return False

                Case Else
                    Return False
            End Select
        End Function

        ''' <summary>
        ''' Trackが有効かどうか
        ''' </summary>
        ''' <param name="objAuthSetting"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function DoTrackSetting(ByVal objAuthSetting As UserAuth.CAuthSetting) As Boolean
            ' True for TrackAccount, TrackPasswordOnly and UserAuthAndTrack.
            Select Case objAuthSetting.SimpleAuthenticateMode
                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.None
                    Return False

                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.TrackAccount
                    Return True

                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.TrackPasswordOnly
                    Return True

                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.UserAuth
                    Return False

                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.UserAuthAndTrack
                    Return True

                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.NoSetting
                    Return False

                Case Else
                    Return False
            End Select
        End Function

        ''' <summary>
        ''' 認証設定を行うか
        ''' </summary>
        ''' <param name="objAuthSetting"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function DoAuthSetting(ByVal objAuthSetting As UserAuth.CAuthSetting) As Boolean
            ' False only for None. NoSetting and unknown modes are treated as needing auth
            ' settings.
            Select Case objAuthSetting.SimpleAuthenticateMode
                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.None
                    Return False

                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.TrackAccount
                    Return True

                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.TrackPasswordOnly
                    Return True

                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.UserAuth
                    Return True

                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.UserAuthAndTrack
                    Return True

                Case Is = UserAuth.CAuthSetting.EAuthModeSimple.NoSetting
                    Return True

                Case Else
                    Return True
            End Select
        End Function

        ''' <summary>
        ''' Same test as the CDevice overload, for a caller that already holds the auth type string.
        ''' </summary>
        Public Function IsAuthTypeServer(ByVal strAuthType As String) As Boolean
            If strAuthType = "Server" Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' For example, ("Server", "ActiveDirectory") gives True, while ("", "ActiveDirectory")
        ''' gives False.
        ''' </summary>
        Public Function IsActiveDirectory(ByVal strAuthType As String, ByVal strServerType As String) As Boolean
            ' The server type counts only when the auth type is "Server".
            If strAuthType = "Server" Then
                If strServerType = "ActiveDirectory" Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Matches "Nds" exactly, and only under the "Server" auth type.
        ''' </summary>
        Public Function IsNDS(ByVal strAuthType As String, ByVal strServerType As String) As Boolean
            If strAuthType = "Server" Then
                If strServerType = "Nds" Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End Function

        Public Function IsNTLM(ByVal strAuthType As String, ByVal strServerType As String) As Boolean
            If strAuthType = "Server" Then
                ' Both "Ntlm" and "Ntlmv2" count.
                If strServerType = "Ntlm" Or strServerType = "Ntlmv2" Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Redraws the group and program key lists and their counts after a speed dial is deleted.
        ''' Only views that are open are touched.
        ''' </summary>
        Public Sub UpdateListViewByDeleteSpeedDial()
            UpdateListViewItem(TreeItem_GroupSetting)

            UpdateListViewItem(TreeItem_ProgramKeySetting)
        End Sub

        Public Sub UpdateListViewByDeleteGroupAbbr()
            ' After a group is deleted, only the program key list is redrawn; the group list is
            ' not touched here.
            UpdateListViewItem(TreeItem_ProgramKeySetting)
        End Sub

        ''' <summary>
        ''' Each handled view has its list redrawn first and its data count updated second.
        ''' </summary>
        Private Sub UpdateListViewItem(ByVal intFunctionItem As Integer)
            ' A closed view has Nothing in its slot and is skipped, so the caller need not check.
            If myAbstractMfpView(intFunctionItem) IsNot Nothing Then
                ' Only the group and program key items are handled; any other index does nothing.
                Select Case intFunctionItem
                    Case TreeItem_GroupSetting
                        With CType(myAbstractMfpView(intFunctionItem), MdiChild.AddressSetting.MfpGroupSetting)
                            .ReDispListView()
                            .GetDataCount()
                        End With

                    Case TreeItem_ProgramKeySetting
                        With CType(myAbstractMfpView(intFunctionItem), MdiChild.AddressSetting.MfpProgramKeySetting)
                            .ReDispListView()
                            .GetDataCount()
                        End With
                End Select
            End If

        End Sub

        Private myTrackListColumn As CListView.CListColumnCollection
        ''' <summary>
        ''' Filled by CreateListColumn. Replacing it through the setter changes the layout every
        ''' later reader sees.
        ''' </summary>
        Public Property TrackListColumn As CListView.CListColumnCollection
            Get
                Return myTrackListColumn
            End Get
            Set(value As CListView.CListColumnCollection)
                myTrackListColumn = value
            End Set
        End Property

        Private myUserListColumn As CListView.CListColumnCollection
        Public Property UserListColumn As CListView.CListColumnCollection
            Get
                Return myUserListColumn
            End Get
            Set(value As CListView.CListColumnCollection)
                myUserListColumn = value
            End Set
        End Property

        Private myAbbrListColumn As CListView.CListColumnCollection
        Public Property AbbrListColumn As CListView.CListColumnCollection
            Get
                Return myAbbrListColumn
            End Get
            Set(value As CListView.CListColumnCollection)
                myAbbrListColumn = value
            End Set
        End Property

        Private myGroupAbbrListColumn As CListView.CListColumnCollection
        Public Property GroupAbbrListColumn As CListView.CListColumnCollection
            Get
                Return myGroupAbbrListColumn
            End Get
            Set(value As CListView.CListColumnCollection)
                myGroupAbbrListColumn = value
            End Set
        End Property

        Private myProgramKeyListColumn As CListView.CListColumnCollection
        Public Property ProgramKeyListColumn As CListView.CListColumnCollection
            Get
                Return myProgramKeyListColumn
            End Get
            Set(value As CListView.CListColumnCollection)
                myProgramKeyListColumn = value
            End Set
        End Property

        Private myPrefixSuffixListColumn As CListView.CListColumnCollection
        Public Property PrefixSuffixListColumn As CListView.CListColumnCollection
            Get
                Return myPrefixSuffixListColumn
            End Get
            Set(value As CListView.CListColumnCollection)
                myPrefixSuffixListColumn = value
            End Set
        End Property

        Private mySubjectListColumn As CListView.CListColumnCollection
        Public Property SubjectListColumn As CListView.CListColumnCollection
            Get
                Return mySubjectListColumn
            End Get
            Set(value As CListView.CListColumnCollection)
                mySubjectListColumn = value
            End Set
        End Property

        Private myContentListColumn As CListView.CListColumnCollection
        Public Property ContentListColumn As CListView.CListColumnCollection
            Get
                Return myContentListColumn
            End Get
            Set(value As CListView.CListColumnCollection)
                myContentListColumn = value
            End Set
        End Property

        Private myBoxListColumn As CListView.CListColumnCollection
        Public Property BoxListColumn As CListView.CListColumnCollection
            Get
                Return myBoxListColumn
            End Get
            Set(value As CListView.CListColumnCollection)
                myBoxListColumn = value
            End Set
        End Property

        Private myDeviceBasicInfoColumn As CListView.CListColumnCollection
        Public Property DeviceBasicInfoColumn As CListView.CListColumnCollection
            Get
                Return myDeviceBasicInfoColumn
            End Get
            Set(value As CListView.CListColumnCollection)
                myDeviceBasicInfoColumn = value
            End Set
        End Property

        Private myDeviceLastAccessInfoColumn As CListView.CListColumnCollection
        Public Property DeviceLastAccessInfoColumn As CListView.CListColumnCollection
            Get
                Return myDeviceLastAccessInfoColumn
            End Get
            Set(value As CListView.CListColumnCollection)
                myDeviceLastAccessInfoColumn = value
            End Set
        End Property

        Private myDeviceStatusInfoColumn As CListView.CListColumnCollection
        Public Property DeviceStatusInfoColumn As CListView.CListColumnCollection
            Get
                Return myDeviceStatusInfoColumn
            End Get
            Set(value As CListView.CListColumnCollection)
                myDeviceStatusInfoColumn = value
            End Set
        End Property

        Private myDeviceOptionInfoColumn As CListView.CListColumnCollection
        Public Property DeviceOptionInfoColumn As CListView.CListColumnCollection
            Get
                Return myDeviceOptionInfoColumn
            End Get
            Set(value As CListView.CListColumnCollection)
                myDeviceOptionInfoColumn = value
            End Set
        End Property

        Private myDeviceFWVersionInfoColumn As CListView.CListColumnCollection
        Public Property DeviceFWVersionInfoColumn As CListView.CListColumnCollection
            Get
                Return myDeviceFWVersionInfoColumn
            End Get
            Set(value As CListView.CListColumnCollection)
                myDeviceFWVersionInfoColumn = value
            End Set
        End Property

        Private myDeviceCounterInfoColumn As CListView.CListColumnCollection
        Public Property DeviceCounterInfoColumn As CListView.CListColumnCollection
            Get
                Return myDeviceCounterInfoColumn
            End Get
            Set(value As CListView.CListColumnCollection)
                myDeviceCounterInfoColumn = value
            End Set
        End Property

        Private myRunSettingColumn As CListView.CListColumnCollection
        Public Property RunSettingColumn As CListView.CListColumnCollection
            Get
                Return myRunSettingColumn
            End Get
            Set(value As CListView.CListColumnCollection)
                myRunSettingColumn = value
            End Set
        End Property

        ''' <summary>
        ''' Each call replaces every layout field with the factory results, dropping any collections
        ''' set earlier through the property setters.
        ''' </summary>
        Public Sub CreateListColumn(ByVal objDeviceInfo As CDevice)

            ' The track columns depend on the device's track mode at the moment this runs. A later
            ' mode change is picked up only if this is called again.
            myTrackListColumn = Utility.CTrack.CreateListColumns(IsTrackTypePassword(objDeviceInfo))

            myUserListColumn = Utility.CUser.CreateListColumns()

            myAbbrListColumn = Utility.CAbbr.CreateListColumns()

            myGroupAbbrListColumn = Utility.CGroupAbbr.CreateListColumns()

            myProgramKeyListColumn = Utility.CProgramKey.CreateListColumns()

            myPrefixSuffixListColumn = Utility.CPrefixSuffix.CreateListColumns()

            mySubjectListColumn = Utility.CSubjectContent.CreateListSubjectColumns()

            myContentListColumn = Utility.CSubjectContent.CreateListContentColumns()

            myBoxListColumn = Utility.CBox.CreateListColumns()

            myDeviceBasicInfoColumn = Utility.CDeviceBasicInfo.CreateBasicListColumns()

            myDeviceLastAccessInfoColumn = Utility.CDeviceBasicInfo.CreateLastAccessListColumns()

            myDeviceStatusInfoColumn = Utility.CDeviceBasicInfo.CreateDeviceStatusListColumns()

            ' The option and firmware version layouts come from the same factory call, made once
            ' for each.
            myDeviceOptionInfoColumn = Utility.CDeviceSystemInfo.CreateListColumns()

            myDeviceFWVersionInfoColumn = Utility.CDeviceSystemInfo.CreateListColumns()

            myDeviceCounterInfoColumn = Utility.CDeviceCounterInfo.CreateListColumns()

            myRunSettingColumn = Utility.CRunSetting.CreateListColumns()
        End Sub

        ''' <summary>
        ''' Seven weekday labels, 0 to 6, filled by the constructor.
        ''' </summary>
        Private myWeekDayName(6) As String

        Public Function GetWeekDayName(ByVal intWeekDay As Integer) As String
            ' 0 is Sunday through 6 for Saturday. A value outside 0 to 6 throws
            ' IndexOutOfRangeException.
            Return myWeekDayName(intWeekDay)
        End Function

        ''' <summary>
        ''' For example, a date that falls on a Wednesday gives Weekday 4 and index 3.
        ''' </summary>
        Public Function GetWeekDayNameByDate(ByVal strDate As String) As String
            If IsDate(strDate) = True Then
                ' Weekday with Sunday as the first day returns 1 to 7, so a Sunday gives 1 and
                ' index 0. IsDate and CDate follow the current culture, and text that is not a
                ' date gives an empty string.
                Return GetWeekDayName(Weekday(CDate(strDate), FirstDayOfWeek.Sunday) - 1)
            Else
                Return ""
            End If
        End Function

        Private myStartRunning As String

        ''' <summary>
        ''' Written only by the constructor and UpdateTree.
        ''' </summary>
        Private myAdminSettingEdited As Boolean

        ''' <summary>
        ''' Value as of the last UpdateTree; False before the first one.
        ''' </summary>
        Public ReadOnly Property AdminSettingOnError() As Boolean
            Get
                Return myAdminSettingOnError
            End Get
        End Property

        ''' <summary>
        ''' True after an update whose admin root flag was Add, Delete or Update.
        ''' </summary>
        Public ReadOnly Property AdminSettingOnEdited() As Boolean
            Get
                Return myAdminSettingEdited
            End Get
        End Property

        ''' <summary>
        ''' Written only by the constructor and UpdateTree.
        ''' </summary>
        Private myAdminSettingOnError As Boolean

        Private myRunSettingDispYear As Integer
        ''' <summary>
        ''' The setter has no range check and stores any year.
        ''' </summary>
        Public Property RunSettingDispYear As Integer
            Get
                Return myRunSettingDispYear
            End Get
            Set(value As Integer)
                myRunSettingDispYear = value
            End Set
        End Property

        Private myRunSettingDispMonth As Integer
        ''' <summary>
        ''' The constructor starts it at 1 to 12, but the setter stores any value, including 0 or
        ''' 13.
        ''' </summary>
        Public Property RunSettingDispMonth As Integer
            Get
                Return myRunSettingDispMonth
            End Get
            Set(value As Integer)
                myRunSettingDispMonth = value
            End Set
        End Property

#Region "IPFilteringの反映"
        ''' <summary>
        ''' Reloads the admission and rejection views from the given settings, then reviews them.
        ''' Both views must be open, because they are used without a Nothing check and a missing one
        ''' throws NullReferenceException.
        ''' </summary>
        Public Sub UpDateIpfilteringTree(ByVal objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)

            ' CType on Nothing gives Nothing, so a closed view fails on the next line, not here.
            Dim objAdmissionSetting = CType(myAbstractMfpView(TreeItem_IpFilterAdmission), MdiChild.AdminSetting.Network.IPFiltering.MfpAdmissionSetting)
            objAdmissionSetting.ResetObjectToGUI(objDeviceAdminSetting)
            ' ReviewSubItem runs after the reload, so the review sees the new settings.
            objAdmissionSetting.ReviewSubItem()

            ' The rejection view is reached only after the admission steps succeed. If they throw,
            ' this view is not reloaded.
            Dim objRejectionSetting = CType(myAbstractMfpView(TreeItem_IpFilterRejection), MdiChild.AdminSetting.Network.IPFiltering.MfpRejectionSetting)
            objRejectionSetting.ResetObjectToGUI(objDeviceAdminSetting)
            objRejectionSetting.ReviewSubItem()

        End Sub

#End Region

    End Class

End Namespace
