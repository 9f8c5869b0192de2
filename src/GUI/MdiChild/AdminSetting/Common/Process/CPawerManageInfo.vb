' Gives the MfpPawerManageInfo panel the same set of calls keyed by CConst.TypeAdminSetting as the
' other panel helpers, but no setting type is mapped here. GetDisplayData, GetDisplayValue,
' GetControl, VisibleTargetPanel and InitControl still cast the control to MfpPawerManageInfo
' first, so a wrong control type throws even where nothing else happens. The getters return an
' empty string or Nothing for any enum value, and the remaining calls leave the panel and the
' setting object unchanged.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects


Namespace GUI.MdiChild.AdminSetting.Common.Process


    Public Class CPawerManageInfo


        ''' <summary>
        ''' CType throws InvalidCastException for any other control type. This cast is the only work
        ''' GetDisplayData, GetDisplayValue, GetControl, VisibleTargetPanel and InitControl do here.
        ''' </summary>
        Private Shared Function GetControlType(ByVal objControl As Control) As MfpPawerManageInfo
            Return CType(objControl, MfpPawerManageInfo)
        End Function


        Public Shared Function GetDisplayData(ByVal objControl As Control, _
                                              ByVal enmType As CConst.TypeAdminSetting) As String
            Dim strDisplayData As String = ""
            Dim objMyPanel As MfpPawerManageInfo = CPawerManageInfo.GetControlType(objControl)

            Select Case enmType

            End Select

            objMyPanel = Nothing
            Return strDisplayData
        End Function


        Public Shared Function GetDisplayValue(ByVal objControl As Control, _
                                               ByVal enmType As CConst.TypeAdminSetting) As String
            Dim strDisplayValue As String = ""
            Dim objMyPanel As MfpPawerManageInfo = CPawerManageInfo.GetControlType(objControl)
            Select Case enmType

            End Select
            objMyPanel = Nothing
            Return strDisplayValue
        End Function


        Public Shared Function GetControl(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As Control
            Dim objMyPanel As MfpPawerManageInfo = CPawerManageInfo.GetControlType(objControl)

            Select Case enmType

                Case Else
                    objMyPanel = Nothing
                    Return Nothing
            End Select

        End Function


        ''' <summary>
        ''' Does not touch the control. It copies the setting reference and returns the empty string
        ''' for every enmType, so a Nothing setting passes without error.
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
            Dim objMyPanel As MfpPawerManageInfo = CPawerManageInfo.GetControlType(objControl)
            Select Case enmType
            End Select

            objMyPanel = Nothing
        End Sub


        ''' <summary>
        ''' Neither casts nor copies anything, so the caller's objDeviceAdminSetting reference comes
        ''' back exactly as passed.
        ''' </summary>
        Public Shared Sub GUIToObject(ByVal objControl As Control, ByRef objDeviceAdminSetting As CDeviceAdminSetting)

        End Sub

        Public Shared Sub InitControl(ByVal objControl As Control, _
                                      ByVal objParameterInfo As CParameterInfo)
            Dim objMyPanel As MfpPawerManageInfo = CPawerManageInfo.GetControlType(objControl)

            objMyPanel = Nothing
        End Sub


        ''' <summary>
        ''' Returns Nothing for every setting type.
        ''' </summary>
        Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As CDefineItem
            Select Case enmType

            End Select
            Return Nothing
        End Function

    End Class

End Namespace
