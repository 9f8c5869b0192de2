' Gives the IP filtering screen the same set of shared entry points as the FTP helper, but none of
' them reads or changes a sub-control. Each method that takes a control still casts it with
' DirectCast, so a control of another type throws even though nothing more is done with it. The
' read methods return an empty string or Nothing for every TypeAdminSetting value. GUIToObject and
' InitControl leave the settings object and the form as they are.
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.PluginInterface.AppInterface
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.NetworkSetting
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Objects
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.OpenApi.Library.v3

Namespace GUI.MdiChild.AdminSetting.Common.Process.Network
    ''' <summary>
    ''' Matches the shared method signatures of CFtpSetting, so a caller that picks a helper by
    ''' setting type can make the same calls for this screen.
    ''' </summary>
    Public Class CIPFilteringInfo
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Get the control type
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Private Shared Function GetControlType(ByVal objControl As Control) As GUI.MdiChild.AdminSetting.Network.MfpIPFilteringInfo
            ' DirectCast throws InvalidCastException for any control that is not an
            ' MfpIPFilteringInfo.
            Return DirectCast(objControl, GUI.MdiChild.AdminSetting.Network.MfpIPFilteringInfo)
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Get display format data
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Shared Function GetDisplayData(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As String
            ' No case reads the form, so the empty string is returned for every enmType.
            Dim strTarget As String = ""

            Dim objSettingControl As GUI.MdiChild.AdminSetting.Network.MfpIPFilteringInfo = GetControlType(objControl)


            objSettingControl = Nothing
            Return strTarget

        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Get display view data
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Shared Function GetDisplayValue(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As String
            ' Returns "" for every enmType, the same as GetDisplayData.
            Dim strTarget As String = ""

            Dim objSettingControl As GUI.MdiChild.AdminSetting.Network.MfpIPFilteringInfo = GetControlType(objControl)

            objSettingControl = Nothing
            Return strTarget
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Get control type
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Shared Function GetControl(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As Control
            ' The cast still runs, but no sub-control is selected, so Nothing is returned whatever
            ' enmType is.
            Dim objSettingControl As GUI.MdiChild.AdminSetting.Network.MfpIPFilteringInfo = GetControlType(objControl)


            objSettingControl = Nothing
            Return Nothing
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Get the default data
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As CDeviceAdminSetting, ByVal enmType As CConst.TypeAdminSetting, ByVal objControl As Control) As String
            ' Neither the stored settings nor the control is read, so the default is "" for every
            ' type.
            Dim strTarget As String = ""


            Return strTarget
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Set visible for target panel
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Shared Sub VisibleTargetPanel(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting)
            ' Nothing is made visible here. The cast, and the exception it can throw, is the only
            ' effect.
            Dim objSettingControl As GUI.MdiChild.AdminSetting.Network.MfpIPFilteringInfo = GetControlType(objControl)


            objSettingControl = Nothing
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Set the data from GUI to object
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Shared Sub GUIToObject(ByVal objControl As Control, ByRef objDeviceAdminSetting As CDeviceAdminSetting)

        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Initialize control
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Shared Sub InitControl(ByVal objControl As Control, ByVal objParameterInfo As CParameterInfo)
            ' The cast checks the control's type, and no sub-control is configured afterwards.
            Dim objIPFilteringSetting As GUI.MdiChild.AdminSetting.Network.MfpIPFilteringInfo = CIPFilteringInfo.GetControlType(objControl)


            objIPFilteringSetting = Nothing

        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Get the define item
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As CDefineItem
            ' With no cases, every enmType falls through to Return Nothing.
            Select Case enmType
            End Select

            Return Nothing
        End Function

    End Class
End Namespace
