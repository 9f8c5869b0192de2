' Pairs an ArraySize item with a single CActiveDirectoryDomainInfo, and is itself held by
' CServerSetting. Copy gives the new list a separate domain-info object through
' CActiveDirectoryDomainInfo.Copy, with ArraySize assigned as it stands. Equals checks ArraySize
' and then the domain info, whose own Equals runs its three items.
Namespace Define.Objects.Auth.Parameter.AuthSetting
Public Class CActiveDirectoryDomainInfoList
#Region "[ メンバ定義 ]"
    Private myArraySize As Defines.Parameter.CDefineItem
    Private myActiveDirectoryDomainInfo As CActiveDirectoryDomainInfo
#End Region
#Region "[ プロパティ定義 ]"
    ' [ プロパティ:ArraySize ]
    Public Property ArraySize() As Defines.Parameter.CDefineItem
        Get
            Return Me.myArraySize
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myArraySize = Value
        End Set
    End Property
    ' [ プロパティ:ActiveDirectoryDomainInfo ]
    Public Property ActiveDirectoryDomainInfo() As CActiveDirectoryDomainInfo
        Get
            Return Me.myActiveDirectoryDomainInfo
        End Get
        Set(ByVal Value As CActiveDirectoryDomainInfo)
            Me.myActiveDirectoryDomainInfo = Value
        End Set
    End Property
#End Region
#Region "[ メソッド定義 ]"
    ' [ メソッド:Constructor ]
    Public Sub New()
        Me.myArraySize = New Defines.Parameter.CDefineItem()
        Me.myActiveDirectoryDomainInfo = New CActiveDirectoryDomainInfo()
    End Sub
    ' [ メソッド:Copy() ]
    Public Function Copy() As CActiveDirectoryDomainInfoList
        Dim objInfo As New CActiveDirectoryDomainInfoList()
        With objInfo
            .ArraySize = Me.ArraySize
            ' This is the step CServerSetting.Copy depends on to give a copied setting its own
            ' domain-info object. It throws if the property holds Nothing.
            .ActiveDirectoryDomainInfo = Me.ActiveDirectoryDomainInfo.Copy()
        End With
        Return objInfo
    End Function
    ' [ メソッド:Equals() ]
    Public Overloads Function Equals(ByVal objInfo As CActiveDirectoryDomainInfoList) As Boolean
        With objInfo
            ' False returns here without touching the domain info when ArraySize differs.
            If (Me.ArraySize.Equals(.ArraySize) = False) Then Return False
            If (Me.ActiveDirectoryDomainInfo.Equals(.ActiveDirectoryDomainInfo) = False) Then Return False
        End With
        Return True
    End Function
#End Region
End Class
End Namespace
