' Checks each permanent power field (low power value, sleep mode enable and value, save-power key)
' with chkDefineItem against the matching definition, records an error item for each one that
' fails, and returns validity based on the shared Validater error list.
Namespace Define.Valid.DevicePermanentSetting

    Public Class Power
        Inherits Define.Valid.Check.CommonCheck
        Public Shared Function Valids(ByVal objCheckObject As DataObject.Device.AdminSetting.Permanent.CPower, ByVal objDefObject As Define.Objects.DevicePermanentSetting.CPower) As Boolean

            ' The list is cleared first so that entries left from an earlier validation don't
            ' count toward this call's result.
            Validater.ErrorLists.Clear()

            With objCheckObject
                With .LowPower
                    If Not (chkDefineItem(.Value, objDefObject.LowPower.Value)) Then setErrorItem(Constant.Fixed.POWER.LowPower_Value)
                End With
                With .SleepMode
                    If Not (chkDefineItem(.Enable, objDefObject.SleepMode.Enable)) Then setErrorItem(Constant.Fixed.POWER.SleepMode_Enable)
                    If Not (chkDefineItem(.Value, objDefObject.SleepMode.Value)) Then setErrorItem(Constant.Fixed.POWER.SleepMode_Value)
                End With
                If Not (chkDefineItem(.SavePowerKey, objDefObject.SavePowerKey)) Then setErrorItem(Constant.Fixed.POWER.SavePowerKey)

            End With

            ' Returns True only when no field added an error.
            If (Validater.ErrorLists.Count > 0) Then Return False Else Return True

        End Function

    End Class
End Namespace
