' Holds eight FTP server settings, each as a CDefineItem, and offers Copy to build a new holder
' and Equals to compare two holders property by property. Every backing field starts with its own
' new CDefineItem, so a fresh instance can be copied or compared without null checks until a
' setter stores Nothing. Copy and Equals walk the properties in the same order: User, Password,
' Folder, Address, PortNo, Proxy, Anonymous and Passive. A property added to the class must be
' added to both methods, or it will be neither carried over nor compared.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.Abbr
    ''' <summary>
    ''' FtpServerMode Define
    ''' </summary>
    Public Class CFtpServerMode

#Region "Declaration and Definition"

        ''' <summary>
        ''' Created at construction, so User is never Nothing on a new object; the setter takes any
        ''' value, including Nothing, without a check.
        ''' </summary>
        Private myUser As CDefineItem = New CDefineItem
        Public Property User() As CDefineItem
            Get
                Return myUser
            End Get
            Set(ByVal value As CDefineItem)
                myUser = value
            End Set
        End Property

        Private myPassword As CDefineItem = New CDefineItem
        Public Property Password() As CDefineItem
            Get
                Return myPassword
            End Get
            Set(ByVal value As CDefineItem)
                myPassword = value
            End Set
        End Property

        Private myFolder As CDefineItem = New CDefineItem
        Public Property Folder() As CDefineItem
            Get
                Return myFolder
            End Get
            Set(ByVal value As CDefineItem)
                myFolder = value
            End Set
        End Property

        Private myAddress As CDefineItem = New CDefineItem
        Public Property Address() As CDefineItem
            Get
                Return myAddress
            End Get
            Set(ByVal value As CDefineItem)
                myAddress = value
            End Set
        End Property

        Private myPortNo As CDefineItem = New CDefineItem
        Public Property PortNo() As CDefineItem
            Get
                Return myPortNo
            End Get
            Set(ByVal value As CDefineItem)
                myPortNo = value
            End Set
        End Property

        Private myProxy As CDefineItem = New CDefineItem
        Public Property Proxy() As CDefineItem
            Get
                Return myProxy
            End Get
            Set(ByVal value As CDefineItem)
                myProxy = value
            End Set
        End Property

        Private myAnonymous As CDefineItem = New CDefineItem
        Public Property Anonymous() As CDefineItem
            Get
                Return myAnonymous
            End Get
            Set(ByVal value As CDefineItem)
                myAnonymous = value
            End Set
        End Property

        Private myPassive As CDefineItem = New CDefineItem
        Public Property Passive() As CDefineItem
            Get
                Return myPassive
            End Get
            Set(ByVal value As CDefineItem)
                myPassive = value
            End Set
        End Property


#End Region

#Region "Copy"

        ''' <summary>
        ''' Copy object CFtpServerMode
        ''' </summary>
        ''' <returns>New object CFtpServerMode</returns>
        Public Function Copy() As CFtpServerMode
            ' Define new CFtpServerMode
            Dim objDes As CFtpServerMode = New CFtpServerMode
            ' Copy property
            With objDes
                ' Each item is assigned as-is, with no Copy call on CDefineItem, so the new holder
                ' receives the values read from this one, and the CDefineItem instances made by
                ' its own field initializers are discarded.
                .User = Me.User
                .Password = Me.Password
                .Folder = Me.Folder
                .Address = Me.Address
                .PortNo = Me.PortNo
                .Proxy = Me.Proxy
                .Anonymous = Me.Anonymous
                .Passive = Me.Passive
            End With
            ' Return CFtpServerMode
            Return objDes
        End Function

#End Region

#Region "Compare"

        ''' <summary>
        ''' Compare CFtpServerMode
        ''' </summary>
        ''' <param name="objInfo">Another object CFtpServerMode</param>
        ''' <returns>True: when equals/False: when others</returns>
        Public Function Equals(ByVal objInfo As CFtpServerMode) As Boolean

            ' Local alias only; a Nothing argument is not checked here, so the first read of
            ' objSrc.User raises a NullReferenceException.
            Dim objSrc As CFtpServerMode = objInfo

            ' Comparison stops at the first mismatch: if two holders differ only in Passive, all
            ' seven earlier items are compared and the eighth returns False; if User differs,
            ' nothing after it is examined. Equality of each item is decided by
            ' CDefineItem.Equals.
            If Not Me.User.Equals(objSrc.User) Then Return False
            If Not Me.Password.Equals(objSrc.Password) Then Return False
            If Not Me.Folder.Equals(objSrc.Folder) Then Return False
            If Not Me.Address.Equals(objSrc.Address) Then Return False
            If Not Me.PortNo.Equals(objSrc.PortNo) Then Return False
            If Not Me.Proxy.Equals(objSrc.Proxy) Then Return False
            If Not Me.Anonymous.Equals(objSrc.Anonymous) Then Return False
            If Not Me.Passive.Equals(objSrc.Passive) Then Return False

            ' Reached only when all eight items matched.
            Return True
        End Function

#End Region

    End Class ' ClassEnd
End Namespace
