' Validates a device authentication settings object against a definition object, one field at a
' time, and stops at the first value that does not match its definition item. Each field goes
' through the inherited chkDefineItem check. On a failure the code records which item failed in
' shared error fields, and for list entries also the entry index, then returns False. The
' common-mode, auth-mode and track-mode groups are always checked. Server settings are checked
' only when the auth type is "Server", and the server type then decides which extra fields apply.
' ValidDomainName reuses the per-entry domain rule for a single string.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid.Check.CommonCheck
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant.Fixed

Namespace Define.Valid.UserAuth
Public Class AuthSetting
  Inherits DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid.Check.CommonCheck

  ''' <summary>
  ''' Checks run in a fixed order, so the error item left behind always names the first failing
  ''' field and later fields are not looked at. True means every check that applies to the chosen
  ''' auth and server type passed.
  ''' </summary>
  Public Shared Function Valid(ByVal objCheckObject As DataObject.Device.UserAuth.CAuthSetting, ByVal objDefObject As Objects.Auth.CAuthSetting) As Boolean

    With objCheckObject

      'CommonMode
      With .CommonMode
        If chkDefineItem(.LimitAction, objDefObject.CommonMode.LimitAction) = False Then
          ErrorItem_AUTH_SETTING = AUTH_SETTING.CommonMode_LimitAction
          Return False
        End If

        If chkDefineItem(.NoAuthPrintOn, objDefObject.CommonMode.NoAuthPrintOn) = False Then
          ErrorItem_AUTH_SETTING = AUTH_SETTING.CommonMode_NoAuthPrintOn
          Return False
        End If

        If chkDefineItem(.NoAuthPullScanOn, objDefObject.CommonMode.NoAuthPullScanOn) = False Then
          ErrorItem_AUTH_SETTING = AUTH_SETTING.CommonMode_NoAuthPullScanOn
          Return False
        End If
      End With

      'AuthMode
      With .AuthMode
        If chkDefineItem(.AuthType, objDefObject.AuthMode.AuthType) = False Then
          ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_AuthType
          Return False
        End If
        If chkDefineItem(.ListOn, objDefObject.AuthMode.ListOn) = False Then
          ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_ListOn
          Return False
        End If
        If chkDefineItem(.AssignedAuthUser, objDefObject.AuthMode.AssignedAuthUser) = False Then
          ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_AssignedAuthUser
          Return False
        End If
        If chkDefineItem(.PublicUser, objDefObject.AuthMode.PublicUser) = False Then
          ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_PublicUser
          Return False
        End If
        If chkDefineItem(.BoxAdmin, objDefObject.AuthMode.BoxAdmin) = False Then
          ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_BoxAdmin
          Return False
        End If

        ' Any other AuthType value skips the whole ServerSetting block, including its function
        ' limits, so those fields are not checked at all.
        If .AuthType = "Server" Then
          'ServerSetting
          With .ServerSetting
            If chkDefineItem(.ServerType, objDefObject.AuthMode.ServerSetting.ServerType) = False Then
              ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_ServerSetting_ServerType
              Return False
            End If
            ' A ServerType that matches none of these cases adds no type-specific checks, but it
            ' still goes on to the password and function-limit checks below.
            Select Case .ServerType
              Case "ActiveDirectory"
                If chkDefineItem(.DefaultActiveDirectoryDomain, objDefObject.AuthMode.ServerSetting.DefaultActiveDirectoryDomain) = False Then
                  ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_ServerSetting_DefaultActiveDirectoryDomain
                  Return False
                End If
                ' A missing list counts as zero entries, so the definition's ArraySize rule
                ' decides whether an empty domain list is allowed.
                If .ActiveDirectoryDomainInfoList Is Nothing Then
                  If chkDefineItem("0", objDefObject.AuthMode.ServerSetting.ActiveDirectoryDomainInfoList.ArraySize) = False Then
                    ' The size failure is reported under the Entry item, because there is no
                    ' separate item for the array size.
                    ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_ServerSetting_ActiveDirectoryDomainInfoList_ActiveDirectoryDomainInfo_Entry
                    Return False
                  End If
                Else
                  ' The real entry count, as text, is checked against ArraySize before any entry
                  ' is looked at, so an out-of-range count fails before any per-entry error.
                  Dim intCheckCount As Integer = .ActiveDirectoryDomainInfoList.Count
                  If chkDefineItem(intCheckCount.ToString(), objDefObject.AuthMode.ServerSetting.ActiveDirectoryDomainInfoList.ArraySize) = False Then
                    ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_ServerSetting_ActiveDirectoryDomainInfoList_ActiveDirectoryDomainInfo_Entry
                    Return False
                  End If

                  For i As Integer = 0 To .ActiveDirectoryDomainInfoList.Count - 1
                    If chkDefineItem(.ActiveDirectoryDomainInfoList(i).Entry, objDefObject.AuthMode.ServerSetting.ActiveDirectoryDomainInfoList.ActiveDirectoryDomainInfo.Entry) = False Then
                      ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_ServerSetting_ActiveDirectoryDomainInfoList_ActiveDirectoryDomainInfo_Entry
                      ' ErrorArrayPoint holds the zero-based index of the entry that failed, so
                      ' the caller can point to the exact row.
                      ErrorArrayPoint = i
                      Return False
                    End If
                    If chkDefineItem(.ActiveDirectoryDomainInfoList(i).Index, objDefObject.AuthMode.ServerSetting.ActiveDirectoryDomainInfoList.ActiveDirectoryDomainInfo.Index) = False Then
                      ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_ServerSetting_ActiveDirectoryDomainInfoList_ActiveDirectoryDomainInfo_Index
                      ErrorArrayPoint = i
                      Return False
                    End If
                    ' String.Equals compares ordinally, so only an Entry of exactly "True" asks
                    ' for a domain check. "true" or "TRUE" skips the check for that row.
                    If Boolean.TrueString.Equals(.ActiveDirectoryDomainInfoList(i).Entry) Then
                      If chkDefineItem(.ActiveDirectoryDomainInfoList(i).ActiveDirectoryDomain, objDefObject.AuthMode.ServerSetting.ActiveDirectoryDomainInfoList.ActiveDirectoryDomainInfo.ActiveDirectoryDomain) = False Then
                        ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_ServerSetting_ActiveDirectoryDomainInfoList_ActiveDirectoryDomainInfo_ActiveDirectoryDomain
                        ErrorArrayPoint = i
                        Return False
                      End If
                    End If
                  Next
                  ' At least one entry must have a non-empty domain, whether or not its Entry flag
                  ' is set. For example, two rows that both have "" fail with status Necessary at
                  ' index 0. A list that exists but is empty also fails here, because the loop
                  ' never runs.
                  Dim necessary As Boolean = False
                  For i As Integer = 0 To .ActiveDirectoryDomainInfoList.Count - 1
                    If .ActiveDirectoryDomainInfoList(i).ActiveDirectoryDomain <> "" Then
                      necessary = True
                      Exit For
                    End If
                  Next
                  If necessary = False Then
                    ErrorStatus = ERR_STATUS.Necessary
                    ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_ServerSetting_ActiveDirectoryDomainInfoList_ActiveDirectoryDomainInfo_ActiveDirectoryDomain
                    ErrorArrayPoint = 0
                    Return False
                  End If
                End If
              Case "Nds"
                If chkDefineItem(.NdsTree, objDefObject.AuthMode.ServerSetting.NdsTree) = False Then
                  ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_ServerSetting_NdsTree
                  Return False
                End If
                If chkDefineItem(.NdsContext, objDefObject.AuthMode.ServerSetting.NdsContext) = False Then
                  ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_ServerSetting_NdsContext
                  Return False
                End If
              Case "Ntlm", "Ntlmv2"
                If chkDefineItem(.NtlmDomain, objDefObject.AuthMode.ServerSetting.NtlmDomain) = False Then
                  ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_ServerSetting_NtlmDomain
                  Return False
                End If
            End Select

            ' This runs for every server type, after the type-specific fields.
            If chkDefineItem(.AuthenticationWithPassword, objDefObject.AuthMode.ServerSetting.AuthenticationWithPassword) = False Then
              ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_ServerSetting_AuthenticationWithPassword
              Return False
            End If

            'FunctionLimit
            With .FunctionLimit
              ' The check object's Enable* names map to differently named definition members
              ' (Print, Scan, PrintSend, CopyInfo, Fax, Box), so keep these pairs matched when you
              ' edit them.
              If chkDefineItem(.EnablePrint, objDefObject.AuthMode.ServerSetting.FunctionLimit.Print) = False Then
                ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_ServerSetting_FunctionLimit_EnablePrint
                Return False
              End If
              If chkDefineItem(.EnableScan, objDefObject.AuthMode.ServerSetting.FunctionLimit.Scan) = False Then
                ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_ServerSetting_FunctionLimit_EnableScan
                Return False
              End If
              If chkDefineItem(.EnablePrintSend, objDefObject.AuthMode.ServerSetting.FunctionLimit.PrintSend) = False Then
                ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_ServerSetting_FunctionLimit_EnablePrintSend
                Return False
              End If
              If chkDefineItem(.EnableCopy, objDefObject.AuthMode.ServerSetting.FunctionLimit.CopyInfo) = False Then
                ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_ServerSetting_FunctionLimit_EnableCopy
                Return False
              End If
              If chkDefineItem(.EnableFaxSend, objDefObject.AuthMode.ServerSetting.FunctionLimit.Fax) = False Then
                ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_ServerSetting_FunctionLimit_EnableFaxSend
                Return False
              End If
              If chkDefineItem(.EnableBox, objDefObject.AuthMode.ServerSetting.FunctionLimit.Box) = False Then
                ErrorItem_AUTH_SETTING = AUTH_SETTING.AuthMode_ServerSetting_FunctionLimit_EnableBox
                Return False
              End If
            End With
          End With
        End If
      End With

      'TrackMode
      With .TrackMode
        ' TrackMode is checked whatever the auth type is, after any server checks have passed.
        If chkDefineItem(.TrackType, objDefObject.TrackMode.TrackType) = False Then
          ErrorItem_AUTH_SETTING = AUTH_SETTING.TrackMode_TrackType
          Return False
        End If
      End With
    End With
    Return True
  End Function

  ''' <summary>
  ''' Applies the same rule used for each list entry's domain to a single string. It sets no error
  ''' item, so the caller only gets a pass or fail result.
  ''' </summary>
  Public Shared Function ValidDomainName(ByVal strActiveDirectoryDomain As String, ByVal objDefObject As Objects.Auth.CAuthSetting) As Boolean
    If chkDefineItem(strActiveDirectoryDomain, objDefObject.AuthMode.ServerSetting.ActiveDirectoryDomainInfoList.ActiveDirectoryDomainInfo.ActiveDirectoryDomain) = False Then
      Return False
    End If
    Return True
  End Function

End Class


End Namespace
