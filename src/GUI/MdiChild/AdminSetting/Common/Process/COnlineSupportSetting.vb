' Adapts a MfpOnlineSupportSetting panel to a shared set of calls keyed by
' CConst.TypeAdminSetting, covering six contact fields: site name, site info, product URL,
' corporate URL, supply info and online URL. Each public method first casts the incoming Control
' to the panel type. A Select Case then maps the enum value to one UCtlAdminText child and reads,
' returns, shows or initialises it. GetDefaultData reads the matching field from the device's
' GeneralContact data instead, and GetDefineItem supplies the definition item that InitControl
' hands to each text control. Enum values outside the six fall through: string getters give an
' empty string, GetControl gives Nothing, and VisibleTargetPanel does nothing.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects


Namespace GUI.MdiChild.AdminSetting.Common.Process


    Public Class COnlineSupportSetting


        ''' <summary>
        ''' Uses CType, so a control of any other type throws InvalidCastException. A Nothing
        ''' argument comes back as Nothing, and the caller's first member access on it then fails.
        ''' </summary>
        Private Shared Function GetControlType(ByVal objControl As Control) As MfpOnlineSupportSetting
            Return CType(objControl, MfpOnlineSupportSetting)
        End Function


        ''' <summary>
        ''' Returns the GetValue of the text control chosen by enmType; for example, ctlCorpURL
        ''' reads ctlCorpURL's GetValue. GetDisplayValue reads the same controls through GetText
        ''' instead. Any enum value not among the six leaves the initial empty string.
        ''' </summary>
        Public Shared Function GetDisplayData(ByVal objControl As Control, _
                                              ByVal enmType As CConst.TypeAdminSetting) As String
            Dim strDisplayData As String = ""
            Dim objMyPanel As MfpOnlineSupportSetting = COnlineSupportSetting.GetControlType(objControl)

            Select Case enmType
                Case CConst.TypeAdminSetting.ctlSiteName
                    strDisplayData = CType(objMyPanel.ctlSiteName, UCtlAdminText).GetValue
                Case CConst.TypeAdminSetting.ctlSiteInfo
                    strDisplayData = CType(objMyPanel.ctlSiteInfo, UCtlAdminText).GetValue
                Case CConst.TypeAdminSetting.ctlProductURL
                    strDisplayData = CType(objMyPanel.ctlProductURL, UCtlAdminText).GetValue
                Case CConst.TypeAdminSetting.ctlCorpURL
                    strDisplayData = CType(objMyPanel.ctlCorpURL, UCtlAdminText).GetValue
                Case CConst.TypeAdminSetting.ctlSupplyInfo
                    strDisplayData = CType(objMyPanel.ctlSupplyInfo, UCtlAdminText).GetValue
                Case CConst.TypeAdminSetting.ctlOnlineURL
                    strDisplayData = CType(objMyPanel.ctlOnlineURL, UCtlAdminText).GetValue

            End Select
            objMyPanel = Nothing
            Return strDisplayData
        End Function


        ''' <summary>
        ''' Has the same six mappings as GetDisplayData but calls GetText, so either form of a field
        ''' can be fetched with one enum value. Unmatched values return an empty string.
        ''' </summary>
        Public Shared Function GetDisplayValue(ByVal objControl As Control, _
                                               ByVal enmType As CConst.TypeAdminSetting) As String
            Dim strDisplayValue As String = ""
            Dim objMyPanel As MfpOnlineSupportSetting = COnlineSupportSetting.GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlSiteName
                    strDisplayValue = CType(objMyPanel.ctlSiteName, UCtlAdminText).GetText
                Case CConst.TypeAdminSetting.ctlSiteInfo
                    strDisplayValue = CType(objMyPanel.ctlSiteInfo, UCtlAdminText).GetText
                Case CConst.TypeAdminSetting.ctlProductURL
                    strDisplayValue = CType(objMyPanel.ctlProductURL, UCtlAdminText).GetText
                Case CConst.TypeAdminSetting.ctlCorpURL
                    strDisplayValue = CType(objMyPanel.ctlCorpURL, UCtlAdminText).GetText
                Case CConst.TypeAdminSetting.ctlSupplyInfo
                    strDisplayValue = CType(objMyPanel.ctlSupplyInfo, UCtlAdminText).GetText
                Case CConst.TypeAdminSetting.ctlOnlineURL
                    strDisplayValue = CType(objMyPanel.ctlOnlineURL, UCtlAdminText).GetText

            End Select
            objMyPanel = Nothing
            Return strDisplayValue
        End Function


        ''' <summary>
        ''' Returns the child control itself, typed only as Control; for example, ctlSiteInfo
        ''' returns objMyPanel.ctlSiteInfo.
        ''' </summary>
        Public Shared Function GetControl(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As Control
            Dim strDisplayValue As String = ""
            Dim objMyPanel As MfpOnlineSupportSetting = COnlineSupportSetting.GetControlType(objControl)

            Select Case enmType
                Case CConst.TypeAdminSetting.ctlSiteName
                    Return objMyPanel.ctlSiteName
                Case CConst.TypeAdminSetting.ctlSiteInfo
                    Return objMyPanel.ctlSiteInfo
                Case CConst.TypeAdminSetting.ctlProductURL
                    Return objMyPanel.ctlProductURL
                Case CConst.TypeAdminSetting.ctlCorpURL
                    Return objMyPanel.ctlCorpURL
                Case CConst.TypeAdminSetting.ctlSupplyInfo
                    Return objMyPanel.ctlSupplyInfo
                Case CConst.TypeAdminSetting.ctlOnlineURL
                    Return objMyPanel.ctlOnlineURL
                ' Any other setting type yields Nothing, so the result must be checked before use.
                Case Else
                    objMyPanel = Nothing
                    Return Nothing

            End Select

        End Function


        ''' <summary>
        ''' Supplies the stored value for a field from the device setting object rather than from
        ''' the panel. The path is DeviceDetailInfo.DeviceGeneralInfo.GeneralContact, and a Nothing
        ''' anywhere along it throws before the Select runs.
        ''' </summary>
        Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As CDeviceAdminSetting, _
                                              ByVal enmType As CConst.TypeAdminSetting, _
                                              ByVal objControl As Control) As String
            Dim strData As String = ""
            Dim objGeneralContact As DataObject.Device.AdminSetting.DetailInfo.CGeneralContact = objOriginalDeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.GeneralContact

            ' The enum names and data names differ: ctlSiteInfo reads Info, ctlProductURL reads
            ' ProductHelpUrl and ctlOnlineURL reads OnlineHelpUrl. Unmatched values return an
            ' empty string.
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlSiteName
                    strData = objGeneralContact.SiteName
                Case CConst.TypeAdminSetting.ctlSiteInfo
                    strData = objGeneralContact.Info
                Case CConst.TypeAdminSetting.ctlProductURL
                    strData = objGeneralContact.ProductHelpUrl
                Case CConst.TypeAdminSetting.ctlCorpURL
                    strData = objGeneralContact.CorpUrl
                Case CConst.TypeAdminSetting.ctlSupplyInfo
                    strData = objGeneralContact.SupplyInfo
                Case CConst.TypeAdminSetting.ctlOnlineURL
                    strData = objGeneralContact.OnlineHelpUrl

            End Select
            objGeneralContact = Nothing
            Return strData
        End Function


        ''' <summary>
        ''' Only ever sets Visible to True, on the one control matched by enmType. It never hides a
        ''' control, so any hiding has to happen outside this method. Unmatched values change
        ''' nothing.
        ''' </summary>
        Public Shared Sub VisibleTargetPanel(ByVal objControl As Control, _
                                             ByVal enmType As CConst.TypeAdminSetting)
            Dim objMyPanel As MfpOnlineSupportSetting = COnlineSupportSetting.GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlSiteName
                    objMyPanel.ctlSiteName.Visible = True
                Case CConst.TypeAdminSetting.ctlSiteInfo
                    objMyPanel.ctlSiteInfo.Visible = True
                Case CConst.TypeAdminSetting.ctlProductURL
                    objMyPanel.ctlProductURL.Visible = True
                Case CConst.TypeAdminSetting.ctlCorpURL
                    objMyPanel.ctlCorpURL.Visible = True
                Case CConst.TypeAdminSetting.ctlSupplyInfo
                    objMyPanel.ctlSupplyInfo.Visible = True
                Case CConst.TypeAdminSetting.ctlOnlineURL
                    objMyPanel.ctlOnlineURL.Visible = True

            End Select
            objMyPanel = Nothing

        End Sub


        ''' <summary>
        ''' Hands the whole transfer to the panel's own GUIToObject and passes the caller's setting
        ''' reference on ByRef. The field-by-field copy from the controls into objDeviceAdminSetting
        ''' is done by the panel, not here.
        ''' </summary>
        Public Shared Sub GUIToObject(ByVal objControl As Control, _
                                      ByRef objDeviceAdminSetting As CDeviceAdminSetting)

            COnlineSupportSetting.GetControlType(objControl).GUIToObject(objDeviceAdminSetting)

        End Sub


        ''' <summary>
        ''' Initialises all six text controls in one pass. Each gets its definition item from
        ''' GetDefineItem, the AlphabetAndNumeric input type, the panel's shared ToolTip1, the given
        ''' parameter info and the same two flags, False and True. Each child must be a
        ''' UCtlAdminText or its cast throws.
        ''' </summary>
        Public Shared Sub InitControl(ByVal objControl As Control, _
                                      ByVal objParameterInfo As CParameterInfo)
            Dim objMyPanel As MfpOnlineSupportSetting = COnlineSupportSetting.GetControlType(objControl)

            CType(objMyPanel.ctlSiteName, UCtlAdminText).InitControl( _
                    COnlineSupportSetting.GetDefineItem(CConst.TypeAdminSetting.ctlSiteName), _
                      GUI.UserComponent.PsaInputText.ControlType.AlphabetAndNumeric, _
                      objMyPanel.ToolTip1, objParameterInfo, False, True)

            CType(objMyPanel.ctlSiteInfo, UCtlAdminText).InitControl( _
                    COnlineSupportSetting.GetDefineItem(CConst.TypeAdminSetting.ctlSiteInfo), _
                      GUI.UserComponent.PsaInputText.ControlType.AlphabetAndNumeric, _
                      objMyPanel.ToolTip1, objParameterInfo, False, True)

            CType(objMyPanel.ctlProductURL, UCtlAdminText).InitControl( _
                    COnlineSupportSetting.GetDefineItem(CConst.TypeAdminSetting.ctlProductURL), _
                      GUI.UserComponent.PsaInputText.ControlType.AlphabetAndNumeric, _
                      objMyPanel.ToolTip1, objParameterInfo, False, True)

            CType(objMyPanel.ctlCorpURL, UCtlAdminText).InitControl( _
                    COnlineSupportSetting.GetDefineItem(CConst.TypeAdminSetting.ctlCorpURL), _
                      GUI.UserComponent.PsaInputText.ControlType.AlphabetAndNumeric, _
                      objMyPanel.ToolTip1, objParameterInfo, False, True)

            CType(objMyPanel.ctlSupplyInfo, UCtlAdminText).InitControl( _
                    COnlineSupportSetting.GetDefineItem(CConst.TypeAdminSetting.ctlSupplyInfo), _
                      GUI.UserComponent.PsaInputText.ControlType.AlphabetAndNumeric, _
                      objMyPanel.ToolTip1, objParameterInfo, False, True)

            CType(objMyPanel.ctlOnlineURL, UCtlAdminText).InitControl( _
                    COnlineSupportSetting.GetDefineItem(CConst.TypeAdminSetting.ctlOnlineURL), _
                      GUI.UserComponent.PsaInputText.ControlType.AlphabetAndNumeric, _
                      objMyPanel.ToolTip1, objParameterInfo, False, True)

            objMyPanel = Nothing
        End Sub


        ''' <summary>
        ''' Maps a setting type to its definition item in DefDeviceInfoDetail_System.GeneralContact,
        ''' using the same field names that GetDefaultData reads from the device data; for example,
        ''' ctlProductURL goes to ProductHelpUrl. Any other value returns Nothing.
        ''' </summary>
        Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As CDefineItem
            Dim defGeneralContact As Define.Objects.DeviceInfoDetail.Parameter.System.CGeneralContact = DefDeviceInfoDetail_System.GeneralContact
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlSiteName
                    Return defGeneralContact.SiteName
                Case CConst.TypeAdminSetting.ctlSiteInfo
                    Return defGeneralContact.Info
                Case CConst.TypeAdminSetting.ctlProductURL
                    Return defGeneralContact.ProductHelpUrl
                Case CConst.TypeAdminSetting.ctlCorpURL
                    Return defGeneralContact.CorpUrl
                Case CConst.TypeAdminSetting.ctlSupplyInfo
                    Return defGeneralContact.SupplyInfo
                Case CConst.TypeAdminSetting.ctlOnlineURL
                    Return defGeneralContact.OnlineHelpUrl
                Case Else
                    defGeneralContact = Nothing
                    Return Nothing
            End Select
        End Function

    End Class

End Namespace
