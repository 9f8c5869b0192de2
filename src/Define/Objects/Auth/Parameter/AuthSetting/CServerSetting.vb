' Holds six CDefineItem values plus two nested containers: a CActiveDirectoryDomainInfoList and a
' CFunctionLimit. It is the server part of CAuthMode. The constructor creates every field, and the
' nested constructors build their own parts, giving a full object tree with no Nothing members.
' Copy assigns the six items directly but calls Copy on both containers, so a copied setting owns
' separate list, domain-info and function-limit objects. Equals checks all eight fields in
' declaration order and stops at the first mismatch. The two containers use their own Equals
' methods, which recurse down to CActiveDirectoryDomainInfo and to the six CFunctionLimit items.
Namespace Define.Objects.Auth.Parameter.AuthSetting
Public Class CServerSetting
#Region "[ メンバ定義 ]"
    Private myServerType As Defines.Parameter.CDefineItem
    Private myDefaultActiveDirectoryDomain As Defines.Parameter.CDefineItem
    ''' <summary>
    ''' This is one of the two fields that Copy clones recursively and Equals compares through a
    ''' nested Equals.
    ''' </summary>
    Private myActiveDirectoryDomainInfoList As CActiveDirectoryDomainInfoList
    Private myNtlmDomain As Defines.Parameter.CDefineItem
    Private myNdsTree As Defines.Parameter.CDefineItem
    Private myNdsContext As Defines.Parameter.CDefineItem
    Private myAuthenticationWithPassword As Defines.Parameter.CDefineItem
    ''' <summary>
    ''' This is the other recursively copied and compared field. Its class holds six CDefineItem
    ''' values.
    ''' </summary>
    Private myFunctionLimit As CFunctionLimit
#End Region
#Region "[ プロパティ定義 ]"
    ' [ プロパティ:ServerType ]
    Public Property ServerType() As Defines.Parameter.CDefineItem
        Get
            Return Me.myServerType
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myServerType = Value
        End Set
    End Property
    ' [ プロパティ:DefaultActiveDirectoryDomain ]
    Public Property DefaultActiveDirectoryDomain() As Defines.Parameter.CDefineItem
        Get
            Return Me.myDefaultActiveDirectoryDomain
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myDefaultActiveDirectoryDomain = Value
        End Set
    End Property
    ' [ プロパティ:ActiveDirectoryDomainInfoList ]
    Public Property ActiveDirectoryDomainInfoList() As CActiveDirectoryDomainInfoList
        Get
            Return Me.myActiveDirectoryDomainInfoList
        End Get
        Set(ByVal Value As CActiveDirectoryDomainInfoList)
            Me.myActiveDirectoryDomainInfoList = Value
        End Set
    End Property
    ' [ プロパティ:NtlmDomain ]
    Public Property NtlmDomain() As Defines.Parameter.CDefineItem
        Get
            Return Me.myNtlmDomain
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myNtlmDomain = Value
        End Set
    End Property
    ' [ プロパティ:NdsTree ]
    Public Property NdsTree() As Defines.Parameter.CDefineItem
        Get
            Return Me.myNdsTree
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myNdsTree = Value
        End Set
    End Property
    ' [ プロパティ:NdsContext ]
    Public Property NdsContext() As Defines.Parameter.CDefineItem
        Get
            Return Me.myNdsContext
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myNdsContext = Value
        End Set
    End Property
    ' [ プロパティ:AuthenticationWithPassword ]
    Public Property AuthenticationWithPassword() As Defines.Parameter.CDefineItem
        Get
            Return Me.myAuthenticationWithPassword
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myAuthenticationWithPassword = Value
        End Set
    End Property
    ' [ プロパティ:FunctionLimit ]
    Public Property FunctionLimit() As CFunctionLimit
        Get
            Return Me.myFunctionLimit
        End Get
        Set(ByVal Value As CFunctionLimit)
            Me.myFunctionLimit = Value
        End Set
    End Property
#End Region
#Region "[ メソッド定義 ]"
    ' [ メソッド:Constructor ]
    Public Sub New()
        Me.myServerType = New Defines.Parameter.CDefineItem()
        Me.myDefaultActiveDirectoryDomain = New Defines.Parameter.CDefineItem()
        ' New CActiveDirectoryDomainInfoList creates its own CActiveDirectoryDomainInfo, so one
        ' call here yields two objects.
        Me.myActiveDirectoryDomainInfoList = New CActiveDirectoryDomainInfoList()
        Me.myNtlmDomain = New Defines.Parameter.CDefineItem()
        Me.myNdsTree = New Defines.Parameter.CDefineItem()
        Me.myNdsContext = New Defines.Parameter.CDefineItem()
        Me.myAuthenticationWithPassword = New Defines.Parameter.CDefineItem()
        Me.myFunctionLimit = New CFunctionLimit()
    End Sub
    ' [ メソッド:Copy() ]
    Public Function Copy() As CServerSetting
        ' The new object's constructor-built tree is discarded field by field by the assignments
        ' that follow.
        Dim objInfo As New CServerSetting()
        With objInfo
            .ServerType = Me.ServerType
            .DefaultActiveDirectoryDomain = Me.DefaultActiveDirectoryDomain
            ' The copy gets its own list object, and that list in turn gets its own domain-info
            ' object from CActiveDirectoryDomainInfoList.Copy. This throws if the list property
            ' was set to Nothing.
            .ActiveDirectoryDomainInfoList = Me.ActiveDirectoryDomainInfoList.Copy()
            .NtlmDomain = Me.NtlmDomain
            .NdsTree = Me.NdsTree
            .NdsContext = Me.NdsContext
            .AuthenticationWithPassword = Me.AuthenticationWithPassword
            ' CFunctionLimit.Copy gives the new setting its own limit object holding the same six
            ' items.
            .FunctionLimit = Me.FunctionLimit.Copy()
        End With
        Return objInfo
    End Function
    ' [ メソッド:Equals() ]
    Public Overloads Function Equals(ByVal objInfo As CServerSetting) As Boolean
        ' The eight checks follow declaration order. A mismatch in an early plain item, such as
        ' ServerType, returns False before either nested container is examined. A Nothing argument
        ' throws.
        With objInfo
            If (Me.ServerType.Equals(.ServerType) = False) Then Return False
            If (Me.DefaultActiveDirectoryDomain.Equals(.DefaultActiveDirectoryDomain) = False) Then Return False
            ' The list comparison checks ArraySize and then the single domain-info object's three
            ' items.
            If (Me.ActiveDirectoryDomainInfoList.Equals(.ActiveDirectoryDomainInfoList) = False) Then Return False
            If (Me.NtlmDomain.Equals(.NtlmDomain) = False) Then Return False
            If (Me.NdsTree.Equals(.NdsTree) = False) Then Return False
            If (Me.NdsContext.Equals(.NdsContext) = False) Then Return False
            If (Me.AuthenticationWithPassword.Equals(.AuthenticationWithPassword) = False) Then Return False
            ' This is reached only when the first seven fields match. It compares the six
            ' function-limit items in their own order.
            If (Me.FunctionLimit.Equals(.FunctionLimit) = False) Then Return False
        End With
        Return True
    End Function
#End Region
End Class
End Namespace
