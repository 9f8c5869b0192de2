' Compares a device's general-information object with a system definition object field by field:
' general contact details, user contact details, clock values and time-zone offset. Valids checks
' every field and reports each failing one through setErrorItem, then decides its result from
' Validater.ErrorLists. Valid also checks the serial number first, but stops at the first failing
' field and records only that item in Validater.ErrorItem_SYSTEM. Both functions pass each single
' comparison to chkDefineItem and name failures with identifiers from Constant.Fixed.SYSTEM. The
' error details live on Validater rather than in this class, so a caller should read them right
' after the call whose result they explain.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid.Check

Namespace Define.Valid.DeviceInfoDetail

    ''' <summary>
    ''' The class has no fields, and both functions are Shared, so they are called without an
    ''' instance. Everything they report beyond the Boolean result is left on Validater.
    ''' </summary>
    Public Class SystemInfo
        Inherits CommonCheck

#Region "// Method ( public static )"

        ''' <summary>
        ''' check of the definition that does the check based on the value of the specified configuration check object.
        ''' </summary>
        ''' <param name="objCheckObject">configuration check object</param>
        ''' <param name="objDefObject">definition object</param>
        Public Shared Function Valids(ByVal objCheckObject As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.DetailInfo.CDeviceGeneralInfo, _
                                      ByVal objDefObject As GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.CSystem) As Boolean

            ' Clear the error list before the value check.
            Call Validater.ErrorLists.Clear()

            Dim ChkObj As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.DetailInfo.CDeviceGeneralInfo
            Dim ChkVal As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.DetailInfo.CGeneralContact
            Dim CheckTarget As DRADEVIO.bt.psa.v2.DataObject.Device.Common.CCommonTime
            Dim CheckTarget2 As DRADEVIO.bt.psa.v2.DataObject.Device.Common.CCommonTimeAccessValue
            Dim ChkUserContact As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.DetailInfo.CUserContanct

            ' Unlike Valid, this method never compares SerialNumber, so a serial-number mismatch
            ' on its own still lets it return True.
            ChkObj = objCheckObject
            ' If objCheckObject or its GeneralContact is Nothing, the member access in the next
            ' check raises NullReferenceException. The same holds for each sub-object that is read
            ' from objDefObject.
            ChkVal = ChkObj.GeneralContact

            ' The general-contact checks run regardless of earlier results, so one failure does
            ' not stop the rest. For example, if SiteName and PhoneNumber both fail, setErrorItem
            ' is called twice and evaluation still goes on to the user-contact and time groups.
            If Not chkDefineItem(ChkVal.SiteName, objDefObject.GeneralContact.SiteName) Then
                setErrorItem(Constant.Fixed.SYSTEM.GeneralContact_SiteName)
            End If
            If Not chkDefineItem(ChkVal.Info, objDefObject.GeneralContact.Info) Then
                setErrorItem(Constant.Fixed.SYSTEM.GeneralContact_Info)
            End If
            If Not chkDefineItem(ChkVal.ProductHelpUrl, objDefObject.GeneralContact.ProductHelpUrl) Then
                setErrorItem(Constant.Fixed.SYSTEM.GeneralContact_ProductHelpUrl)
            End If
            If Not chkDefineItem(ChkVal.CorpUrl, objDefObject.GeneralContact.CorpUrl) Then
                setErrorItem(Constant.Fixed.SYSTEM.GeneralContact_CorpUrl)
            End If
            If Not chkDefineItem(ChkVal.SupplyInfo, objDefObject.GeneralContact.SupplyInfo) Then
                setErrorItem(Constant.Fixed.SYSTEM.GeneralContact_SupplyInfo)
            End If
            If Not chkDefineItem(ChkVal.PhoneNumber, objDefObject.GeneralContact.PhoneNumber) Then
                setErrorItem(Constant.Fixed.SYSTEM.GeneralContact_PhoneNumber)
            End If
            If Not chkDefineItem(ChkVal.EmailAddress, objDefObject.GeneralContact.EmailAddress) Then
                setErrorItem(Constant.Fixed.SYSTEM.GeneralContact_EmailAddress)
            End If
            If Not chkDefineItem(ChkVal.UtilityLink, objDefObject.GeneralContact.UtilityLink) Then
                setErrorItem(Constant.Fixed.SYSTEM.GeneralContact_UtilityLink)
            End If
            If Not chkDefineItem(ChkVal.OnlineHelpUrl, objDefObject.GeneralContact.OnlineHelpUrl) Then
                setErrorItem(Constant.Fixed.SYSTEM.GeneralContact_OnlineHelpUrl)
            End If
            ChkVal = Nothing

            ' The check object exposes its user contact as UserContanct, while the definition uses
            ' UserContact. The same four fields are compared on both sides.
            ChkUserContact = ChkObj.UserContanct
            If Not chkDefineItem(ChkUserContact.Contact, objDefObject.UserContact.Contact) Then
                setErrorItem(Constant.Fixed.SYSTEM.UserContact_Contact)
            End If
            If Not chkDefineItem(ChkUserContact.Name, objDefObject.UserContact.Name) Then
                setErrorItem(Constant.Fixed.SYSTEM.UserContact_Name)
            End If
            If Not chkDefineItem(ChkUserContact.Location, objDefObject.UserContact.Location) Then
                setErrorItem(Constant.Fixed.SYSTEM.UserContact_Location)
            End If
            If Not chkDefineItem(ChkUserContact.InternalNumber, objDefObject.UserContact.InternalNumber) Then
                setErrorItem(Constant.Fixed.SYSTEM.UserContact_InternalNumber)
            End If
            ChkUserContact = Nothing

            ' Each of the six clock fields is compared one to one with the definition's Time, so a
            ' wrong Month and a wrong Second give two separate error items.
            CheckTarget = ChkObj.Time
            If Not chkDefineItem(CheckTarget.Year, objDefObject.Time.Year) Then
                setErrorItem(Constant.Fixed.SYSTEM.Time_Year)
            End If
            If Not chkDefineItem(CheckTarget.Month, objDefObject.Time.Month) Then
                setErrorItem(Constant.Fixed.SYSTEM.Time_Month)
            End If
            If Not chkDefineItem(CheckTarget.Day, objDefObject.Time.Day) Then
                setErrorItem(Constant.Fixed.SYSTEM.Time_Day)
            End If
            If Not chkDefineItem(CheckTarget.Hour, objDefObject.Time.Hour) Then
                setErrorItem(Constant.Fixed.SYSTEM.Time_Hour)
            End If
            If Not chkDefineItem(CheckTarget.Minute, objDefObject.Time.Minute) Then
                setErrorItem(Constant.Fixed.SYSTEM.Time_Minute)
            End If
            If Not chkDefineItem(CheckTarget.Second, objDefObject.Time.Second) Then
                setErrorItem(Constant.Fixed.SYSTEM.Time_Second)
            End If

            CheckTarget2 = CheckTarget.TimeZone2
            If Not chkDefineItem(CheckTarget2.GmtDirection, objDefObject.Time.TimeZone2.GmtDirection) Then
                setErrorItem(Constant.Fixed.SYSTEM.Time_TimeZone2_GmtDirection)
            End If
            If Not chkDefineItem(CheckTarget2.Hour, objDefObject.Time.TimeZone2.Hour) Then
                setErrorItem(Constant.Fixed.SYSTEM.Time_TimeZone2_Hour)
            End If
            If Not chkDefineItem(CheckTarget2.Minute, objDefObject.Time.TimeZone2.Minute) Then
                setErrorItem(Constant.Fixed.SYSTEM.Time_TimeZone2_Minute)
            End If
            ' Setting these locals to Nothing only drops references, and the returned value does
            ' not depend on it.
            CheckTarget2 = Nothing

            CheckTarget = Nothing
            ChkObj = Nothing

            ' The result depends only on how many entries ErrorLists holds. The list was cleared
            ' at the top of this method, so entries left from an earlier call cannot make this
            ' call fail.
            If (Validater.ErrorLists.Count > 0) Then
                Return False
            Else
                Return True
            End If

        End Function

        ''' <summary>
        ''' Method of the definition that does the check based on the value of the specified configuration check object.
        ''' </summary>
        ''' <param name="objCheckObject">configuration check object</param>
        ''' <param name="objDefObject">definition object</param>
        Public Shared Function Valid(ByVal objCheckObject As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.DetailInfo.CDeviceGeneralInfo, _
                                     ByVal objDefObject As GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.CSystem) As Boolean

            Dim ChkObj As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.DetailInfo.CDeviceGeneralInfo
            Dim ChkVal As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.DetailInfo.CGeneralContact
            Dim CheckTarget As DRADEVIO.bt.psa.v2.DataObject.Device.Common.CCommonTime
            Dim CheckTarget2 As DRADEVIO.bt.psa.v2.DataObject.Device.Common.CCommonTimeAccessValue
            Dim ChkUserContact As DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.DetailInfo.CUserContanct

            ' Valid does not clear or add to Validater.ErrorLists. Its only side effect is the
            ' single identifier it writes to Validater.ErrorItem_SYSTEM when a check fails.
            ChkObj = objCheckObject

            ' The serial number is checked before any contact field, so a serial-number mismatch
            ' is reported even when other fields are also wrong.
            If Not chkDefineItem(ChkObj.SerialNumber, objDefObject.SerialNumber) Then
                ' Each failure branch overwrites ErrorItem_SYSTEM with the item that failed and
                ' returns at once, so later fields are never compared. For example, if SiteName
                ' and PhoneNumber both fail, ErrorItem_SYSTEM ends as GeneralContact_SiteName and
                ' PhoneNumber is not examined.
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.SerialNumber
                Return False
            End If

            ' The order of the checks below fixes which item is reported when several fields are
            ' wrong: serial number, then general contact, user contact, clock fields and finally
            ' the time-zone offset. Reordering these blocks changes what callers see in
            ' ErrorItem_SYSTEM.
            ChkVal = ChkObj.GeneralContact

            If Not chkDefineItem(ChkVal.SiteName, objDefObject.GeneralContact.SiteName) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.GeneralContact_SiteName
                Return False
            End If
            If Not chkDefineItem(ChkVal.Info, objDefObject.GeneralContact.Info) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.GeneralContact_Info
                Return False
            End If
            If Not chkDefineItem(ChkVal.ProductHelpUrl, objDefObject.GeneralContact.ProductHelpUrl) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.GeneralContact_ProductHelpUrl
                Return False
            End If
            If Not chkDefineItem(ChkVal.CorpUrl, objDefObject.GeneralContact.CorpUrl) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.GeneralContact_CorpUrl
                Return False
            End If
            If Not chkDefineItem(ChkVal.SupplyInfo, objDefObject.GeneralContact.SupplyInfo) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.GeneralContact_SupplyInfo
                Return False
            End If
            If Not chkDefineItem(ChkVal.PhoneNumber, objDefObject.GeneralContact.PhoneNumber) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.GeneralContact_PhoneNumber
                Return False
            End If
            If Not chkDefineItem(ChkVal.EmailAddress, objDefObject.GeneralContact.EmailAddress) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.GeneralContact_EmailAddress
                Return False
            End If
            If Not chkDefineItem(ChkVal.UtilityLink, objDefObject.GeneralContact.UtilityLink) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.GeneralContact_UtilityLink
                Return False
            End If
            If Not chkDefineItem(ChkVal.OnlineHelpUrl, objDefObject.GeneralContact.OnlineHelpUrl) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.GeneralContact_OnlineHelpUrl
                Return False
            End If
            ChkVal = Nothing

            ' The user-contact fields are checked only after all nine general-contact fields have
            ' passed. A bad Name is therefore hidden whenever any general-contact field already
            ' failed.
            ChkUserContact = ChkObj.UserContanct
            If Not chkDefineItem(ChkUserContact.Contact, objDefObject.UserContact.Contact) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.UserContact_Contact
                Return False
            End If
            If Not chkDefineItem(ChkUserContact.Name, objDefObject.UserContact.Name) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.UserContact_Name
                Return False
            End If
            If Not chkDefineItem(ChkUserContact.Location, objDefObject.UserContact.Location) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.UserContact_Location
                Return False
            End If
            If Not chkDefineItem(ChkUserContact.InternalNumber, objDefObject.UserContact.InternalNumber) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.UserContact_InternalNumber
                Return False
            End If
            ChkUserContact = Nothing

            ' A Nothing Time here raises NullReferenceException instead of returning False,
            ' because no error item is set before the member access.
            CheckTarget = ChkObj.Time
            If Not chkDefineItem(CheckTarget.Year, objDefObject.Time.Year) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.Time_Year
                Return False
            End If
            If Not chkDefineItem(CheckTarget.Month, objDefObject.Time.Month) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.Time_Month
                Return False
            End If
            If Not chkDefineItem(CheckTarget.Day, objDefObject.Time.Day) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.Time_Day
                Return False
            End If
            If Not chkDefineItem(CheckTarget.Hour, objDefObject.Time.Hour) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.Time_Hour
                Return False
            End If
            If Not chkDefineItem(CheckTarget.Minute, objDefObject.Time.Minute) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.Time_Minute
                Return False
            End If
            If Not chkDefineItem(CheckTarget.Second, objDefObject.Time.Second) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.Time_Second
                Return False
            End If

            ' The time-zone offset is compared last, so a wrong GmtDirection is only reported when
            ' every earlier field matched the definition.
            CheckTarget2 = CheckTarget.TimeZone2
            If Not chkDefineItem(CheckTarget2.GmtDirection, objDefObject.Time.TimeZone2.GmtDirection) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.Time_TimeZone2_GmtDirection
                Return False
            End If
            If Not chkDefineItem(CheckTarget2.Hour, objDefObject.Time.TimeZone2.Hour) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.Time_TimeZone2_Hour
                Return False
            End If
            If Not chkDefineItem(CheckTarget2.Minute, objDefObject.Time.TimeZone2.Minute) Then
                Validater.ErrorItem_SYSTEM = Constant.Fixed.SYSTEM.Time_TimeZone2_Minute
                Return False
            End If
            CheckTarget2 = Nothing

            CheckTarget = Nothing
            ChkObj = Nothing

            ' This line is reached only when every check passed. ErrorItem_SYSTEM is not reset on
            ' success, so it may still hold an identifier from an earlier failing call and should
            ' be read only after a False result.
            Return True

        End Function

#End Region

    End Class

End Namespace
