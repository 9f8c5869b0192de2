' Holds three CDefineItem values, named Index, Entry and ActiveDirectoryDomain, and supports
' copying and ordered comparison of them. CActiveDirectoryDomainInfoList holds one instance of
' this class, and CServerSetting reaches it through that list. The constructor gives all three
' fields new items, so a fresh object has no Nothing field. Copy carries the three items across
' unchanged, and Equals checks them in declaration order, stopping at the first mismatch.
Namespace Define.Objects.Auth.Parameter.AuthSetting
Public Class CActiveDirectoryDomainInfo
#Region "[ メンバ定義 ]"
    Private myIndex As Defines.Parameter.CDefineItem
    Private myEntry As Defines.Parameter.CDefineItem
    Private myActiveDirectoryDomain As Defines.Parameter.CDefineItem
#End Region
#Region "[ プロパティ定義 ]"
    ' [ プロパティ:Index ]
    Public Property Index() As Defines.Parameter.CDefineItem
        Get
            Return Me.myIndex
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myIndex = Value
        End Set
    End Property
    ' [ プロパティ:Entry ]
    Public Property Entry() As Defines.Parameter.CDefineItem
        Get
            Return Me.myEntry
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myEntry = Value
        End Set
    End Property
    ' [ プロパティ:ActiveDirectoryDomain ]
    Public Property ActiveDirectoryDomain() As Defines.Parameter.CDefineItem
        Get
            Return Me.myActiveDirectoryDomain
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myActiveDirectoryDomain = Value
        End Set
    End Property
#End Region
#Region "[ メソッド定義 ]"
    ' [ メソッド:Constructor ]
    Public Sub New()
        Me.myIndex = New Defines.Parameter.CDefineItem()
        Me.myEntry = New Defines.Parameter.CDefineItem()
        Me.myActiveDirectoryDomain = New Defines.Parameter.CDefineItem()
    End Sub
    ' [ メソッド:Copy() ]
    Public Function Copy() As CActiveDirectoryDomainInfo
        ' Three items are made by this constructor and then replaced by the assignments below.
        Dim objInfo As New CActiveDirectoryDomainInfo()
        With objInfo
            .Index = Me.Index
            .Entry = Me.Entry
            .ActiveDirectoryDomain = Me.ActiveDirectoryDomain
        End With
        Return objInfo
    End Function
    ' [ メソッド:Equals() ]
    Public Overloads Function Equals(ByVal objInfo As CActiveDirectoryDomainInfo) As Boolean
        ' Comparison order is Index, Entry, then ActiveDirectoryDomain. For example, a differing
        ' Entry returns False before ActiveDirectoryDomain is checked. Nothing as the argument
        ' throws.
        With objInfo
            If (Me.Index.Equals(.Index) = False) Then Return False
            If (Me.Entry.Equals(.Entry) = False) Then Return False
            If (Me.ActiveDirectoryDomain.Equals(.ActiveDirectoryDomain) = False) Then Return False
        End With
        Return True
    End Function
#End Region
End Class
End Namespace
