' Stand-in for the host application's LDAP import library (DRADEVIO.bt.psa.v2.Library.LDAPImportLib): the
' request/result of an import from the directory server configured in the host's registry settings.
' This workplace has no directory server and no LDAP client library, so an import ends as FAILED.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Lib.ImportData
Imports DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed

Namespace DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Constant.Fixed
    Public Enum EStatus
        COMPLETE
        CANCELED
        FAILED
    End Enum
    Public Enum ELimit
        SELECT_LIST
        EMPTY_LIST
    End Enum
    Public Enum ELimitListSelect
        Start_Row
        Select_Row
    End Enum
    Public Enum EImportItem
        Abbr
        Track
        User
    End Enum
    Public Enum ERegistryHKEYPlace
        HKLM
        HKCU
    End Enum
End Namespace

Namespace DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Data.Info.Parameter
    ''' <summary>Also where the host keeps its LDAP server settings in the registry.</summary>
    Public Class CCommonSetting
        Inherits CCommonSettingBase
        Public Property RegistryHKEYPlace As ERegistryHKEYPlace
        Public Property RegistryPath As String = ""
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.Library.LDAPImportLib.Data
    Public Class CRequest
        Public Property CommonSetting As New Info.Parameter.CCommonSetting
        Public Property ImportLimitSetting As New CImportLimitSetting(Of ELimit)
        Public Property ImportItem As EImportItem
        Public Property AbbrRequestItems As New CAbbrRequestItems
        Public Property TrackRequestItems As New CTrackRequestItems
        Public Property UserRequestItems As New CUserRequestItems
    End Class

    Public Class CResult
        Public Property Status As EStatus = EStatus.FAILED
        Public Property LimitListSelect As ELimitListSelect
        Public Property DataObject As New CDevice
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.Library.LDAPImportLib
    Public Class CLDAPImportController
        Public Property Request As New Data.CRequest
        Public Property Result As New Data.CResult

        ''' <summary>No directory server can be reached from here: the result is FAILED.</summary>
        Public Sub Execute()
            Result = New Data.CResult With {.Status = EStatus.FAILED}
        End Sub
    End Class
End Namespace
