' Checks a device's LDAP and mail-receive network settings against matching definition objects,
' one field at a time, and reports whether every field passed. Each Valids method empties the
' shared ErrorLists. It then calls chkDefineItem with a setting value and its definition, and
' calls setErrorItem with the Fixed constant for that field whenever a check fails. The result is
' True only when nothing was recorded, so after a False result a caller reads ErrorLists to see
' which fields failed. Because both classes clear the same inherited ErrorLists at the start of
' every call, a caller must read one call's errors before making the next Valids call on either
' class.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Valid.Check
Imports DRADEVIO.bt.psa.v2.DataObject

Namespace Define.Valid.DeviceInfoDetail

  ''' <summary>
  ''' Validates the LDAP section, including each server in ServerList and each authentication user
  ''' under a server.
  ''' </summary>
  Public Class Ldap
    Inherits CommonCheck

    ''' <summary>
    ''' objDefObject holds a single Server template, and every entry in ServerList is checked
    ''' against that same template rather than against a definition for its own position.
    ''' </summary>
    Public Shared Function Valids(ByVal objCheckObject As Device.AdminSetting.Network.CLdap, ByVal objDefObject As Objects.DeviceInfoDetail.CLdap) As Boolean
      ' Clearing first makes both the returned Boolean and ErrorLists reflect only this call.
      ErrorLists.Clear()
      With objCheckObject
        '----------------------------------------------------------------------------------------------------------------
        ' LDAP
        '----------------------------------------------------------------------------------------------------------------
        If Not chkDefineItem(.Enable, objDefObject.Enable) Then setErrorItem(Fixed.LDAP.Enable)
        If Not chkDefineItem(.DefaultServer, objDefObject.DefaultServer) Then setErrorItem(Fixed.LDAP.DefaultServer)

        ' A missing ServerList counts as zero entries, so it passes only if the definition accepts
        ' "0" as the array size.
        If .ServerList Is Nothing Then
          If Not chkDefineItem("0", objDefObject.ServerList.ArraySize) Then setErrorItem(Fixed.LDAP.ServerList_ArraySize)
        ElseIf Not chkDefineItem(CStr(.ServerList.Count), objDefObject.ServerList.ArraySize) Then
          ' When the count fails the size check, no per-server field is checked, and that one size
          ' error stands for the whole list; for example three servers are checked as "3", and if
          ' that fails the loop below is never entered.
          setErrorItem(Fixed.LDAP.ServerList_ArraySize)
        Else
          For index = 0 To .ServerList.Count - 1
            With .ServerList.Item(index)
              ' In this single-line If, both statements after Then run only on failure, so
              ' ErrorArrayPoint is set to the server's position right before the error is
              ' recorded; every server-level check below follows the same pattern.
              If Not chkDefineItem(.Index, objDefObject.ServerList.Server.Index) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_Index)
              If Not chkDefineItem(.ServerName, objDefObject.ServerList.Server.ServerName) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_ServerName)
              If Not chkDefineItem(.ServerAddress, objDefObject.ServerList.Server.ServerAddress) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_ServerAddress)
              If Not chkDefineItem(.SslOn, objDefObject.ServerList.Server.SslOn) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_SslOn)
              If Not chkDefineItem(.PortNo, objDefObject.ServerList.Server.PortNo) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_PortNo)
              If Not chkDefineItem(.SslPortNo, objDefObject.ServerList.Server.SslPortNo) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_SslPortNo)
              If Not chkDefineItem(.AuthenticationMethod, objDefObject.ServerList.Server.AuthenticationMethod) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_AuthenticationMethod)
              If Not chkDefineItem(.ServerAuthenticationMethod, objDefObject.ServerList.Server.ServerAuthenticationMethod) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_ServerAuthenticationMethod)
              If Not chkDefineItem(.Referral, objDefObject.ServerList.Server.Referral) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_Referral)
              If Not chkDefineItem(.TimeOut, objDefObject.ServerList.Server.TimeOut) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_TimeOut)

              ' The search condition fields are nested under each server, and their errors also
              ' carry the server's position.
              With .DefaultSearchCondition
                If Not chkDefineItem(.Name, objDefObject.ServerList.Server.DefaultSearchCondition.Name) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_DefaultSearchCondition_Name)
                If Not chkDefineItem(.MailAddress, objDefObject.ServerList.Server.DefaultSearchCondition.MailAddress) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_DefaultSearchCondition_MailAddress)
                If Not chkDefineItem(.FaxNo, objDefObject.ServerList.Server.DefaultSearchCondition.FaxNo) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_DefaultSearchCondition_FaxNo)
                If Not chkDefineItem(.LastName, objDefObject.ServerList.Server.DefaultSearchCondition.LastName) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_DefaultSearchCondition_LastName)
                If Not chkDefineItem(.FirstName, objDefObject.ServerList.Server.DefaultSearchCondition.FirstName) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_DefaultSearchCondition_FirstName)
                If Not chkDefineItem(.CityName, objDefObject.ServerList.Server.DefaultSearchCondition.CityName) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_DefaultSearchCondition_CityName)
                If Not chkDefineItem(.Organization, objDefObject.ServerList.Server.DefaultSearchCondition.Organization) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_DefaultSearchCondition_Organization)
                If Not chkDefineItem(.OrganizationUnit, objDefObject.ServerList.Server.DefaultSearchCondition.OrganizationUnit) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_DefaultSearchCondition_OrganizationUnit)
              End With

              ' The same zero-size rule used for ServerList applies to each server's user list.
              If .AuthenticationUserList Is Nothing Then
                If Not chkDefineItem("0", objDefObject.ServerList.Server.AuthenticationUserList.ArraySize) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_AuthenticationUserList_ArraySize)
              Else
                ' On a size mismatch this line records one error and jumps past the per-user loop
                ' to the SearchBase check, so the server's remaining fields are still checked.
                If Not chkDefineItem(CStr(.AuthenticationUserList.Count), objDefObject.ServerList.Server.AuthenticationUserList.ArraySize) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_AuthenticationUserList_ArraySize) : GoTo AuthenticationUserListJump
                For findIndex = 0 To .AuthenticationUserList.Count - 1
                  ' Errors for a user set ErrorArrayPoint to the server's position (index), not
                  ' the user's position (findIndex), so two failing users on one server carry the
                  ' same position.
                  With .AuthenticationUserList.Item(findIndex)
                    If Not chkDefineItem(.Index, objDefObject.ServerList.Server.AuthenticationUserList.AuthenticationUser.Index) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_AuthenticationUserList_AuthenticationUser_Index)
                    ' The user name and password are checked only when the server's
                    ' AuthenticationMethod is not "Anonymous"; the password also needs
                    ' IsPasswordEnable to be True, so a disabled password is never compared.
                    If objCheckObject.ServerList.Item(index).AuthenticationMethod <> "Anonymous" Then
                      If Not chkDefineItem(.User, objDefObject.ServerList.Server.AuthenticationUserList.AuthenticationUser.User) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_AuthenticationUserList_AuthenticationUser_User)
                      If .IsPasswordEnable Then If Not chkDefineItem(.Password, objDefObject.ServerList.Server.AuthenticationUserList.AuthenticationUser.Password) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_AuthenticationUserList_AuthenticationUser_Password)
                    End If
                    ' DomainName is checked only for servers whose AuthenticationMethod equals
                    ' "ActiveDirectory", independently of the Anonymous test above.
                    If objCheckObject.ServerList.Item(index).AuthenticationMethod = "ActiveDirectory" Then If Not chkDefineItem(.DomainName, objDefObject.ServerList.Server.AuthenticationUserList.AuthenticationUser.DomainName) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_AuthenticationUserList_AuthenticationUser_DomainName)
                  End With
                Next findIndex
              End If
