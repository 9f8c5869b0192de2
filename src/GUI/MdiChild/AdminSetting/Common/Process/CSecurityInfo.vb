' Gives the MfpSecurityInfo panel the shared calls keyed by CConst.TypeAdminSetting used by the
' other panel helpers, with no setting type mapped. GetDisplayData and GetDisplayValue return an
' empty string and GetControl returns Nothing for every enum value, while VisibleTargetPanel and
' InitControl leave the panel as it was. Those five still cast the control to MfpSecurityInfo
' first, so passing another control type throws.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects


Namespace GUI.MdiChild.AdminSetting.Common.Process


    Public Class CSecurityInfo


        ''' <summary>
        ''' CType raises InvalidCastException for a control that is not a MfpSecurityInfo; Nothing
        ''' passes through as Nothing.
        ''' </summary>
        Private Shared Function GetControlType(ByVal objControl As Control) As MfpSecurityInfo
            Return CType(objControl, MfpSecurityInfo)
        End Function


        Public Shared Function GetDisplayData(ByVal objControl As Control, _
                                              ByVal enmType As CConst.TypeAdminSetting) As String
            Dim strDisplayData As String = ""
            Dim objMyPanel As MfpSecurityInfo = CSecurityInfo.GetControlType(objControl)

            Select Case enmType

            End Select

            objMyPanel = Nothing
            Return strDisplayData
        End Function


        Public Shared Function GetDisplayValue(ByVal objControl As Control, _
                                               ByVal enmType As CConst.TypeAdminSetting) As String
            Dim strDisplayValue As String = ""
            Dim objMyPanel As MfpSecurityInfo = CSecurityInfo.GetControlType(objControl)
            Select Case enmType

            End Select
            objMyPanel = Nothing
            Return strDisplayValue
        End Function


        Public Shared Function GetControl(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As Control
            Dim objMyPanel As MfpSecurityInfo = CSecurityInfo.GetControlType(objControl)

            Select Case enmType

                Case Else
                    objMyPanel = Nothing
                    Return Nothing
            End Select

        End Function


        ''' <summary>
        ''' Never casts the control, so unlike the panel getters it cannot throw on a wrong control
        ''' type. It returns the empty string for any setting type.
        ''' </summary>
        Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As CDeviceAdminSetting, _
                                              ByVal enmType As CConst.TypeAdminSetting, _
                                              ByVal objControl As Control) As String
            Dim strData As String = ""
            Dim objAdminSetting As CDeviceAdminSetting = objOriginalDeviceAdminSetting

            Select Case enmType

            End Select

            objAdminSetting = Nothing

            Return strData
        End Function


        Public Shared Sub VisibleTargetPanel(ByVal objControl As Control, _
                                             ByVal enmType As CConst.TypeAdminSetting)
            Dim objMyPanel As MfpSecurityInfo = CSecurityInfo.GetControlType(objControl)
            Select Case enmType

            End Select

            objMyPanel = Nothing
        End Sub


        ''' <summary>
        ''' Leaves objDeviceAdminSetting as passed and does not cast the control.
        ''' </summary>
        Public Shared Sub GUIToObject(ByVal objControl As Control, _
                                      ByRef objDeviceAdminSetting As CDeviceAdminSetting)

        End Sub

        ''' <summary>
        ''' The cast is the only work done, and it still checks the control type.
        ''' </summary>
        Public Shared Sub InitControl(ByVal objControl As Control, _
                                      ByVal objParameterInfo As CParameterInfo)
            Dim objMyPanel As MfpSecurityInfo = CSecurityInfo.GetControlType(objControl)

            objMyPanel = Nothing
        End Sub


        ''' <summary>
        ''' Returns Nothing whatever the setting type.
        ''' </summary>
        Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As CDefineItem

            Select Case enmType

            End Select
            Return Nothing
        End Function

    End Class

End Namespace
