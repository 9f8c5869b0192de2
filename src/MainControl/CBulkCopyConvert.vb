' Produces a version of a device for bulk copy with its color-print limits switched off. Convert
' works on the object returned by target.Copy, so every change below lands on that returned
' object, which is also the result. The three device data sections, DeviceData, DeviceDataB01 and
' DeviceDataB02, are each handled the same way. When a section and its Authentication exist, every
' user and every track has its color-print limit flag cleared and its limit text set to "0". A
' section, authentication or collection that is Nothing is skipped.
Imports DRADEVIO.bt.psa.v2.DataObject

Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth


Namespace MainControl
    Public Class CBulkCopyConvert

        Public Shared Function Convert(ByVal target As CDevice) As CDevice
            Dim copyDev = target.Copy
            ' When Copy yields Nothing, the caller gets Nothing and no limits are touched.
            If copyDev Is Nothing Then Return Nothing
            If copyDev.DeviceData IsNot Nothing AndAlso copyDev.DeviceData.Authentication IsNot Nothing Then
                If copyDev.DeviceData.Authentication.UserCollection IsNot Nothing Then
                    For Each usr As CUserInfo In copyDev.DeviceData.Authentication.UserCollection
                        ' Users keep the limit value in Limit, while the track loops below write
                        ' the same "0" to LimitOn.
                        usr.AuthUserSetting.ColorPrint.IsLimitOn = False
                        usr.AuthUserSetting.ColorPrint.Limit = "0"
                    Next
                End If
                If copyDev.DeviceData.Authentication.TrackCollection IsNot Nothing Then
                    For Each pjt As CTrackInfo In copyDev.DeviceData.Authentication.TrackCollection
                        pjt.TrackSetting.ColorPrint.IsLimitOn = False
                        pjt.TrackSetting.ColorPrint.LimitOn = "0"
                    Next
                End If
            End If
            ' Sections B01 and B02 repeat the same clearing, so a change to one block must be made
            ' in the other two as well.
            If copyDev.DeviceDataB01 IsNot Nothing AndAlso copyDev.DeviceDataB01.Authentication IsNot Nothing Then
                If copyDev.DeviceDataB01.Authentication.UserCollection IsNot Nothing Then
                    For Each usr As CUserInfo In copyDev.DeviceDataB01.Authentication.UserCollection
                        usr.AuthUserSetting.ColorPrint.IsLimitOn = False
                        usr.AuthUserSetting.ColorPrint.Limit = "0"
                    Next
                End If
                If copyDev.DeviceDataB01.Authentication.TrackCollection IsNot Nothing Then
                    For Each pjt As CTrackInfo In copyDev.DeviceDataB01.Authentication.TrackCollection
                        pjt.TrackSetting.ColorPrint.IsLimitOn = False
                        pjt.TrackSetting.ColorPrint.LimitOn = "0"
                    Next
                End If
            End If
            If copyDev.DeviceDataB02 IsNot Nothing AndAlso copyDev.DeviceDataB02.Authentication IsNot Nothing Then
                If copyDev.DeviceDataB02.Authentication.UserCollection IsNot Nothing Then
                    For Each usr As CUserInfo In copyDev.DeviceDataB02.Authentication.UserCollection
                        usr.AuthUserSetting.ColorPrint.IsLimitOn = False
                        usr.AuthUserSetting.ColorPrint.Limit = "0"
                    Next
                End If
                If copyDev.DeviceDataB02.Authentication.TrackCollection IsNot Nothing Then
                    For Each pjt As CTrackInfo In copyDev.DeviceDataB02.Authentication.TrackCollection
                        pjt.TrackSetting.ColorPrint.IsLimitOn = False
                        pjt.TrackSetting.ColorPrint.LimitOn = "0"
                    Next
                End If
            End If
            ' The copy is returned even when no section had authentication data, in which case
            ' this method changed nothing on it.
            Return copyDev
        End Function

    End Class
End Namespace
