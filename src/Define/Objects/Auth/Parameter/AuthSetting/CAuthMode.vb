' Groups five CDefineItem values (AuthType, ListOn, AssignedAuthUser, PublicUser and BoxAdmin)
' with a nested CServerSetting. That setting in turn holds a CActiveDirectoryDomainInfoList and a
' CFunctionLimit. The constructor builds this whole tree, so after New every nested object is
' present. Copy and Equals walk the tree in the same shape: CDefineItem fields are assigned or
' compared directly, and each nested container delegates to its own Copy or Equals. One
' CAuthMode.Copy therefore produces one new object of each of five container types: CAuthMode,
' CServerSetting, CActiveDirectoryDomainInfoList, CActiveDirectoryDomainInfo and CFunctionLimit.
Namespace Define.Objects.Auth.Parameter.AuthSetting
Public Class CAuthMode
#Region "[ メンバ定義 ]"
    Private myAuthType As Defines.Parameter.CDefineItem
    Private myListOn As Defines.Parameter.CDefineItem
    Private myAssignedAuthUser As Defines.Parameter.CDefineItem
    Private myPublicUser As Defines.Parameter.CDefineItem
    Private myBoxAdmin As Defines.Parameter.CDefineItem
    ''' <summary>
    ''' This is the only field of a container type here, and the only one that Copy copies
    ''' recursively rather than assigning directly.
    ''' </summary>
    Private myServerSetting As CServerSetting
#End Region
#Region "[ プロパティ定義 ]"
    ' [ プロパティ:AuthType ]
    Public Property AuthType() As Defines.Parameter.CDefineItem
        Get
            Return Me.myAuthType
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myAuthType = Value
        End Set
    End Property
    ' [ プロパティ:ListOn ]
    Public Property ListOn() As Defines.Parameter.CDefineItem
        Get
            Return Me.myListOn
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myListOn = Value
        End Set
    End Property
    ' [ プロパティ:AssignedAuthUser ]
    Public Property AssignedAuthUser() As Defines.Parameter.CDefineItem
        Get
            Return Me.myAssignedAuthUser
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myAssignedAuthUser = Value
        End Set
    End Property
    ' [ プロパティ:PublicUser ]
    Public Property PublicUser() As Defines.Parameter.CDefineItem
        Get
            Return Me.myPublicUser
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myPublicUser = Value
        End Set
    End Property
    ' [ プロパティ:BoxAdmin ]
    Public Property BoxAdmin() As Defines.Parameter.CDefineItem
        Get
            Return Me.myBoxAdmin
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myBoxAdmin = Value
        End Set
    End Property
    ' [ プロパティ:ServerSetting ]
    Public Property ServerSetting() As CServerSetting
        Get
            Return Me.myServerSetting
        End Get
        Set(ByVal Value As CServerSetting)
            Me.myServerSetting = Value
        End Set
    End Property
#End Region
#Region "[ メソッド定義 ]"
    ' [ メソッド:Constructor ]
    Public Sub New()
        Me.myAuthType = New Defines.Parameter.CDefineItem()
        Me.myListOn = New Defines.Parameter.CDefineItem()
        Me.myAssignedAuthUser = New Defines.Parameter.CDefineItem()
        Me.myPublicUser = New Defines.Parameter.CDefineItem()
        Me.myBoxAdmin = New Defines.Parameter.CDefineItem()
        ' Constructing CServerSetting here also constructs its domain-info list and function
        ' limit, so a new CAuthMode can be copied or compared straight away.
        Me.myServerSetting = New CServerSetting()
    End Sub
    ' [ メソッド:Copy() ]
    Public Function Copy() As CAuthMode
        ' Creating this object runs the full constructor tree, and each part of it is replaced
        ' below.
        Dim objInfo As New CAuthMode()
        With objInfo
            .AuthType = Me.AuthType
            .ListOn = Me.ListOn
            .AssignedAuthUser = Me.AssignedAuthUser
            .PublicUser = Me.PublicUser
            .BoxAdmin = Me.BoxAdmin
            ' ServerSetting.Copy recurses into the domain-info list and the function limit, so the
            ' copy's nested containers are new objects. A ServerSetting set to Nothing makes this
            ' throw.
            .ServerSetting = Me.ServerSetting.Copy()
        End With
        Return objInfo
    End Function
    ' [ メソッド:Equals() ]
    Public Overloads Function Equals(ByVal objInfo As CAuthMode) As Boolean
        ' The six checks run in field order and return False at the first failure. For example, if
        ' AuthType differs, the nested server-setting tree is never visited.
        With objInfo
            If (Me.AuthType.Equals(.AuthType) = False) Then Return False
            If (Me.ListOn.Equals(.ListOn) = False) Then Return False
            If (Me.AssignedAuthUser.Equals(.AssignedAuthUser) = False) Then Return False
            If (Me.PublicUser.Equals(.PublicUser) = False) Then Return False
            If (Me.BoxAdmin.Equals(.BoxAdmin) = False) Then Return False
            ' The nested comparison runs last, so it is reached only when all five plain items
            ' match.
            If (Me.ServerSetting.Equals(.ServerSetting) = False) Then Return False
        End With
        Return True
    End Function
#End Region
End Class
End Namespace
