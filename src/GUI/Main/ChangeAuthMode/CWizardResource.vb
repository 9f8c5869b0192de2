' Supplies localized strings for the authentication-mode wizard, all looked up through
' CResource.GetResource. Two shared messages are fetched once, when the class's shared fields are
' initialized. GetAuthModeDisplayExpression turns an auth setting's simple mode into display text
' for the wizard panels.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Namespace GUI.Main.ChangeAuthMode
    Public Class CWizardResource


#Region "Message"
        ''' <summary>
        ''' These are set by shared field initializers, so each is looked up once for the class
        ''' rather than on every read.
        ''' </summary>
        Public Shared SuccessMessage As String = CResource.GetResource("Complete_Write_NewAuthMode", "", "")
        Public Shared FailsMessage As String = CResource.GetResource("Failed_Write_NewAuthMode", "", "")

#End Region

#Region "ドメインモデル変換"
        Public Shared Function GetAuthModeDisplayExpression(ByVal authSetting As DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.CAuthSetting) As String

            ' Each named mode maps to the resource key spelled the same as its enum member, so
            ' AuthModeSimple_TrackAccount reads key "AuthModeSimple_TrackAccount"; a Nothing
            ' authSetting throws here.
            Select Case authSetting.SimpleAuthenticateMode

                Case DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.CAuthSetting.EAuthModeSimple.AuthModeSimple_None

                    Return CResource.GetResource("AuthModeSimple_None", "", "")

                Case DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.CAuthSetting.EAuthModeSimple.AuthModeSimple_TrackAccount

                    Return CResource.GetResource("AuthModeSimple_TrackAccount", "", "")

                Case DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.CAuthSetting.EAuthModeSimple.AuthModeSimple_TrackPasswordOnly

                    Return CResource.GetResource("AuthModeSimple_TrackPasswordOnly", "", "")

                Case DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.CAuthSetting.EAuthModeSimple.AuthModeSimple_UserAuth

                    Return CResource.GetResource("AuthModeSimple_UserAuth", "", "")

                Case DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.CAuthSetting.EAuthModeSimple.AuthModeSimple_UserAuthAndTrack

                    Return CResource.GetResource("AuthModeSimple_UserAuthAndTrack", "", "")

                ' The Max member and any value outside the listed members both yield an empty
                ' string without a resource lookup.
                Case DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.CAuthSetting.EAuthModeSimple.AuthModeSimple_Max

                    Return ""

                Case Else

                    Return ""

            End Select
        End Function

#End Region


    End Class
End Namespace
