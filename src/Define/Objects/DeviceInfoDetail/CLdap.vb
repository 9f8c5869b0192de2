' Holds LDAP settings as an enable item, a default-server item and a server list. Copy makes a new
' instance, assigning the two items directly and duplicating the list through its own Copy. Equals
' compares the three members in order and stops at the first mismatch.
Namespace Define.Objects.DeviceInfoDetail
''' <summary>
''' Ldap情報を格納するクラス
''' </summary>
Public Class CLdap

    '------------------------------------------------------------------------------
    ' メンバー変数
    '------------------------------------------------------------------------------
#Region "メンバー変数"
    Private myEnable As New Defines.Parameter.CDefineItem
    Private myDefaultServer As New Defines.Parameter.CDefineItem
    ''' <summary>
    ''' The list is the only member with its own Copy, and this class's Copy relies on it.
    ''' </summary>
    Private myServerList As New Parameter.Ldap.CServerList
#End Region

    '------------------------------------------------------------------------------
    ' プロパティ定義
    '------------------------------------------------------------------------------
#Region "[Enable]プロパティ定義"
    ''' <summary>
    ''' [Enable]へアクセスします。
    ''' </summary>
    Public Property Enable() As Defines.Parameter.CDefineItem
        Get
            Return myEnable
        End Get
        Set(value As Defines.Parameter.CDefineItem)
            myEnable = value
        End Set
    End Property
#End Region

#Region "[DefaultServer]プロパティ定義"
    ''' <summary>
    ''' [DefaultServer]へアクセスします。
    ''' </summary>
    Public Property DefaultServer() As Defines.Parameter.CDefineItem
        Get
            Return myDefaultServer
        End Get
        Set(value As Defines.Parameter.CDefineItem)
            myDefaultServer = value
        End Set
    End Property
#End Region

#Region "[ServerList]プロパティ定義"
    ''' <summary>
    ''' [ServerList]へアクセスします。
    ''' </summary>
    Public Property ServerList() As Parameter.Ldap.CServerList
        Get
            Return myServerList
        End Get
        Set(value As Parameter.Ldap.CServerList)
            myServerList = value
        End Set
    End Property
#End Region

    '------------------------------------------------------------------------------
    ' メソッド定義
    '------------------------------------------------------------------------------
#Region "オブジェクトをコピーする"
    ''' <summary>
    ''' オブジェクトをコピーする
    ''' </summary>
    ''' <returns>コピー情報</returns>
    ''' <remarks>コピー情報作成後にCopy()を行いたいインスタンス情報をセットします</remarks>
    Public Function Copy() As CLdap
        ' The list created by this New is discarded when the assignment below replaces it.
        Dim objInfo As New CLdap
        With objInfo
            ' The two items are assigned from Me without a Copy call, unlike ServerList.
            .Enable = Me.Enable
            .DefaultServer = Me.DefaultServer
            .ServerList = Me.ServerList.Copy
        End With
        Return objInfo
    End Function
#End Region

#Region "指定されたオブジェクトと値が同一かを判定"
    ''' <summary>
    ''' 指定されたオブジェクトと値が同一かを判定する
    ''' </summary>
    ''' <param name="objInfo">比較情報</param>
    ''' <returns>比較結果：True=一致/False=不一致</returns>
    Public Function Equals(ByVal objInfo As CLdap) As Boolean
        ' objInfo must not be Nothing, because each check reads a member through it as well as
        ' calling Equals on Me's own member.
        With objInfo
            If Me.Enable.Equals(.Enable) = False Then Return False
            If Me.DefaultServer.Equals(.DefaultServer) = False Then Return False
            ' ServerList equality is whatever the list's own Equals decides; this method only
            ' forwards to it.
            If Me.ServerList.Equals(.ServerList) = False Then Return False

            Return True
        End With
    End Function
#End Region

End Class
End Namespace
