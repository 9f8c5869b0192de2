' Validates one authenticated user's settings against a definition object, field by field, and
' stops at the first mismatch. Each field goes through the inherited chkDefineItem check. On a
' failure the code records the failing item in a shared error field and returns False. A few rules
' go beyond the definition check: reserved user names are rejected, and a print limit is checked
' only when its limit switch is on.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid.Check.CommonCheck
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant.Fixed

Namespace Define.Valid.UserAuth
Public Class AuthUserSetting
  Inherits DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid.Check.CommonCheck

  ''' <summary>
  ''' Order matters: the recorded error item always names the first failing field. True is returned
  ''' only after every group down to ColorSend has passed.
  ''' </summary>
  Public Shared Function Valid(ByVal objCheckObject As DataObject.Device.UserAuth.Parameter.CAuthUserSetting, ByVal objDefObject As Objects.Auth.CAuthUserSetting) As Boolean

    With objCheckObject
      If chkDefineItem(.AuthNo, objDefObject.AuthNo) = False Then
        ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.AuthNo
        Return False
      End If

      If chkDefineItem(.UserType, objDefObject.UserType) = False Then
        ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.UserType
        Return False
      End If
      If chkDefineItem(.UserName, objDefObject.UserName) = False Then
        ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.UserName
        Return False
      End If
      ' In Visual Basic, Nothing compares equal to "", so a missing name also skips the
      ' reserved-name test. The name has already passed its definition check at this point.
      If .UserName <> "" Then
        Select Case .UserName.ToUpper
          ' Both sides are upper-cased, so "admin", "Admin" and "ADMIN" are all rejected with
          ' status USER_NAME_WORD.
          Case "Public".ToUpper, "BoxAdmin".ToUpper, "Admin".ToUpper
            ErrorStatus = ERR_STATUS.USER_NAME_WORD
            ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.UserName
            Return False
        End Select
      End If

      If chkDefineItem(.Password, objDefObject.Password) = False Then
        ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.Password
        Return False
      End If
      If chkDefineItem(.Address, objDefObject.Address) = False Then
        ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.Address
        Return False
      End If
      If chkDefineItem(.TrackName, objDefObject.TrackName) = False Then
        ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.TrackName
        Return False
      End If

      'FunctionLimit
      With .FunctionLimit
        If chkDefineItem(.EnablePrint, objDefObject.FunctionLimit.EnablePrint) = False Then
          ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.FunctionLimit_EnablePrint
          Return False
        End If
        If chkDefineItem(.EnableScan, objDefObject.FunctionLimit.EnableScan) = False Then
          ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.FunctionLimit_EnableScan
          Return False
        End If
        If chkDefineItem(.EnablePrintSend, objDefObject.FunctionLimit.EnablePrintSend) = False Then
          ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.FunctionLimit_EnablePrintSend
          Return False
        End If
        If chkDefineItem(.EnableCopy, objDefObject.FunctionLimit.EnableCopy) = False Then
          ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.FunctionLimit_EnableCopy
          Return False
        End If
        If chkDefineItem(.EnableFaxSend, objDefObject.FunctionLimit.EnableFaxSend) = False Then
          ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.FunctionLimit_EnableFaxSend
          Return False
        End If
        If chkDefineItem(.EnableBox, objDefObject.FunctionLimit.EnableBox) = False Then
          ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.FunctionLimit_EnableBox
          Return False
        End If
      End With

      'TotalPrint
      With .TotalPrint
        If chkDefineItem(.LimitOn, objDefObject.TotalPrint.LimitOn) = False Then
          ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.TotalPrint_LimitOn
          Return False
        Else
          ' The limit value is checked only when LimitOn is "true" in any letter case. A LimitOn
          ' of "false" leaves Limit unchecked, even if the limit value is invalid.
          If .LimitOn.ToUpper = "true".ToUpper Then
            If chkDefineItem(.Limit, objDefObject.TotalPrint.Limit) = False Then
              ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.TotalPrint_Limit
              Return False
            End If

          End If

        End If

      End With

      'ColorPrint
      With .ColorPrint
        If chkDefineItem(.LimitOn, objDefObject.ColorPrint.LimitOn) = False Then
          ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.ColorPrint_LimitOn
          Return False
        Else
          ' This follows the same rule as TotalPrint: Limit is checked only when the switch reads
          ' "true", ignoring case.
          If .LimitOn.ToUpper = "true".ToUpper Then
            If chkDefineItem(.Limit, objDefObject.ColorPrint.Limit) = False Then
              ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.ColorPrint_Limit
              Return False
            End If
          End If
        End If
        ' Print is checked whether or not the limit is on, and only after the limit checks have
        ' passed.
        If chkDefineItem(.Print, objDefObject.ColorPrint.Print) = False Then
          ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.ColorPrint_Print
          Return False
        End If
      End With

      'BwPrint
      With .BwPrint
        If chkDefineItem(.LimitOn, objDefObject.BwPrint.LimitOn) = False Then
          ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.BwPrint_LimitOn
          Return False
        Else
          If .LimitOn.ToUpper = "true".ToUpper Then
            If chkDefineItem(.Limit, objDefObject.BwPrint.Limit) = False Then
              ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.BwPrint_Limit
              Return False
            End If
          End If
        End If
        ' This is the same order as ColorPrint: LimitOn, then Limit if the switch is on, then
        ' Print.
        If chkDefineItem(.Print, objDefObject.BwPrint.Print) = False Then
          ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.BwPrint_Print
          Return False
        End If
      End With

      'ColorSend
      With .ColorSend
        ' Only the Send flag is checked for ColorSend, because this group has no limit fields
        ' here.
        If chkDefineItem(.Send, objDefObject.ColorSend.Send) = False Then
          ErrorItem_AUTH_USER_SETTING = AUTH_USER_SETTING.ColorSend_Send
          Return False
        End If
      End With

    End With
    Return True
  End Function

End Class
End Namespace
