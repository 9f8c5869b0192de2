' Stand-in for the host application's plug-in interface definitions (DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.CEnumDefine):
' the device functions a plug-in loads and writes, and where a load takes its data from.
' CEnumDefine is a namespace (not a class), so that files importing both it and the data model's
' CEnumDefine class find each name unambiguously.
Namespace DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.CEnumDefine
    ''' <summary>
    ''' A device function. The value is also the function's position in a LoadConfigList, which callers
    ''' index by this enum; the plug-in's files name the same function in several ways.
    ''' </summary>
    Public Enum EFunction
        Address = 0
        AddressBook = Address
        AbbreviatedNumber = Address
        f_Abbreviated = Address
        Admin = 1
        f_LoadAdminInfo = Admin
        Authentication = 2
        Auth = Authentication
        AuthDevice = Authentication
        f_LoadAuthInfo = Authentication
        Panel = 3
    End Enum

    ''' <summary>Where a function's data is loaded from: the device itself or the cache file of the last load.</summary>
    Public Enum ELoadOption
        FromDevice = 0
        LoadFromDevice = FromDevice
        FromCashFile = 1
    End Enum
End Namespace
