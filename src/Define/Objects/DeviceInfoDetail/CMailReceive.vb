' Holds mail-receiving settings as thirteen single setting items, covering the server, port, user,
' password, polling, timeout and SSL/TLS settings. Every item is created with the instance, so a
' new object holds no Nothing until a setter assigns one. Copy builds a new instance and assigns
' all thirteen items from Me directly, with no nested Copy calls, since this class has no
' composite members. Equals compares the items in declaration order and returns False at the first
' one that differs.
Namespace Define.Objects.DeviceInfoDetail
''' <summary>
''' MailReceive情報を格納するクラス
''' </summary>
Public Class CMailReceive

    '------------------------------------------------------------------------------
    ' メンバー変数
    '------------------------------------------------------------------------------
#Region "メンバー変数"
    ''' <summary>
    ''' All members share one item type, so each one is copied and compared through that type alone.
    ''' </summary>
    Private myEnable As New Defines.Parameter.CDefineItem
    Private myServerType As New Defines.Parameter.CDefineItem
    Private myServerAddress As New Defines.Parameter.CDefineItem
    ''' <summary>
    ''' PortNo and SslTslPortNo are separate items and are compared independently, so two objects
    ''' with equal PortNo but different SslTslPortNo are not Equal.
    ''' </summary>
    Private myPortNo As New Defines.Parameter.CDefineItem
    Private myUser As New Defines.Parameter.CDefineItem
    ''' <summary>
    ''' Password is held as the same item type as every other member, and Equals compares it like
    ''' the rest.
    ''' </summary>
    Private myPassword As New Defines.Parameter.CDefineItem
    Private myAutoReceive As New Defines.Parameter.CDefineItem
    Private myPollingInterval As New Defines.Parameter.CDefineItem
    Private myReplayMdn As New Defines.Parameter.CDefineItem
    Private myTimeOut As New Defines.Parameter.CDefineItem
    Private myApop As New Defines.Parameter.CDefineItem
    Private myUserSslTsl As New Defines.Parameter.CDefineItem
    Private mySslTslPortNo As New Defines.Parameter.CDefineItem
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

#Region "[ServerType]プロパティ定義"
    ''' <summary>
    ''' [ServerType]へアクセスします。
    ''' </summary>
    Public Property ServerType() As Defines.Parameter.CDefineItem
        Get
            Return myServerType
        End Get
        Set(value As Defines.Parameter.CDefineItem)
            myServerType = value
        End Set
    End Property
#End Region

#Region "[ServerAddress]プロパティ定義"
    ''' <summary>
    ''' [ServerAddress]へアクセスします。
    ''' </summary>
    Public Property ServerAddress() As Defines.Parameter.CDefineItem
        Get
            Return myServerAddress
        End Get
        Set(value As Defines.Parameter.CDefineItem)
            myServerAddress = value
        End Set
    End Property
#End Region

#Region "[PortNo]プロパティ定義"
    ''' <summary>
    ''' [PortNo]へアクセスします。
    ''' </summary>
    Public Property PortNo() As Defines.Parameter.CDefineItem
        Get
            Return myPortNo
        End Get
        Set(value As Defines.Parameter.CDefineItem)
            myPortNo = value
        End Set
    End Property
#End Region

#Region "[User]プロパティ定義"
    ''' <summary>
    ''' [User]へアクセスします。
    ''' </summary>
    Public Property User() As Defines.Parameter.CDefineItem
        Get
            Return myUser
        End Get
        Set(value As Defines.Parameter.CDefineItem)
            myUser = value
        End Set
    End Property
#End Region

#Region "[Password]プロパティ定義"
    ''' <summary>
    ''' [Password]へアクセスします。
    ''' </summary>
    Public Property Password() As Defines.Parameter.CDefineItem
        Get
            Return myPassword
        End Get
        Set(value As Defines.Parameter.CDefineItem)
            myPassword = value
        End Set
    End Property
#End Region

#Region "[AutoReceive]プロパティ定義"
    ''' <summary>
    ''' [AutoReceive]へアクセスします。
    ''' </summary>
    Public Property AutoReceive() As Defines.Parameter.CDefineItem
        Get
            Return myAutoReceive
        End Get
        Set(value As Defines.Parameter.CDefineItem)
            myAutoReceive = value
        End Set
    End Property
#End Region