' Control reaches this label both after the user loop and from the GoTo on a size mismatch.
AuthenticationUserListJump:
              If Not chkDefineItem(.SearchBase, objDefObject.ServerList.Server.SearchBase) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_SearchBase)
              If Not chkDefineItem(.MaxResult, objDefObject.ServerList.Server.MaxResult) Then ErrorArrayPoint = index : setErrorItem(Fixed.LDAP.ServerList_Server_MaxResult)
            End With
          Next index
        End If
      End With

      ' An error recorded at any level, whether top-level, per server or per user, makes the
      ' result False.
      If ErrorLists.Count > 0 Then Return False

      Return True
    End Function
  End Class


  ''' <summary>
  ''' Validates the mail-receive settings, a flat set of fields with no list entries, so this class
  ''' never sets ErrorArrayPoint.
  ''' </summary>
  Public Class MailReceive
    Inherits CommonCheck

    Public Shared Function Valids(ByVal objCheckObject As Device.AdminSetting.Network.CMailReceive, ByVal objDefObject As Objects.DeviceInfoDetail.CMailReceive) As Boolean
      ErrorLists.Clear()
      With objCheckObject
        '----------------------------------------------------------------------------------------------------------------
        ' MAIL_RECEIVE
        '----------------------------------------------------------------------------------------------------------------
        If Not chkDefineItem(.Enable, objDefObject.Enable) Then setErrorItem(Fixed.MAIL_RECEIVE.Enable)
        If Not chkDefineItem(.ServerAddress, objDefObject.ServerAddress) Then setErrorItem(Fixed.MAIL_RECEIVE.ServerAddress)
        If Not chkDefineItem(.PortNo, objDefObject.PortNo) Then setErrorItem(Fixed.MAIL_RECEIVE.PortNo)
        If Not chkDefineItem(.User, objDefObject.User) Then setErrorItem(Fixed.MAIL_RECEIVE.User)
        ' The password is compared only when IsPasswordEnable is True; otherwise it cannot produce
        ' an error.
        If .IsPasswordEnable Then If Not chkDefineItem(.Password, objDefObject.Password) Then setErrorItem(Fixed.MAIL_RECEIVE.Password)
        If Not chkDefineItem(.TimeOut, objDefObject.TimeOut) Then setErrorItem(Fixed.MAIL_RECEIVE.TimeOut)
        If Not chkDefineItem(.Apop, objDefObject.Apop) Then setErrorItem(Fixed.MAIL_RECEIVE.Apop)
        If Not chkDefineItem(.UserSslTsl, objDefObject.UserSslTsl) Then setErrorItem(Fixed.MAIL_RECEIVE.UserSslTsl)
        If Not chkDefineItem(.SslTslPortNo, objDefObject.SslTslPortNo) Then setErrorItem(Fixed.MAIL_RECEIVE.SslTslPortNo)
      End With

      ' As in the LDAP check, the result is True only when ErrorLists is empty.
      If ErrorLists.Count > 0 Then Return False

      Return True
    End Function
  End Class
End Namespace
