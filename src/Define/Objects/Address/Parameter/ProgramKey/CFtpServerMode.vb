' Holds the settings of an FTP server destination, from login and folder to connection options, as
' CDefineItem values. Each value is created empty when the object is built, so a fresh instance
' has no property set to Nothing. Callers read and replace the items through plain properties.
' Copy rebuilds an instance field by field, and Equals walks the same fields in the same order,
' stopping at the first item that compares unequal. A new field has to be added to the backing
' fields, to Copy and to Equals together, or copies and comparisons will ignore it.
Namespace Define.Objects.Address.Parameter.ProgramKey
Public Class CFtpServerMode
    'User
    Private myUser As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:User
    Public Property User() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            ' Returns the stored field directly, with no null check and no Copy call.
            Return (Me.myUser)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            ' Stores whatever is passed, including Nothing. If this field holds Nothing, Equals
            ' throws a NullReferenceException when it reaches the User check on this object.
            Me.myUser = Value
        End Set
    End Property

    'Password
    Private myPassword As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:Password
    Public Property Password() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myPassword)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myPassword = Value
        End Set
    End Property

    'Folder
    Private myFolder As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:Folder
    Public Property Folder() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myFolder)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myFolder = Value
        End Set
    End Property

    'Address
    Private myAddress As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:Address
    Public Property Address() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myAddress)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myAddress = Value
        End Set
    End Property

    'PortNo
    Private myPortNo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:PortNo
    Public Property PortNo() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myPortNo)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            ' The port is kept as a CDefineItem like every other field, so nothing in this class
            ' checks a numeric range.
            Me.myPortNo = Value
        End Set
    End Property

    'Proxy
    Private myProxy As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:Proxy
    Public Property Proxy() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myProxy)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myProxy = Value
        End Set
    End Property

    'Anonymous
    Private myAnonymous As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:Anonymous
    Public Property Anonymous() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myAnonymous)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myAnonymous = Value
        End Set
    End Property

    'Passive
    Private myPassive As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:Passive
    Public Property Passive() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myPassive)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myPassive = Value
        End Set
    End Property

    '''Copy
    Public Function Copy() As CFtpServerMode
        ' The new instance starts with fresh empty items, but every one of them is overwritten
        ' below.
        Dim obj As CFtpServerMode = New CFtpServerMode
        With obj
            ' Each CDefineItem is assigned directly rather than through a Copy call, so this
            ' method never duplicates the items itself.
            .User = Me.User
            .Password = Me.Password
            .Folder = Me.Folder
            .Address = Me.Address
            .PortNo = Me.PortNo
            .Proxy = Me.Proxy
            .Anonymous = Me.Anonymous
            .Passive = Me.Passive
        End With
        Return (obj)
    End Function

    '''Equals
    Public Overloads Function Equals(ByVal objInfo As CFtpServerMode) As Boolean
        ' The parameter is typed, so this overload sits beside the inherited Equals(Object) rather
        ' than replacing it. A call whose argument is typed as Object uses the inherited one.
        ' Passing Nothing throws a NullReferenceException at the first member access inside the
        ' With block.
        With objInfo
            ' Fields are compared in declaration order, and the first mismatch returns False, so
            ' later fields are not evaluated. Each step's result comes from CDefineItem.Equals.
            If Not Me.User.Equals(.User) Then Return (False)
            If Not Me.Password.Equals(.Password) Then Return (False)
            If Not Me.Folder.Equals(.Folder) Then Return (False)
            If Not Me.Address.Equals(.Address) Then Return (False)
            If Not Me.PortNo.Equals(.PortNo) Then Return (False)
            If Not Me.Proxy.Equals(.Proxy) Then Return (False)
            If Not Me.Anonymous.Equals(.Anonymous) Then Return (False)
            If Not Me.Passive.Equals(.Passive) Then Return (False)
        End With
        ' Reached only when all eight items compared equal.
        Return (True)
    End Function

End Class
End Namespace
