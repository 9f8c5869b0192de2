Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility


Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.MdiChild.AdminSetting.Common.ErrorList
    ''' <summary>
    ''' CErrorControl turns the validation errors reported for the administrator settings into
    ''' CErrorItem entries. Each entry names the settings screen control (a CConst.TypeAdminSetting
    ''' value) where the error is shown. The class holds no state and all of its members are Shared.
    ''' </summary>
    Public Class CErrorControl
        ''' <summary>
        ''' Walks every error in objErrorCategoryList and appends at most one CErrorItem per error
        ''' to objParameterInfo.AdminErrorList. objErrorCategoryList must be an ArrayList whose
        ''' elements are themselves ArrayLists of ErrorListItem; CType throws InvalidCastException
        ''' on any other element type. Entries already in AdminErrorList are kept. New entries
        ''' follow the order of the outer list and then of each inner list. objDeviceAdminSetting is
        ''' read only for list items whose control depends on the content of the entry: weekly timer
        ''' day, IPP operation type and SNMP access right. Only in those cases must the matching
        ''' list hold an entry at ErrorArrayPoint. A Nothing objErrorCategoryList throws on Count.
        ''' </summary>
        Public Shared Sub setErrorItems(ByVal objDeviceAdminSetting As CDeviceAdminSetting, ByVal objErrorCategoryList As System.Collections.ArrayList, ByVal objParameterInfo As CParameterInfo)
            ' Holds the inner list being walked. It is reassigned on each pass of the outer loop
            ' and this method only reads it, never adding to or removing from the lists passed in.
            Dim objErrorList As ArrayList
            ' Holds the error item of the current inner pass. The With block and the setErrorItem
            ' calls below read it, and the next pass of j replaces it.
            Dim objErrorItem As ErrorListItem

            ' Outer index over objErrorCategoryList. The inner index j is declared in its own For
            ' statement and exists only inside this loop.
            Dim i As Integer

            ' With Count zero the body never runs, so an empty outer list, or an empty inner list
            ' below, leaves AdminErrorList unchanged.
            For i = 0 To objErrorCategoryList.Count - 1
                ' The outer grouping has no effect on the mapping, because every item carries its
                ' own category in ErrorCatecory.
                objErrorList = CType(objErrorCategoryList.Item(i), ArrayList)

                ' Visual Basic evaluates objErrorList.Count - 1 once, when the For loop starts, so
                ' the bound is fixed for this inner list. An inner list with Count zero gives a
                ' bound of -1, and the body is skipped.
                For j As Integer = 0 To objErrorList.Count - 1
                    ' Each element is cast when it is reached, so an element of the wrong type
                    ' fails only after the entries for earlier elements are already in
                    ' AdminErrorList. Nothing here removes those entries again.
                    objErrorItem = CType(objErrorList.Item(j), ErrorListItem)

                    ' The With block only shortens the property reads; setErrorItem is still given
                    ' objErrorItem explicitly, so the item passed on is always the one being
                    ' mapped.
                    With objErrorItem
                        ' Only the ErrorItem_ property that matches ErrorCatecory is consulted,
                        ' and the other ErrorItem_ properties of the same item are ignored. A
                        ' category with no Case here adds no entry, because there is no Case Else
                        ' at any level.
                        Select Case .ErrorCatecory
                            ' SYSTEM errors are read from ErrorItem_SYSTEM and cover the general
                            ' contact, the serial number, the clock and the user contact. No Case
                            ' in this branch reads objDeviceAdminSetting or ErrorArrayPoint to
                            ' pick a control, so the mapping depends on the error value alone.
                            Case Constant.Fixed.CATEGORY.SYSTEM
                                ' Visual Basic Case blocks never fall through. A Case with no
                                ' statement, such as GeneralContact_EmailAddress, therefore adds
                                ' nothing and does not share the call of the Case after it. To
                                ' route such an item to a control, give it its own setErrorItem
                                ' call or list it with others in a comma-separated Case.
                                Select Case .ErrorItem_SYSTEM
                                    ' The corporate URL is a single field, so ErrorArrayPoint
                                    ' plays no part in choosing the control. setErrorItem still
                                    ' copies it into ItemIndex unchanged.
                                    Case Constant.Fixed.SYSTEM.GeneralContact_CorpUrl
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlCorpURL)
                                    ' A matched empty Case and a value with no Case end the same
                                    ' way here, because neither reaches setErrorItem. Removing
                                    ' this line would therefore not change the result.
                                    Case Constant.Fixed.SYSTEM.GeneralContact_EmailAddress
                                    ' The error value is named Info while its control is
                                    ' ctlSiteInfo, so a search for one name will not find the
                                    ' other.
                                    Case Constant.Fixed.SYSTEM.GeneralContact_Info
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSiteInfo)
                                    ' ctlOnlineURL is used only for the online help URL in this
                                    ' file, so each such error adds exactly one entry there.
                                    Case Constant.Fixed.SYSTEM.GeneralContact_OnlineHelpUrl
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlOnlineURL)
                                    ' The general contact phone number adds no entry. Of the user
                                    ' contact fields further down, only the location and the name
                                    ' reach a control.
                                    Case Constant.Fixed.SYSTEM.GeneralContact_PhoneNumber
                                    ' The product help URL maps one value to one control, and no
                                    ' other SYSTEM value uses ctlProductURL.
                                    Case Constant.Fixed.SYSTEM.GeneralContact_ProductHelpUrl
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlProductURL)
                                    ' ctlSiteName is chosen only by this value in this file, so
                                    ' every site name error in the input adds one entry at that
                                    ' control.
                                    Case Constant.Fixed.SYSTEM.GeneralContact_SiteName
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSiteName)
                                    ' Supply information has its own control, ctlSupplyInfo, which
                                    ' no other value uses.
                                    Case Constant.Fixed.SYSTEM.GeneralContact_SupplyInfo
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSupplyInfo)
                                    ' The utility link is the third general contact value listed
                                    ' with no control. Together with the e-mail address and the
                                    ' phone number it makes up every unmapped GeneralContact value
                                    ' in this block.
                                    Case Constant.Fixed.SYSTEM.GeneralContact_UtilityLink
                                    ' The serial number sits outside the contact groups and is
                                    ' shown on its own control.
                                    Case Constant.Fixed.SYSTEM.SerialNumber
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSerialNumber)
                                    ' All nine clock values share one Case with no statements, so
                                    ' a clock error adds no entry whichever part failed. For
                                    ' example, an error whose ErrorItem_SYSTEM is Time_Hour leaves
                                    ' AdminErrorList exactly as it was.
                                    Case Constant.Fixed.SYSTEM.Time_Day, _
                                        Constant.Fixed.SYSTEM.Time_Hour, _
                                        Constant.Fixed.SYSTEM.Time_Minute, _
                                        Constant.Fixed.SYSTEM.Time_Month, _
                                        Constant.Fixed.SYSTEM.Time_Second, _
                                        Constant.Fixed.SYSTEM.Time_TimeZone2_GmtDirection, _
                                        Constant.Fixed.SYSTEM.Time_TimeZone2_Hour, _
                                        Constant.Fixed.SYSTEM.Time_TimeZone2_Minute, _
                                        Constant.Fixed.SYSTEM.Time_Year
                                    ' The user contact's contact and internal number add no entry.
                                    ' Of the four user contact values listed, only Location and
                                    ' Name reach a control.
                                    Case Constant.Fixed.SYSTEM.UserContact_Contact
                                    Case Constant.Fixed.SYSTEM.UserContact_InternalNumber
                                    ' ctlLocation is chosen only by the user contact location
                                    ' here.
                                    Case Constant.Fixed.SYSTEM.UserContact_Location
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlLocation)
                                    Case Constant.Fixed.SYSTEM.UserContact_Name
                                        ' The user contact name is reported on ctlDeviceName, not
                                        ' on a contact-specific control.
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlDeviceName)
                                End Select
                            ' ADMIN covers the administrator's address, internal telephone and
                            ' name, and each maps to its own control. Any other ADMIN value adds
                            ' nothing, because this inner Select has no Case Else.
                            Case Constant.Fixed.CATEGORY.ADMIN
                                Select Case .ErrorItem_ADMIN
                                    ' The error value is named Address while the control is
                                    ' ctlAdminEmail. The mapping is fixed and does not look at the
                                    ' content of the address.
                                    Case Constant.Fixed.ADMIN.Address
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlAdminEmail)
                                    ' The internal telephone goes to ctlAdminPhone. Unlike the
                                    ' general contact phone number above, this phone field does
                                    ' reach a control.
                                    Case Constant.Fixed.ADMIN.InternalTelephone
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlAdminPhone)
                                    Case Constant.Fixed.ADMIN.Name
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlAdminName)
                                End Select
                            ' SCAN maps three values: JPEG compression, mono compression and the
                            ' TWAIN panel lock timeout. The content, prefix, subject and suffix
                            ' list values and the e-mail send defaults are listed but add nothing.
                            Case Constant.Fixed.CATEGORY.SCAN
                                Select Case .ErrorItem_SCAN
                                    ' The JPEG and mono compression settings are reported on two
                                    ' separate controls, so an error in one never shows on the
                                    ' other.
                                    Case Constant.Fixed.SCAN.CompressJpeg
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlCompressJPEG)
                                    Case Constant.Fixed.SCAN.CompressMono
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlCompressMono)
                                    ' The four content list values, the array size included, add
                                    ' no entry, so their ErrorArrayPoint is never examined.
                                    Case Constant.Fixed.SCAN.ContentInfoList_ArraySize
                                    Case Constant.Fixed.SCAN.ContentInfoList_ContentInfo_Content
                                    Case Constant.Fixed.SCAN.ContentInfoList_ContentInfo_ContentNo
                                    Case Constant.Fixed.SCAN.ContentInfoList_ContentInfo_Entry
                                    ' The TWAIN default panel lock timeout is the only Function_
                                    ' value of SCAN listed here, and it is shown on
                                    ' ctlTwainLockTime.
                                    Case Constant.Fixed.SCAN.Function_RealTwainDefault_PanelLockTimeOut
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlTwainLockTime)
                                    ' Every value from here to the end of the SCAN block is an
                                    ' empty Case. Prefix, suffix and subject list errors and the
                                    ' e-mail content and subject numbers therefore never reach
                                    ' AdminErrorList.
                                    Case Constant.Fixed.SCAN.PrefixInfoList_ArraySize
                                    Case Constant.Fixed.SCAN.PrefixInfoList_PrefixInfo_Index
                                    Case Constant.Fixed.SCAN.PrefixInfoList_PrefixInfo_Prefix
                                    Case Constant.Fixed.SCAN.ScanDefault_SendDetailMode_Email_ContentNo
                                    Case Constant.Fixed.SCAN.ScanDefault_SendDetailMode_Email_SubjectNo
                                    Case Constant.Fixed.SCAN.SubjectInfoList_ArraySize
                                    Case Constant.Fixed.SCAN.SubjectInfoList_SubjectInfo_Entry
                                    Case Constant.Fixed.SCAN.SubjectInfoList_SubjectInfo_SubjectNo
                                    Case Constant.Fixed.SCAN.SubjectInfoList_SubjectInfo_SubjectTitle
                                    Case Constant.Fixed.SCAN.SuffixInfoList_ArraySize
                                    Case Constant.Fixed.SCAN.SuffixInfoList_SuffixInfo_Index
                                    Case Constant.Fixed.SCAN.SuffixInfoList_SuffixInfo_Suffix
                                End Select
                            ' FAX maps the circuit parameters, the fax ID, the RTI and TTI
                            ' information and part of the second line settings. Close receive,
                            ' dial-in, forwarding, Function_, memory receive, PBX, remote, report,
                            ' resend and send/receive mode values are listed without a statement
                            ' and add nothing. No FAX Case reads objDeviceAdminSetting or
                            ' ErrorArrayPoint.
                            Case Constant.Fixed.CATEGORY.FAX
                                Select Case .ErrorItem_FAX
                                    ' Each first-line circuit parameter below has its own control,
                                    ' except for the two outside telephone values, which reuse
                                    ' ctlAutoCircuitChange.
                                    Case Constant.Fixed.FAX.CircuitParameter_AnsweringDevice
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlAnsweringDevice)
                                    ' ctlAutoCircuitChange receives three different error values
                                    ' in this block: this one and the two outside telephone
                                    ' values. So up to three entries can point at it when each of
                                    ' those fails once.
                                    Case Constant.Fixed.FAX.CircuitParameter_AutoCircuitChange
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlAutoCircuitChange)
                                    ' The monitor sound switch and the monitor sound volume go to
                                    ' separate controls, ctlSoundEnable and ctlSoundVolume. The
                                    ' sleep mode pair further down is different, because it shares
                                    ' a single control.
                                    Case Constant.Fixed.FAX.CircuitParameter_CircuitMonitorSound_Enable
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSoundEnable)
                                    Case Constant.Fixed.FAX.CircuitParameter_CircuitMonitorSound_Volume
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSoundVolume)
                                    ' This is the first line's dial type. The second line's dial
                                    ' type is the MultiLinesSetting value that maps to
                                    ' ctlDialType2nd further down.
                                    Case Constant.Fixed.FAX.CircuitParameter_DialType
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlDialType)
                                    ' The redial interval and the redial count are separate
                                    ' controls, so an error in each adds one entry on its own
                                    ' control.
                                    Case Constant.Fixed.FAX.CircuitParameter_IntervalOfReDial
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIntervalOfRedial)
                                    ' The first line's receive count. Its second-line counterpart
                                    ' maps to ctlNumberOfReceive2nd.
                                    Case Constant.Fixed.FAX.CircuitParameter_NumberOfReceive
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlNumberOfReceive)
                                    Case Constant.Fixed.FAX.CircuitParameter_NumberOfReDial
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlNumberOfRedial)
                                    Case Constant.Fixed.FAX.CircuitParameter_OuterTelephone_CallTime
                                        ' The outside telephone call time and sound have no
                                        ' controls of their own and share ctlAutoCircuitChange
                                        ' with the automatic circuit change setting. An error in
                                        ' either is shown there.
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlAutoCircuitChange)
                                    Case Constant.Fixed.FAX.CircuitParameter_OuterTelephone_Sound
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlAutoCircuitChange)
                                    ' The receive type has its own control, and no other FAX value
                                    ' uses ctlReceiveType.
                                    Case Constant.Fixed.FAX.CircuitParameter_ReceiveType
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlReceiveType)
                                    ' Close receive on/off and its password add no entry, and
                                    ' neither do the four dial-in values that follow.
                                    Case Constant.Fixed.FAX.CloseReceive_CloseOn
                                    Case Constant.Fixed.FAX.CloseReceive_Password
                                    Case Constant.Fixed.FAX.DialIn_Enable
                                    Case Constant.Fixed.FAX.DialIn_FaxNo
                                    Case Constant.Fixed.FAX.DialIn_PcFaxNo
                                    Case Constant.Fixed.FAX.DialIn_TelNo
                                    ' The fax ID number and the fax ID name go to two different
                                    ' controls, ctlFaxID and ctlFaxIdName.
                                    Case Constant.Fixed.FAX.FaxID_ID
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlFaxID)
                                    Case Constant.Fixed.FAX.FaxID_Name
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlFaxIdName)
                                    ' The forwarding condition, line type and target add no entry,
                                    ' and neither do the four Function_ values that follow.
                                    Case Constant.Fixed.FAX.Forwarding_Condition
                                    Case Constant.Fixed.FAX.Forwarding_LineType
                                    Case Constant.Fixed.FAX.Forwarding_To
                                    Case Constant.Fixed.FAX.Function_Bind
                                    Case Constant.Fixed.FAX.Function_FCode
                                    Case Constant.Fixed.FAX.Function_NameDisplay
                                    Case Constant.Fixed.FAX.Function_NumberDisplay
                                    ' RTI and TTI information each have their own control.
                                    Case Constant.Fixed.FAX.Information_Rti
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlRtiInfo)
                                    Case Constant.Fixed.FAX.Information_Tti
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlTtiInfo)
                                    ' Memory receive adds no entry. The MultiLinesSetting values
                                    ' that follow are the second-line settings.
                                    Case Constant.Fixed.FAX.MemoryReceive_ReceiveOn
                                    Case Constant.Fixed.FAX.MultiLinesSetting_CircuitParameter_CircuitMonitorSound_Enable
                                        ' The MultiLinesSetting items map to the 2nd controls,
                                        ' which keeps errors for the second line apart from the
                                        ' first line's ctlSoundEnable, ctlDialType and
                                        ' ctlNumberOfReceive.
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSoundEnable2nd)
                                    Case Constant.Fixed.FAX.MultiLinesSetting_CircuitParameter_DialType
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlDialType2nd)
                                    Case Constant.Fixed.FAX.MultiLinesSetting_CircuitParameter_NumberOfReceive
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlNumberOfReceive2nd)
                                    ' The second line's name display, number display and PC fax
                                    ' setting add nothing, while the second line's sound switch,
                                    ' dial type and receive count do reach controls.
                                    Case Constant.Fixed.FAX.MultiLinesSetting_Function_NameDisplay
                                    Case Constant.Fixed.FAX.MultiLinesSetting_Function_NumberDisplay
                                    Case Constant.Fixed.FAX.MultiLinesSetting_Function_PcFaxSetting
                                    ' The second line setting itself is shown on ctlLine2Setting.
                                    ' It is the only MultiLinesSetting value whose control has no
                                    ' "2nd" suffix.
                                    Case Constant.Fixed.FAX.MultiLinesSetting_LineSetting_Line2Setting
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlLine2Setting)
                                    ' Every value from here to the end of the FAX block is an
                                    ' empty Case, so PBX, remote, report, resend and send/receive
                                    ' mode errors do not reach AdminErrorList.
                                    Case Constant.Fixed.FAX.Pbx_Enable
                                    Case Constant.Fixed.FAX.Pbx_OutlineAccessCode
                                    Case Constant.Fixed.FAX.RemoteOn_Enable
                                    Case Constant.Fixed.FAX.RemoteOn_No
                                    Case Constant.Fixed.FAX.Report_Board
                                    Case Constant.Fixed.FAX.Report_Broadcast
                                    Case Constant.Fixed.FAX.Report_CommunicationList
                                    Case Constant.Fixed.FAX.Report_Confidential
                                    Case Constant.Fixed.FAX.Report_PcFaxError
                                    Case Constant.Fixed.FAX.Report_RelayAccept
                                    Case Constant.Fixed.FAX.Report_RelayResult
                                    Case Constant.Fixed.FAX.Report_Result
                                    Case Constant.Fixed.FAX.Report_Sequential
                                    Case Constant.Fixed.FAX.Report_ShowSendResult
                                    Case Constant.Fixed.FAX.Report_TimerReserve
                                    Case Constant.Fixed.FAX.Resend_Enable
                                    Case Constant.Fixed.FAX.Resend_KeepTime
                                    Case Constant.Fixed.FAX.SendReceiveMode_AddressCheckDisplay
                                    Case Constant.Fixed.FAX.SendReceiveMode_BoxError_Over4Digit
                                    Case Constant.Fixed.FAX.SendReceiveMode_BoxError_UnregisteredBox
                                    Case Constant.Fixed.FAX.SendReceiveMode_Copies
                                    Case Constant.Fixed.FAX.SendReceiveMode_DeleteAfterPolling
                                    Case Constant.Fixed.FAX.SendReceiveMode_DuplexPrint
                                    Case Constant.Fixed.FAX.SendReceiveMode_FeedTray
                                    Case Constant.Fixed.FAX.SendReceiveMode_InchPaper
                                    Case Constant.Fixed.FAX.SendReceiveMode_MinimumMagnification
                                    Case Constant.Fixed.FAX.SendReceiveMode_OutputTray
                                    Case Constant.Fixed.FAX.SendReceiveMode_PageSplit
                                    Case Constant.Fixed.FAX.SendReceiveMode_PaperSelect_SizeCode
                                    Case Constant.Fixed.FAX.SendReceiveMode_PaperSelect_Type
                                    Case Constant.Fixed.FAX.SendReceiveMode_PowerSave
                                    Case Constant.Fixed.FAX.SendReceiveMode_ProhibitMultiSend
                                    Case Constant.Fixed.FAX.SendReceiveMode_ReceiveMode
                                    Case Constant.Fixed.FAX.SendReceiveMode_Refuse
                                    Case Constant.Fixed.FAX.SendReceiveMode_SendMode
                                End Select
                            ' POWER sends its four listed values to three controls:
                            ' ctlLowPowerValue, ctlSavePowerKey and ctlSleepMode.
                            Case Constant.Fixed.CATEGORY.POWER
                                Select Case .ErrorItem_POWER
                                    ' The low power value has its own control.
                                    Case Constant.Fixed.POWER.LowPower_Value
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlLowPowerValue)
                                    ' The save power key has its own control, apart from sleep
                                    ' mode.
                                    Case Constant.Fixed.POWER.SavePowerKey
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSavePowerKey)
                                    ' The enable flag and the value of sleep mode are both
                                    ' reported on ctlSleepMode. Each failing item adds its own
                                    ' entry, so two failures give two entries for the same
                                    ' control.
                                    Case Constant.Fixed.POWER.SleepMode_Enable, _
                                        Constant.Fixed.POWER.SleepMode_Value
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSleepMode)
                                End Select
                            ' WEEKLY_TIMER is one of the branches that reads
                            ' objDeviceAdminSetting: the per-row items look up their row to find
                            ' its day. The master switch, lunch time and overtime items do not
                            ' touch the data object.
                            Case Constant.Fixed.CATEGORY.WEEKLY_TIMER

                                Select Case .ErrorItem_WEEKLY_TIMER
                                    ' The weekly timer master switch has its own control, separate
                                    ' from the per-day controls chosen below.
                                    Case Constant.Fixed.WEEKLY_TIMER.Enable
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlWeeklyTimerEnable)
                                    ' All five lunch time items, the on and off times included,
                                    ' are shown on ctlWeeklyTimerLunchTimeOff.
                                    Case Constant.Fixed.WEEKLY_TIMER.LunchTime_Enable, _
                                        Constant.Fixed.WEEKLY_TIMER.LunchTime_OnTime_Hour, _
                                        Constant.Fixed.WEEKLY_TIMER.LunchTime_OnTime_Minute, _
                                        Constant.Fixed.WEEKLY_TIMER.LunchTime_OffTime_Hour, _
                                        Constant.Fixed.WEEKLY_TIMER.LunchTime_OffTime_Minute
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlWeeklyTimerLunchTimeOff)

                                    ' Overtime enable and the overtime password reach
                                    ' ctlWeeklyTimerOverTime through two separate Cases, so both
                                    ' failing gives two entries there.
                                    Case Constant.Fixed.WEEKLY_TIMER.OverTime_Enable
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlWeeklyTimerOverTime)
                                    ' The overtime password shares ctlWeeklyTimerOverTime with the
                                    ' overtime switch.
                                    Case Constant.Fixed.WEEKLY_TIMER.OverTime_Password
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlWeeklyTimerOverTime)

                                    ' An error in any field of a weekly timer row, its array size
                                    ' included, is shown on the control for that row's day.
                                    Case Constant.Fixed.WEEKLY_TIMER.WeeklyTimerSettingList_ArraySize, _
                                    Constant.Fixed.WEEKLY_TIMER.WeeklyTimerSettingList_WeeklyTimerSetting_Enable, _
                                    Constant.Fixed.WEEKLY_TIMER.WeeklyTimerSettingList_WeeklyTimerSetting_Week, _
                                    Constant.Fixed.WEEKLY_TIMER.WeeklyTimerSettingList_WeeklyTimerSetting_OnTime_Hour, _
                                    Constant.Fixed.WEEKLY_TIMER.WeeklyTimerSettingList_WeeklyTimerSetting_OnTime_Minute, _
                                    Constant.Fixed.WEEKLY_TIMER.WeeklyTimerSettingList_WeeklyTimerSetting_OffTime_Hour, _
                                    Constant.Fixed.WEEKLY_TIMER.WeeklyTimerSettingList_WeeklyTimerSetting_OffTime_Minute

                                        ' The row is looked up by ErrorArrayPoint in
                                        ' PermanentSetting.WeeklyTimer.WeeklyTimerSettingList, so
                                        ' ErrorArrayPoint must be a valid index there. The day
                                        ' control is picked from the row's Week value, not from
                                        ' its position: if row 0 holds "Wed", its error goes to
                                        ' ctlWeeklyTimerWed.
                                        Dim objWeeklyTimerSetting As CWeeklyTimerSetting = objDeviceAdminSetting.PermanentSetting.WeeklyTimer.WeeklyTimerSettingList.Item(objErrorItem.ErrorArrayPoint)
                                        ' A Week value other than the seven three-letter names
                                        ' listed adds no entry.
                                        Select Case objWeeklyTimerSetting.Week
                                            ' Week is compared as a string against the seven
                                            ' three-letter names. Under Visual Basic's default
                                            ' Option Compare Binary the match is case-sensitive,
                                            ' so "mon" would add no entry.
                                            Case "Mon"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlWeeklyTimerMon)
                                            Case "Tue"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlWeeklyTimerTue)
                                            Case "Wed"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlWeeklyTimerWed)
                                            Case "Thu"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlWeeklyTimerThu)
                                            Case "Fri"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlWeeklyTimerFri)
                                            Case "Sat"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlWeeklyTimerSat)
                                            Case "Sun"
                                                ' Each of the seven days appears once, so one error
                                                ' in a row adds at most one entry, whatever the
                                                ' row's day.
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlWeeklyTimerSun)
                                        End Select
                                End Select
                            ' WORKING_DAY_SETTING maps only the Enable value of a working day row.
                            ' Month, year, day and array size errors add nothing.
                            Case Constant.Fixed.CATEGORY.WORKING_DAY_SETTING

                                Select Case .ErrorItem_WORKING_DAY_SETTING
                                    Case Constant.Fixed.WORKING_DAY_SETTING.Month
                                    Case Constant.Fixed.WORKING_DAY_SETTING.WorkingDaySettingList_ArraySize
                                    Case Constant.Fixed.WORKING_DAY_SETTING.WorkingDaySettingList_WorkingDay_Day
                                    ' Working day rows are not told apart the way weekly timer
                                    ' rows are. The Enable error of every row lands on
                                    ' ctlWorkingDaySettingEnable, and only ItemIndex keeps the row
                                    ' number.
                                    Case Constant.Fixed.WORKING_DAY_SETTING.WorkingDaySettingList_WorkingDay_Enable
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlWorkingDaySettingEnable)
                                    Case Constant.Fixed.WORKING_DAY_SETTING.Year
                                End Select
                            ' In TCPIP_GENERAL only DNS values are mapped. The IP address,
                            ' gateway, subnet mask, definition method, auto config list, server
                            ' priority and the general Enable add no entry.
                            Case Constant.Fixed.CATEGORY.TCPIP_GENERAL

                                Select Case .ErrorItem_TCPIP_GENERAL
                                    ' The seven Address_ values, from the auto config list to the
                                    ' subnet mask, are empty Cases, so address errors do not reach
                                    ' AdminErrorList.
                                    Case Constant.Fixed.TCPIP_GENERAL.Address_AutoConfigList_ArraySize
                                    Case Constant.Fixed.TCPIP_GENERAL.Address_AutoConfigList_AutoConfig_Enable
                                    Case Constant.Fixed.TCPIP_GENERAL.Address_AutoConfigList_AutoConfig_Index
                                    Case Constant.Fixed.TCPIP_GENERAL.Address_Gateway
                                    Case Constant.Fixed.TCPIP_GENERAL.Address_IpAddress
                                    Case Constant.Fixed.TCPIP_GENERAL.Address_IpDefinitionMethod
                                    Case Constant.Fixed.TCPIP_GENERAL.Address_Subnetmask
                                    ' Automatic DNS domain and automatic DNS server go to separate
                                    ' controls, the second one a few Cases further down.
                                    Case Constant.Fixed.TCPIP_GENERAL.Dns_DnsDomainAutoObtain
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlDnsDomainAutoObtain)
                                    ' Search domain list items, the domain name and the host name
                                    ' all land on ctlDnsHostName. Several errors there give
                                    ' several entries for the same control.
                                    Case Constant.Fixed.TCPIP_GENERAL.Dns_DnsSearchDomainList_ArraySize, _
                                        Constant.Fixed.TCPIP_GENERAL.Dns_DnsSearchDomainList_DnsSearchDomain_Index, _
                                        Constant.Fixed.TCPIP_GENERAL.Dns_DnsSearchDomainList_DnsSearchDomain_DomainName
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlDnsHostName)

                                    Case Constant.Fixed.TCPIP_GENERAL.Dns_DnsServerAutoObtain
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlDnsServerAutoObtain)
                                    ' The domain name and the host name both use ctlDnsHostName,
                                    ' as do the three search domain values. So five different
                                    ' TCPIP_GENERAL values share that control.
                                    Case Constant.Fixed.TCPIP_GENERAL.Dns_DomainName
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlDnsHostName)
                                    ' Dynamic DNS has its own control.
                                    Case Constant.Fixed.TCPIP_GENERAL.Dns_DynamicDnsSetting
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlDynamicDnsSetting)
                                    Case Constant.Fixed.TCPIP_GENERAL.Dns_HostName
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlDnsHostName)
                                    ' These three values are joined by commas without the
                                    ' underscore continuation used elsewhere in this file. Visual
                                    ' Basic continues the line after a comma on its own, so this
                                    ' is still one Case with three values.
                                    Case Constant.Fixed.TCPIP_GENERAL.Dns_ServerList_ArraySize,
                                         Constant.Fixed.TCPIP_GENERAL.Dns_ServerList_Server_Index,
                                         Constant.Fixed.TCPIP_GENERAL.Dns_ServerList_Server_IpAddress

                                        ' ErrorArrayPoint selects the DNS server slot: 0, 1 and 2
                                        ' map to ctlDNSServerSetting1, 2 and 3. Any other index
                                        ' adds no entry.
                                        Select Case objErrorItem.ErrorArrayPoint
                                            ' Example: a server IP address error with
                                            ' ErrorArrayPoint 1 adds one entry at
                                            ' ctlDNSServerSetting2, with ItemIndex 1. With
                                            ' ErrorArrayPoint 3 nothing is added.
                                            Case 0
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlDNSServerSetting1)
                                            Case 1
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlDNSServerSetting2)
                                            Case 2
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlDNSServerSetting3)
                                        End Select

                                    ' The server priority and the TCP/IP Enable flag add no entry,
                                    ' so a priority error is not tied to any server slot.
                                    Case Constant.Fixed.TCPIP_GENERAL.Dns_ServerList_Server_Priority
                                    Case Constant.Fixed.TCPIP_GENERAL.Enable
                                End Select
                            ' ROW_PORT picks a control from ErrorArrayPoint alone and never reads
                            ' objDeviceAdminSetting, so the index in the error item by itself
                            ' decides which raw port control is used.
                            Case Constant.Fixed.CATEGORY.ROW_PORT

                                Select Case .ErrorItem_ROW_PORT
                                    ' Every listed field of raw port row n (zero-based
                                    ' ErrorArrayPoint) is shown on control n+1. For example, an
                                    ' invalid PortNo at index 4 goes to ctlRawPort5. Only indices
                                    ' 0 to 5 are mapped.
                                    Case Constant.Fixed.ROW_PORT.PortInfoList_ArraySize, _
                                        Constant.Fixed.ROW_PORT.PortInfoList_PortInfo_Index, _
                                        Constant.Fixed.ROW_PORT.PortInfoList_PortInfo_Enable, _
                                        Constant.Fixed.ROW_PORT.PortInfoList_PortInfo_PortNo

                                        Select Case objErrorItem.ErrorArrayPoint
                                            ' Index 0 is the first raw port. The same index also
                                            ' becomes ItemIndex in setErrorItem, so the entry and
                                            ' its control agree on the row.
                                            Case 0
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlRawPort1)
                                            Case 1
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlRawPort2)
                                            Case 2
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlRawPort3)
                                            Case 3
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlRawPort4)
                                            Case 4
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlRawPort5)
                                            Case 5
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlRawPort6)
                                        End Select
                                    ' The six PrintSetting values of a raw port row add no entry,
                                    ' whatever the row. Only the array size, index, enable and
                                    ' port number reach ctlRawPort1 to 6.
                                    Case Constant.Fixed.ROW_PORT.PortInfoList_PortInfo_PrintSetting_Binding
                                    Case Constant.Fixed.ROW_PORT.PortInfoList_PortInfo_PrintSetting_Duplex
                                    Case Constant.Fixed.ROW_PORT.PortInfoList_PortInfo_PrintSetting_Enable
                                    Case Constant.Fixed.ROW_PORT.PortInfoList_PortInfo_PrintSetting_PrintNumber
                                    Case Constant.Fixed.ROW_PORT.PortInfoList_PortInfo_PrintSetting_Punch
                                    Case Constant.Fixed.ROW_PORT.PortInfoList_PortInfo_PrintSetting_Staple
                                End Select
                            ' FILTERING splits into admission and rejection. Each has an enable
                            ' control and five range controls, and range errors are routed by
                            ' ErrorArrayPoint without reading the data object.
                            Case Constant.Fixed.CATEGORY.FILTERING

                                Select Case .ErrorItem_FILTERING
                                    ' Admission ranges map by ErrorArrayPoint 0 to 4 onto
                                    ' ctlIPFilteringAdmissionRange1 to 5. The start, end, index
                                    ' and array size errors of one row share the same control.
                                    Case Constant.Fixed.FILTERING.Admission_AddressRangeList_ArraySize, _
                                        Constant.Fixed.FILTERING.Admission_AddressRangeList_AddressRange_Index, _
                                        Constant.Fixed.FILTERING.Admission_AddressRangeList_AddressRange_StartAddress, _
                                        Constant.Fixed.FILTERING.Admission_AddressRangeList_AddressRange_EndAddress

                                        ' Example: an EndAddress error at ErrorArrayPoint 2 goes
                                        ' to ctlIPFilteringAdmissionRange3. ErrorArrayPoint 5 or
                                        ' higher, or a negative value, matches no Case and adds
                                        ' nothing.
                                        Select Case objErrorItem.ErrorArrayPoint
                                            Case 0
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange1)
                                            Case 1
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange2)
                                            Case 2
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange3)
                                            Case 3
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange4)
                                            Case 4
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange5)
                                        End Select
                                    ' The admission enable switch has its own control, separate
                                    ' from the five range controls.
                                    Case Constant.Fixed.FILTERING.Admission_Enable
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIPFilteringAdmissionEnable)

                                    ' Rejection ranges follow the same scheme as admission ranges:
                                    ' index 0 to 4 maps to ctlIPFilteringRejectionRange1 to 5, and
                                    ' other indices add no entry.
                                    Case Constant.Fixed.FILTERING.Rejection_AddressRangeList_ArraySize, _
                                        Constant.Fixed.FILTERING.Rejection_AddressRangeList_AddressRange_Index, _
                                        Constant.Fixed.FILTERING.Rejection_AddressRangeList_AddressRange_StartAddress, _
                                        Constant.Fixed.FILTERING.Rejection_AddressRangeList_AddressRange_EndAddress

                                        ' As on the admission side, the rejection row comes only
                                        ' from the error item, not from the stored settings.
                                        Select Case objErrorItem.ErrorArrayPoint
                                            Case 0
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIPFilteringRejectionRange1)
                                            Case 1
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIPFilteringRejectionRange2)
                                            Case 2
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIPFilteringRejectionRange3)
                                            Case 3
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIPFilteringRejectionRange4)
                                            Case 4
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIPFilteringRejectionRange5)
                                        End Select
                                    ' The rejection enable switch has its own control.
                                    Case Constant.Fixed.FILTERING.Rejection_Enable
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIPFilteringRejectionEnable)

                                End Select
                            ' NETWARE maps its values to fixed controls without looking at
                            ' ErrorArrayPoint. Errors in different PServer or NPrinter rows
                            ' therefore land on the same control and differ only in ItemIndex.
                            Case Constant.Fixed.CATEGORY.NETWARE

                                Select Case .ErrorItem_NETWARE
                                    ' The NetWare Enable flag adds no entry, while IPX enable,
                                    ' frame type and print mode below do.
                                    Case Constant.Fixed.NETWARE.Enable
                                    ' The authentication system switch is the only value in this
                                    ' file mapped to ctlUserAuthenticationSetting.
                                    Case Constant.Fixed.NETWARE.EnableAuthenticationSystem
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlUserAuthenticationSetting)
                                    Case Constant.Fixed.NETWARE.EnableIpx
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIPXSettingEnable)
                                    Case Constant.Fixed.NETWARE.FrameType
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlNetworkSettingFrameType)
                                    ' The NPrinter array size and index add nothing, while the
                                    ' NPrinter name and number have controls of their own.
                                    Case Constant.Fixed.NETWARE.NPrinterList_ArraySize
                                    Case Constant.Fixed.NETWARE.NPrinterList_NPrinter_Index
                                    Case Constant.Fixed.NETWARE.NPrinterList_NPrinter_Name
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlNPrinterPrinterName)
                                    Case Constant.Fixed.NETWARE.NPrinterList_NPrinter_Number
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlNPrinterPrinterNo)
                                    Case Constant.Fixed.NETWARE.PrintMode
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlNetWarePrintMode)
                                    ' The PServer array size, and further down the PServer index,
                                    ' add nothing. Every other PServer value listed has a control,
                                    ' and the password shares the server name control.
                                    Case Constant.Fixed.NETWARE.PServerList_ArraySize
                                    Case Constant.Fixed.NETWARE.PServerList_PServer_Context
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlPServerNdsContext)
                                    Case Constant.Fixed.NETWARE.PServerList_PServer_FileServer
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlPServerFileServer)
                                    Case Constant.Fixed.NETWARE.PServerList_PServer_Index
                                    Case Constant.Fixed.NETWARE.PServerList_PServer_Mode
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlPServerMode)
                                    Case Constant.Fixed.NETWARE.PServerList_PServer_Name
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlPServerServerName)
                                    ' The PServer password error is shown on ctlPServerServerName,
                                    ' the same control as the server name.
                                    Case Constant.Fixed.NETWARE.PServerList_PServer_Password
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlPServerServerName)
                                    Case Constant.Fixed.NETWARE.PServerList_PServer_QueueScanRate
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlPServerQueueScanRate)
                                    Case Constant.Fixed.NETWARE.PServerList_PServer_Tree
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlPServerNdsTree)
                                End Select
                            ' IPP maps most of its values to fixed controls. The two operation
                            ' list values handled in the middle of the block pick their control
                            ' from the stored operation instead.
                            Case Constant.Fixed.CATEGORY.IPP

                                Select Case .ErrorItem_IPP
                                    ' Accepting job has its own control.
                                    Case Constant.Fixed.IPP.AcceptingJob
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIppAcceptingJob)
                                    Case Constant.Fixed.IPP.Enable
                                        ' The IPP Enable flag is reported on ctlIppSetting.
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIppSetting)
                                    Case Constant.Fixed.IPP.Info
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIppInfo)
                                    ' All IPP authentication fields (switch, type, user name,
                                    ' password, realm) share ctlIppAuthSetting.
                                    Case Constant.Fixed.IPP.IppAuthentication_Enable, _
                                    Constant.Fixed.IPP.IppAuthentication_AuthenticationType, _
                                    Constant.Fixed.IPP.IppAuthentication_UserName, _
                                    Constant.Fixed.IPP.IppAuthentication_Password, _
                                    Constant.Fixed.IPP.IppAuthentication_Realm
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIppAuthSetting)
                                    ' The IPP location has its own control.
                                    Case Constant.Fixed.IPP.Location
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIppLocation)
                                    ' OperationList_ArraySize and OperationList_Operation_Enable
                                    ' read the operation at ErrorArrayPoint from
                                    ' NetworkSetting.Ipp.OperationList, so that index must exist
                                    ' there. The control depends on the operation Type, not on its
                                    ' position in the list.
                                    Case Constant.Fixed.IPP.OperationList_ArraySize, _
                                    Constant.Fixed.IPP.OperationList_Operation_Enable
                                        ' There is no error handling in this method. If this
                                        ' lookup fails, for example because ErrorArrayPoint is
                                        ' past the end of OperationList, the exception leaves
                                        ' setErrorItems, and the entries already appended for
                                        ' earlier errors stay in AdminErrorList.
                                        Dim objOperation As COperation = objDeviceAdminSetting.NetworkSetting.Ipp.OperationList.Item(objErrorItem.ErrorArrayPoint)
                                        ' "ValidateJob" maps to ctlIppJobEnable and "GetJobs" maps
                                        ' to ctlIppJobOperation. A Type not listed here adds no
                                        ' entry.
                                        Select Case objOperation.Type
                                            ' Operation types are matched as exact strings. Six
                                            ' types are routed, each to a different control.
                                            Case "PrintJob"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIppPrintJob)
                                            Case "ValidateJob"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIppJobEnable)
                                            Case "CancelJob"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIppJobCancel)
                                            Case "GetJobAttributes"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIppJobAttribute)
                                            Case "GetJobs"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIppJobOperation)
                                            Case "GetPrinterAttributes"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIppPrinterAttribute)
                                        End Select
                                    ' The operation index and type errors add no entry, even
                                    ' though Type is what picks the control for the array size and
                                    ' enable errors above.
                                    Case Constant.Fixed.IPP.OperationList_Operation_Index
                                    Case Constant.Fixed.IPP.OperationList_Operation_Type
                                    ' The IPP printer name has its own control.
                                    Case Constant.Fixed.IPP.PrinterName
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlIppPrinterName)
                                End Select
                            ' FTP_CLIENT maps each of its five listed values to its own control
                            ' and reads neither the data object nor ErrorArrayPoint.
                            Case Constant.Fixed.CATEGORY.FTP_CLIENT

                                Select Case .ErrorItem_FTP_CLIENT
                                    ' The FTP Enable flag is shown on ctlFtpSending.
                                    Case Constant.Fixed.FTP_CLIENT.Enable
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlFtpSending)
                                    Case Constant.Fixed.FTP_CLIENT.PortNo
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlFtpPortNo)
                                    ' The proxy port and the proxy server address go to separate
                                    ' controls.
                                    Case Constant.Fixed.FTP_CLIENT.Proxy_PortNo
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlProxyPortNo)
                                    Case Constant.Fixed.FTP_CLIENT.Proxy_ServerAddress
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlProxyServerAddress)
                                    Case Constant.Fixed.FTP_CLIENT.TimeOut
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlFtpTimeOut)
                                End Select
                            ' SNMP reads objDeviceAdminSetting for the community values and for
                            ' the user password and user name values, each time at
                            ' ErrorArrayPoint. The remaining SNMP values map to fixed controls.
                            Case Constant.Fixed.CATEGORY.SNMP

                                Select Case .ErrorItem_SNMP
                                    ' Community rows are not tied to fixed controls. The row at
                                    ' ErrorArrayPoint in NetworkSetting.Snmp.CommunityList is
                                    ' read, and its AccessRight picks the read or write community
                                    ' name control. Any other AccessRight adds no entry.
                                    Case Constant.Fixed.SNMP.CommunityList_ArraySize, _
                                    Constant.Fixed.SNMP.CommunityList_Community_Index, _
                                    Constant.Fixed.SNMP.CommunityList_Community_CommunityName, _
                                    Constant.Fixed.SNMP.CommunityList_Community_AccessRight
                                        ' Even CommunityList_ArraySize goes through this lookup,
                                        ' so its ErrorArrayPoint must also point to an existing
                                        ' community. With two communities, for example, only 0 and
                                        ' 1 can be looked up.
                                        Dim objCommunity As CCommunity = objDeviceAdminSetting.NetworkSetting.Snmp.CommunityList.Item(objErrorItem.ErrorArrayPoint)
                                        ' "ReadOnly" maps to the read community name control and
                                        ' "ReadWrite" to the write one. The strings must match
                                        ' exactly.
                                        Select Case objCommunity.AccessRight
                                            Case "ReadOnly"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSnmpReadCommunityName)
                                            Case "ReadWrite"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSnmpWriteCommunityName)
                                        End Select
                                    ' The context name has its own control.
                                    Case Constant.Fixed.SNMP.ContextName
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSnmpContextName)
                                    Case Constant.Fixed.SNMP.Enable
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSnmpEnable)
                                    ' The discovery user switch shares ctlSnmpDiscoveryUser with
                                    ' the user name error of a "Discovery" user further down.
                                    Case Constant.Fixed.SNMP.EnableDiscoveryUser
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSnmpDiscoveryUser)
                                    ' The V1, V1V2 and V3 switches each have their own control.
                                    Case Constant.Fixed.SNMP.EnableSnmpV1
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSnmpV1)
                                    Case Constant.Fixed.SNMP.EnableSnmpV1V2
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSnmpV1V2)
                                    Case Constant.Fixed.SNMP.EnableSnmpV3
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSnmpV3)
                                    ' The read user security level is shown on
                                    ' ctlSnmpReadUserName. WriteUserSecurityLevel further down
                                    ' uses ctlSnmpWriteUserName in the same way.
                                    Case Constant.Fixed.SNMP.ReadUserSecurityLevel
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSnmpReadUserName)
                                    ' The UDP port number has its own control.
                                    Case Constant.Fixed.SNMP.UdpPortNo
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSnmpUdpPortNo)
                                    ' UserList_ArraySize and UserList_User_AccessType add no entry
                                    ' and do not read the user list.
                                    Case Constant.Fixed.SNMP.UserList_ArraySize
                                    Case Constant.Fixed.SNMP.UserList_User_AccessType
                                    Case Constant.Fixed.SNMP.UserList_User_AuthPassword
                                        ' The user at ErrorArrayPoint in
                                        ' NetworkSetting.Snmp.UserList must exist. For the
                                        ' authentication password only "ReadOnly" and "ReadWrite"
                                        ' users are mapped; any other AccessType adds no entry.
                                        Dim objSnmpUser As CSnmpUser = objDeviceAdminSetting.NetworkSetting.Snmp.UserList.Item(objErrorItem.ErrorArrayPoint)
                                        ' Each Case block is its own scope in Visual Basic, so the
                                        ' three objSnmpUser declarations in this SNMP block can
                                        ' share a name. A "Discovery" user's authentication
                                        ' password adds no entry.
                                        Select Case objSnmpUser.AccessType
                                            Case "ReadOnly"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSnmpReadUserName)
                                            Case "ReadWrite"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSnmpWriteUserName)
                                        End Select
                                    ' The user index adds no entry.
                                    Case Constant.Fixed.SNMP.UserList_User_Index
                                    Case Constant.Fixed.SNMP.UserList_User_PrivacyPassword
                                        ' Same lookup and mapping as for the authentication
                                        ' password; only "ReadOnly" and "ReadWrite" users are
                                        ' mapped.
                                        Dim objSnmpUser As CSnmpUser = objDeviceAdminSetting.NetworkSetting.Snmp.UserList.Item(objErrorItem.ErrorArrayPoint)
                                        ' Example: a privacy password error at ErrorArrayPoint 0
                                        ' whose user has AccessType "ReadWrite" goes to
                                        ' ctlSnmpWriteUserName. A "Discovery" user at the same
                                        ' index adds nothing.
                                        Select Case objSnmpUser.AccessType
                                            Case "ReadOnly"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSnmpReadUserName)
                                            Case "ReadWrite"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSnmpWriteUserName)
                                        End Select
                                    Case Constant.Fixed.SNMP.UserList_User_UserName
                                        ' For the user name, a "Discovery" user is mapped as well,
                                        ' to ctlSnmpDiscoveryUser. That is the same control
                                        ' EnableDiscoveryUser uses.
                                        Dim objSnmpUser As CSnmpUser = objDeviceAdminSetting.NetworkSetting.Snmp.UserList.Item(objErrorItem.ErrorArrayPoint)
                                        ' "Discovery" appears only in this Select, so of the three
                                        ' user values that look up the user, only the user name
                                        ' maps a discovery user.
                                        Select Case objSnmpUser.AccessType
                                            Case "Discovery"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSnmpDiscoveryUser)
                                            Case "ReadOnly"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSnmpReadUserName)
                                            Case "ReadWrite"
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSnmpWriteUserName)
                                        End Select
                                    ' The write community permission has its own control.
                                    Case Constant.Fixed.SNMP.WriteCommunityPermission
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSnmpWriteCommunityPermission)
                                    Case Constant.Fixed.SNMP.WriteUserSecurityLevel
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSnmpWriteUserName)

                                End Select
                            ' WINDOWS_NETWORK maps the host, the print and scan functions, WINS
                            ' and the work group. The comment and the WINS server priority add no
                            ' entry.
                            Case Constant.Fixed.CATEGORY.WINDOWS_NETWORK

                                Select Case .ErrorItem_WINDOWS_NETWORK
                                    Case Constant.Fixed.WINDOWS_NETWORK.Comment
                                    ' The Host error is reported on ctlNetBiosName.
                                    Case Constant.Fixed.WINDOWS_NETWORK.Host
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlNetBiosName)
                                    ' The print function switch has its own control, apart from
                                    ' the SMB printer name control.
                                    Case Constant.Fixed.WINDOWS_NETWORK.PrintFunction_Enable
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlPrintFunctionEnable)
                                    ' All SMB printer list items are shown on ctlPrintServiceName,
                                    ' whatever the row.
                                    Case Constant.Fixed.WINDOWS_NETWORK.PrintFunction_SmbPrinterList_ArraySize, _
                                    Constant.Fixed.WINDOWS_NETWORK.PrintFunction_SmbPrinterList_SmbPrinter_Index, _
                                    Constant.Fixed.WINDOWS_NETWORK.PrintFunction_SmbPrinterList_SmbPrinter_Name
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlPrintServiceName)
                                    ' The scan function's enable is shown on ctlSmbSendingEnable.
                                    Case Constant.Fixed.WINDOWS_NETWORK.ScanFunction_Enable
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSmbSendingEnable)
                                    ' The NTLM setting and NTLM user authentication go to separate
                                    ' controls.
                                    Case Constant.Fixed.WINDOWS_NETWORK.ScanFunction_NtlmSetting
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlNtlmSetting)
                                    Case Constant.Fixed.WINDOWS_NETWORK.ScanFunction_NtlmUserAuthentication
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlNtlmUserAuth)
                                    ' WINS automatic obtain and WINS enable go to separate
                                    ' controls.
                                    Case Constant.Fixed.WINDOWS_NETWORK.Wins_AutoObtainSetting
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlWinsAutoObtainSetting)
                                    Case Constant.Fixed.WINDOWS_NETWORK.Wins_Enable
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlWinsEnable)
                                    Case Constant.Fixed.WINDOWS_NETWORK.Wins_ServerList_ArraySize, _
                                    Constant.Fixed.WINDOWS_NETWORK.Wins_ServerList_Server_Index, _
                                    Constant.Fixed.WINDOWS_NETWORK.Wins_ServerList_Server_IpAddress
                                        ' WINS server index 0 maps to the primary address control
                                        ' and index 1 to the secondary. Other indices add no
                                        ' entry.
                                        Select Case objErrorItem.ErrorArrayPoint
                                            ' Example: a server IP address error at
                                            ' ErrorArrayPoint 1 goes to the secondary WINS address
                                            ' control. Index 2 or higher adds no entry.
                                            Case 0
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlPrimaryWinsServerIpAddress)
                                            Case 1
                                                setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlSecondaryWinsServerIpAddress)
                                        End Select

                                    ' The WINS server priority adds no entry.
                                    Case Constant.Fixed.WINDOWS_NETWORK.Wins_ServerList_Server_Priority
                                    ' The work group has its own control.
                                    Case Constant.Fixed.WINDOWS_NETWORK.WorkGroup
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlWorkGroup)
                                End Select
                            ' APPLE_TALK maps each of its three listed values to its own control
                            ' and never reads ErrorArrayPoint.
                            Case Constant.Fixed.CATEGORY.APPLE_TALK


                                Select Case .ErrorItem_APPLE_TALK
                                    Case Constant.Fixed.APPLE_TALK.Enable
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlAppleTalkEnable)
                                    Case Constant.Fixed.APPLE_TALK.PrinterName
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlAppleTalkPrinterName)
                                    Case Constant.Fixed.APPLE_TALK.Zone_Desired
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlAppleTalkZone)
                                End Select
                            ' BONJOUR maps the name and the enable switch to separate controls.
                            Case Constant.Fixed.CATEGORY.BONJOUR


                                Select Case .ErrorItem_BONJOUR
                                    Case Constant.Fixed.BONJOUR.BonjourName
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlBonjourName)
                                    Case Constant.Fixed.BONJOUR.Enable
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlBonjourEnable)
                                End Select
                            ' LDAP maps the server values to one set of controls, whichever server
                            ' row failed, and ErrorArrayPoint only reaches ItemIndex. The default
                            ' server and the Enable switch each have a control of their own.
                            Case Constant.Fixed.CATEGORY.LDAP


                                Select Case .ErrorItem_LDAP
                                    Case Constant.Fixed.LDAP.DefaultServer
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlLdapDefaultServer)
                                    Case Constant.Fixed.LDAP.Enable
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlLdapEnable)
                                    ' The server list array size adds no entry.
                                    Case Constant.Fixed.LDAP.ServerList_ArraySize
                                    Case Constant.Fixed.LDAP.ServerList_Server_AuthenticationMethod
                                        ' The LDAP authentication method and the authentication
                                        ' user's domain, password and user all share
                                        ' ctlLdapAuthSetting.
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlLdapAuthSetting)
                                    ' The authentication user list array size, and further down
                                    ' the authentication user index, add no entry, while the
                                    ' domain, password and user do.
                                    Case Constant.Fixed.LDAP.ServerList_Server_AuthenticationUserList_ArraySize
                                    Case Constant.Fixed.LDAP.ServerList_Server_AuthenticationUserList_AuthenticationUser_DomainName
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlLdapAuthSetting)
                                    Case Constant.Fixed.LDAP.ServerList_Server_AuthenticationUserList_AuthenticationUser_Index
                                    Case Constant.Fixed.LDAP.ServerList_Server_AuthenticationUserList_AuthenticationUser_Password
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlLdapAuthSetting)
                                    Case Constant.Fixed.LDAP.ServerList_Server_AuthenticationUserList_AuthenticationUser_User
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlLdapAuthSetting)
                                    ' The eight default search condition values add no entry.
                                    Case Constant.Fixed.LDAP.ServerList_Server_DefaultSearchCondition_CityName
                                    Case Constant.Fixed.LDAP.ServerList_Server_DefaultSearchCondition_FaxNo
                                    Case Constant.Fixed.LDAP.ServerList_Server_DefaultSearchCondition_FirstName
                                    Case Constant.Fixed.LDAP.ServerList_Server_DefaultSearchCondition_LastName
                                    Case Constant.Fixed.LDAP.ServerList_Server_DefaultSearchCondition_MailAddress
                                    Case Constant.Fixed.LDAP.ServerList_Server_DefaultSearchCondition_Name
                                    Case Constant.Fixed.LDAP.ServerList_Server_DefaultSearchCondition_Organization
                                    Case Constant.Fixed.LDAP.ServerList_Server_DefaultSearchCondition_OrganizationUnit
                                    ' The server index adds no entry.
                                    Case Constant.Fixed.LDAP.ServerList_Server_Index
                                    ' The maximum result count has its own control.
                                    Case Constant.Fixed.LDAP.ServerList_Server_MaxResult
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlLdapMaxResult)
                                    ' The plain port number has its own control. The SSL port
                                    ' number goes to ctlLdapSslOn instead.
                                    Case Constant.Fixed.LDAP.ServerList_Server_PortNo
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlLdapPortNo)
                                    Case Constant.Fixed.LDAP.ServerList_Server_Referral
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlLdapReferral)
                                    Case Constant.Fixed.LDAP.ServerList_Server_SearchBase
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlLdapSearchBase)
                                    Case Constant.Fixed.LDAP.ServerList_Server_ServerAddress
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlLdapServerAddress)
                                    ' The server authentication method goes to
                                    ' ctlLdapServerAuthMethod, apart from AuthenticationMethod,
                                    ' which goes to ctlLdapAuthSetting.
                                    Case Constant.Fixed.LDAP.ServerList_Server_ServerAuthenticationMethod
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlLdapServerAuthMethod)
                                    Case Constant.Fixed.LDAP.ServerList_Server_ServerName
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlLdapServerName)
                                    Case Constant.Fixed.LDAP.ServerList_Server_SslOn
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlLdapSslOn)
                                    ' The SSL port number is shown on ctlLdapSslOn, together with
                                    ' the SSL switch itself.
                                    Case Constant.Fixed.LDAP.ServerList_Server_SslPortNo
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlLdapSslOn)
                                    Case Constant.Fixed.LDAP.ServerList_Server_TimeOut
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlLdapTimeOut)
                                End Select
                            ' In MAIL_SEND every listed value reaches a control except ReplyTo.
                            Case Constant.Fixed.CATEGORY.MAIL_SEND

                                Select Case .ErrorItem_MAIL_SEND
                                    ' All SMTP authentication items (POP before SMTP, user,
                                    ' password, realm and type) share ctlMailSendAuthSetting.
                                    Case Constant.Fixed.MAIL_SEND.Authentication_PopBeforeSmtpSetting
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailSendAuthSetting)
                                    Case Constant.Fixed.MAIL_SEND.Authentication_SmtpAuthSetting_Password
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailSendAuthSetting)
                                    Case Constant.Fixed.MAIL_SEND.Authentication_SmtpAuthSetting_Realm
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailSendAuthSetting)
                                    Case Constant.Fixed.MAIL_SEND.Authentication_SmtpAuthSetting_User
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailSendAuthSetting)
                                    Case Constant.Fixed.MAIL_SEND.Authentication_Type
                                        ' Authentication_Type is the fifth value routed to
                                        ' ctlMailSendAuthSetting, so several failing
                                        ' authentication values give one entry each on that
                                        ' control.
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailSendAuthSetting)
                                    ' The binary division switch and size share one control. The
                                    ' server limit switch and size below do the same.
                                    Case Constant.Fixed.MAIL_SEND.BinaryDivision_Enable, _
                                    Constant.Fixed.MAIL_SEND.BinaryDivision_DivisionSize
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailSendBinaryDivision)
                                    ' The mail send Enable switch has its own control.
                                    Case Constant.Fixed.MAIL_SEND.Enable
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailSendEnable)
                                    Case Constant.Fixed.MAIL_SEND.From
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailSendFrom)
                                    Case Constant.Fixed.MAIL_SEND.PortNo
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailSendPortNo)
                                    ' ReplyTo is the only MAIL_SEND value listed without a
                                    ' control.
                                    Case Constant.Fixed.MAIL_SEND.ReplyTo
                                    Case Constant.Fixed.MAIL_SEND.ScanSending
                                        ' Scan sending, status notify and total counter notify
                                        ' each have their own control.
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailSendScanSending)
                                    Case Constant.Fixed.MAIL_SEND.ServerAddress
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailSendServerAddress)
                                    Case Constant.Fixed.MAIL_SEND.ServerLimit_Enable, _
                                    Constant.Fixed.MAIL_SEND.ServerLimit_LimitSize
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailSendServerLimit)
                                    ' The SSL/TLS port number shares ctlMailSendUserSslTsl with
                                    ' the SSL/TLS switch.
                                    Case Constant.Fixed.MAIL_SEND.SslTslPortNo
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailSendUserSslTsl)
                                    Case Constant.Fixed.MAIL_SEND.StatusNotify
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailSendStatusNotify)
                                    Case Constant.Fixed.MAIL_SEND.TimeOut
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailSendTimeOut)
                                    Case Constant.Fixed.MAIL_SEND.TotalCounterNotify
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailSendTotalCounterNotify)
                                    Case Constant.Fixed.MAIL_SEND.UserSslTsl
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailSendUserSslTsl)
                                End Select
                            ' MAIL_RECEIVE maps every listed value, and none of them looks at
                            ' ErrorArrayPoint.
                            Case Constant.Fixed.CATEGORY.MAIL_RECEIVE
                                Select Case .ErrorItem_MAIL_RECEIVE
                                    ' APOP has its own control.
                                    Case Constant.Fixed.MAIL_RECEIVE.Apop
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailReceiveApop)
                                    Case Constant.Fixed.MAIL_RECEIVE.Enable
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailReceiveEnable)
                                    ' The receive password and user both go to
                                    ' ctlMailReceiveUserName.
                                    Case Constant.Fixed.MAIL_RECEIVE.Password
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailReceiveUserName)
                                    ' The receive port number has its own control. The SSL/TLS
                                    ' port number does not use it.
                                    Case Constant.Fixed.MAIL_RECEIVE.PortNo
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailReceivePortNo)
                                    Case Constant.Fixed.MAIL_RECEIVE.ServerAddress
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailReceiveServerAddress)
                                    ' As on the send side, the SSL/TLS port number shares the
                                    ' SSL/TLS switch control.
                                    Case Constant.Fixed.MAIL_RECEIVE.SslTslPortNo
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailReceiveUserSslTsl)
                                    Case Constant.Fixed.MAIL_RECEIVE.TimeOut
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailReceiveTimeOut)
                                    Case Constant.Fixed.MAIL_RECEIVE.User
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailReceiveUserName)
                                    Case Constant.Fixed.MAIL_RECEIVE.UserSslTsl
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlMailReceiveUserSslTsl)
                                End Select
                            ' TCP_SOCKET sends its six listed values to four controls: ASCII mode,
                            ' Enable, port number and SSL/TLS.
                            Case Constant.Fixed.CATEGORY.TCP_SOCKET

                                Select Case .ErrorItem_TCP_SOCKET
                                    Case Constant.Fixed.TCP_SOCKET.AsciiMode
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlTcpSocketAsciiMode)
                                    ' The ASCII mode port number shares ctlTcpSocketAsciiMode with
                                    ' the ASCII mode switch. SslPortNo below likewise shares
                                    ' ctlTcpSocketUserSslTsl.
                                    Case Constant.Fixed.TCP_SOCKET.AsciiModePortNo
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlTcpSocketAsciiMode)
                                    Case Constant.Fixed.TCP_SOCKET.Enable
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlTcpSocketEnable)
                                    Case Constant.Fixed.TCP_SOCKET.PortNo
                                        ' The duplicate detail is built from ErrorDuplicateItem,
                                        ' not from the control chosen here. GetDuplicateItemName
                                        ' has separate keys for ctlTcpSocketPortNo,
                                        ' ctlTcpSocketSslPortNo and ctlTcpSocketAsciiModePortNo.
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlTcpSocketPortNo)
                                    Case Constant.Fixed.TCP_SOCKET.SslPortNo
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlTcpSocketUserSslTsl)
                                    Case Constant.Fixed.TCP_SOCKET.UserSslTsl
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlTcpSocketUserSslTsl)
                                End Select
                            ' NTP maps its three listed values to three controls.
                            Case Constant.Fixed.CATEGORY.NTP

                                Select Case .ErrorItem_NTP
                                    Case Constant.Fixed.NTP.Enable
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlNtpEnable)
                                    Case Constant.Fixed.NTP.PortNo
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlNtpPortNo)
                                    Case Constant.Fixed.NTP.ServerAddress
                                        setErrorItem(objParameterInfo, objErrorItem, CConst.TypeAdminSetting.ctlNtpServerAddress)
                                End Select
                            ' DATE_TIME lists nine values, and all of them are empty Cases, so no
                            ' listed DATE_TIME error reaches AdminErrorList. An unlisted value
                            ' ends the same way, because there is no Case Else.
                            Case Constant.Fixed.CATEGORY.DATE_TIME

                                Select Case .ErrorItem_DATE_TIME
                                    Case Constant.Fixed.DATE_TIME.Time_Year
                                    Case Constant.Fixed.DATE_TIME.SummerTime_Enable
                                    Case Constant.Fixed.DATE_TIME.SummerTime_Value
                                    Case Constant.Fixed.DATE_TIME.Time_Day
                                    Case Constant.Fixed.DATE_TIME.Time_Hour
                                    Case Constant.Fixed.DATE_TIME.Time_Minute
                                    Case Constant.Fixed.DATE_TIME.Time_Month
                                    Case Constant.Fixed.DATE_TIME.Time_TimeZone2_GmtDirection
                                    Case Constant.Fixed.DATE_TIME.Time_TimeZone2_Hour
                                End Select
                        End Select
                    End With
                Next j
            Next i
        End Sub

        ''' <summary>
        ''' Builds one CErrorItem for objErrorItem, pointing at control enmItem, and appends it to
        ''' objParameterInfo.AdminErrorList. It never checks for an entry already present, so every
        ''' call adds exactly one.
        ''' </summary>
        Private Shared Sub setErrorItem(ByVal objParameterInfo As CParameterInfo, ByVal objErrorItem As ErrorListItem, ByVal enmItem As CConst.TypeAdminSetting)
            ' A new CErrorItem is made on each call, so entries appended for different errors do
            ' not share an object, even when they point at the same control.
            Dim adminerroritem As New CErrorItem
            ' Loop counter for ErrorDuplicateItem, used only in the Duplicat branch.
            Dim i As Integer

            With adminerroritem
                ' AdminType holds the control chosen by the caller, and it is set only here in
                ' this file.
                .AdminType = enmItem
                ' ErrorArrayPoint is copied unchanged for every item, whether or not the setting
                ' is a list.
                .ItemIndex = objErrorItem.ErrorArrayPoint
                ' The resource code comes from the status and the format pattern value for every
                ' status, Duplicat included; only DetailMessage depends on the status.
                .ResourceCode = CValidateError.ToResource(objErrorItem.ErrorStatus, objErrorItem.ErrorFormatPatternValue)


                ' For duplicate errors the detail lists the conflicting items' names in
                ' parentheses, separated by commas. Example: with ErrorDuplicateItem holding
                ' ctlRawPort1 and ctlTcpSocketPortNo, DetailMessage becomes "(" + name of raw port
                ' 1 + ", " + name of TCP socket + ")". An empty ErrorDuplicateItem leaves
                ' DetailMessage as "" with no parentheses.
                If objErrorItem.ErrorStatus = Constant.Fixed.ERR_STATUS.Duplicat Then
                    ' DetailMessage is set to "" before the loop, because the loop chooses between
                    ' "(" and ", " by testing for an empty string. Starting empty is what makes
                    ' the first name get "(".
                    .DetailMessage = ""
                    ' Example with three items whose names are A, B and C: the text is "(A" after
                    ' the first pass, "(A, B" after the second and "(A, B, C" after the third. The
                    ' closing step then gives "(A, B, C)".
                    For i = 0 To objErrorItem.ErrorDuplicateItem.Count - 1
                        ' The opening parenthesis is added only on the first pass, while
                        ' DetailMessage is still empty. From then on DetailMessage is never empty,
                        ' so every later name is preceded by ", ".
                        If .DetailMessage <> "" Then
                            .DetailMessage = .DetailMessage + ", "
                        Else
                            ' Once "(" is appended, DetailMessage stays non-empty even if a
                            ' resource name is empty, so names "" and "X" give "(, X)".
                            .DetailMessage = .DetailMessage + "("
                        End If
                        ' Each element of ErrorDuplicateItem is passed as a
                        ' CConst.TypeAdminSetting and turned into its display name by
                        ' GetDuplicateItemName.
                        .DetailMessage = .DetailMessage + GetDuplicateItemName(objErrorItem.ErrorDuplicateItem(i))
                    Next
                    ' The closing parenthesis is added only when an opening one was, which keeps
                    ' the pair balanced.
                    If .DetailMessage <> "" Then
                        .DetailMessage = .DetailMessage + ")"
                    End If
                Else
                    ' Statuses other than Duplicat pass the format pattern value through unchanged
                    ' as the detail text.
                    .DetailMessage = objErrorItem.ErrorFormatPatternValue
                End If

            End With
            ' This code only adds to AdminErrorList; it never removes or clears entries.
            objParameterInfo.AdminErrorList.Add(adminerroritem)

        End Sub

        ''' <summary>
        ''' Returns the display name of one item in a duplicate port number detail. Each listed
        ''' control has its own resource key. Any other control, including a newly added port
        ''' setting, falls to "DuplicatePortNumberItemOther", so a new port control needs its own
        ''' Case to be named specifically. Every path assigns result, so the initial "" is never
        ''' returned unchanged.
        ''' </summary>
        Private Shared Function GetDuplicateItemName(ByVal enmItem As CConst.TypeAdminSetting) As String
            Dim result As String = ""

            ' The match is on the control value, so each raw port control from 1 to 6 gets its own
            ' resource key ending in the same digit.
            Select Case enmItem
                Case CConst.TypeAdminSetting.ctlRawPort1
                    ' Every call passes the same two empty strings after the key, so only the
                    ' resource key differs between Cases.
                    result = CResource.GetResource("DuplicatePortNumberItemRowPort1", "", "")
                Case CConst.TypeAdminSetting.ctlRawPort2
                    result = CResource.GetResource("DuplicatePortNumberItemRowPort2", "", "")
                Case CConst.TypeAdminSetting.ctlRawPort3
                    result = CResource.GetResource("DuplicatePortNumberItemRowPort3", "", "")
                Case CConst.TypeAdminSetting.ctlRawPort4
                    result = CResource.GetResource("DuplicatePortNumberItemRowPort4", "", "")
                Case CConst.TypeAdminSetting.ctlRawPort5
                    result = CResource.GetResource("DuplicatePortNumberItemRowPort5", "", "")
                Case CConst.TypeAdminSetting.ctlRawPort6
                    result = CResource.GetResource("DuplicatePortNumberItemRowPort6", "", "")
                Case CConst.TypeAdminSetting.ctlTcpSocketPortNo
                    ' The three TCP socket port controls have separate keys for the plain, SSL and
                    ' ASCII ports.
                    result = CResource.GetResource("DuplicatePortNumberItemTcpSocket", "", "")
                Case CConst.TypeAdminSetting.ctlTcpSocketSslPortNo
                    result = CResource.GetResource("DuplicatePortNumberItemTcpSocketSSL", "", "")
                Case CConst.TypeAdminSetting.ctlTcpSocketAsciiModePortNo
                    result = CResource.GetResource("DuplicatePortNumberItemTcpSocketAscii", "", "")
                ' ctlOpenAPIPortNo, ctlOpenAPISSLPortNo, ctlTcpSocketSslPortNo and
                ' ctlTcpSocketAsciiModePortNo are never chosen as a control by setErrorItems. They
                ' are named only when they appear in ErrorDuplicateItem.
                Case CConst.TypeAdminSetting.ctlOpenAPIPortNo
                    result = CResource.GetResource("DuplicatePortNumberItemOpenAPI", "", "")
                Case CConst.TypeAdminSetting.ctlOpenAPISSLPortNo
                    result = CResource.GetResource("DuplicatePortNumberItemOpenAPISSL", "", "")
                Case Else
                    result = CResource.GetResource("DuplicatePortNumberItemOther", "", "")
            End Select

            ' The returned text is appended straight into DetailMessage by setErrorItem, after a
            ' "(" or ", " separator.
            Return result
        End Function
    End Class
End Namespace