#Region "[PollingInterval]プロパティ定義"
    ''' <summary>
    ''' [PollingInterval]へアクセスします。
    ''' </summary>
    Public Property PollingInterval() As Defines.Parameter.CDefineItem
        Get
            Return myPollingInterval
        End Get
        Set(value As Defines.Parameter.CDefineItem)
            myPollingInterval = value
        End Set
    End Property
#End Region

#Region "[ReplayMdn]プロパティ定義"
    ''' <summary>
    ''' [ReplayMdn]へアクセスします。
    ''' </summary>
    Public Property ReplayMdn() As Defines.Parameter.CDefineItem
        Get
            Return myReplayMdn
        End Get
        Set(value As Defines.Parameter.CDefineItem)
            myReplayMdn = value
        End Set
    End Property
#End Region

#Region "[TimeOut]プロパティ定義"
    ''' <summary>
    ''' [TimeOut]へアクセスします。
    ''' </summary>
    Public Property TimeOut() As Defines.Parameter.CDefineItem
        Get
            Return myTimeOut
        End Get
        Set(value As Defines.Parameter.CDefineItem)
            myTimeOut = value
        End Set
    End Property
#End Region

#Region "[Apop]プロパティ定義"
    ''' <summary>
    ''' [Apop]へアクセスします。
    ''' </summary>
    Public Property Apop() As Defines.Parameter.CDefineItem
        Get
            Return myApop
        End Get
        Set(value As Defines.Parameter.CDefineItem)
            myApop = value
        End Set
    End Property
#End Region

#Region "[UserSslTsl]プロパティ定義"
    ''' <summary>
    ''' [UserSslTsl]へアクセスします。
    ''' </summary>
    Public Property UserSslTsl() As Defines.Parameter.CDefineItem
        Get
            Return myUserSslTsl
        End Get
        Set(value As Defines.Parameter.CDefineItem)
            myUserSslTsl = value
        End Set
    End Property
#End Region

#Region "[SslTslPortNo]プロパティ定義"
    ''' <summary>
    ''' [SslTslPortNo]へアクセスします。
    ''' </summary>
    Public Property SslTslPortNo() As Defines.Parameter.CDefineItem
        Get
            Return mySslTslPortNo
        End Get
        Set(value As Defines.Parameter.CDefineItem)
            mySslTslPortNo = value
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
    Public Function Copy() As CMailReceive
        ' The items created by this New are all replaced by the assignments that follow.
        Dim objInfo As New CMailReceive
        With objInfo
            ' Every member is assigned from Me without calling Copy, unlike the sibling classes
            ' whose composite members are duplicated. Whether the result shares items with Me
            ' therefore follows from the item type.
            .Enable = Me.Enable
            .ServerType = Me.ServerType
            .ServerAddress = Me.ServerAddress
            .PortNo = Me.PortNo
            .User = Me.User
            .Password = Me.Password
            .AutoReceive = Me.AutoReceive
            .PollingInterval = Me.PollingInterval
            .ReplayMdn = Me.ReplayMdn
            .TimeOut = Me.TimeOut
            .Apop = Me.Apop
            .UserSslTsl = Me.UserSslTsl
            ' All thirteen members are set here. A member added to the class but not listed here
            ' would keep the fresh default from New in the copy.
            .SslTslPortNo = Me.SslTslPortNo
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
    Public Function Equals(ByVal objInfo As CMailReceive) As Boolean
        ' objInfo must not be Nothing, since each check reads one of its members.
        With objInfo
            ' Checks run in declaration order; for example, objects differing only in SslTslPortNo
            ' pass twelve checks and fail the thirteenth.
            If Me.Enable.Equals(.Enable) = False Then Return False
            If Me.ServerType.Equals(.ServerType) = False Then Return False
            If Me.ServerAddress.Equals(.ServerAddress) = False Then Return False
            If Me.PortNo.Equals(.PortNo) = False Then Return False
            If Me.User.Equals(.User) = False Then Return False
            If Me.Password.Equals(.Password) = False Then Return False
            If Me.AutoReceive.Equals(.AutoReceive) = False Then Return False
            If Me.PollingInterval.Equals(.PollingInterval) = False Then Return False
            If Me.ReplayMdn.Equals(.ReplayMdn) = False Then Return False
            If Me.TimeOut.Equals(.TimeOut) = False Then Return False
            If Me.Apop.Equals(.Apop) = False Then Return False
            If Me.UserSslTsl.Equals(.UserSslTsl) = False Then Return False
            ' A new member needs its own line in this list too, or Equals would not notice
            ' differences in it.
            If Me.SslTslPortNo.Equals(.SslTslPortNo) = False Then Return False

            ' Reached only when all thirteen items compare equal.
            Return True
        End With
    End Function
#End Region

End Class
End Namespace
