' Holds an FTP client configuration as four single setting items and a proxy block, each created
' empty with the instance. Copy builds a new instance and fills it from Me. Equals walks the same
' five members in declaration order and returns False at the first one whose own Equals reports a
' difference. Both methods call into every member, so none may be set to Nothing before they run.
Namespace Define.Objects.DeviceInfoDetail
''' <summary>
''' FtpClient情報を格納するクラス
''' </summary>
Public Class CFtpClient

    '------------------------------------------------------------------------------
    ' メンバー変数
    '------------------------------------------------------------------------------
#Region "メンバー変数"
    ''' <summary>
    ''' Enable, TimeOut, PassiveMode and PortNo share this item type; Proxy alone is a composite
    ''' with its own Copy and Equals.
    ''' </summary>
    Private myEnable As New Defines.Parameter.CDefineItem
    Private myProxy As New Parameter.FtpClient.CProxy
    Private myTimeOut As New Defines.Parameter.CDefineItem
    Private myPassiveMode As New Defines.Parameter.CDefineItem
    Private myPortNo As New Defines.Parameter.CDefineItem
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

#Region "[Proxy]プロパティ定義"
    ''' <summary>
    ''' [Proxy]へアクセスします。
    ''' </summary>
    Public Property Proxy() As Parameter.FtpClient.CProxy
        Get
            Return myProxy
        End Get
        Set(value As Parameter.FtpClient.CProxy)
            myProxy = value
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

#Region "[PassiveMode]プロパティ定義"
    ''' <summary>
    ''' [PassiveMode]へアクセスします。
    ''' </summary>
    Public Property PassiveMode() As Defines.Parameter.CDefineItem
        Get
            Return myPassiveMode
        End Get
        Set(value As Defines.Parameter.CDefineItem)
            myPassiveMode = value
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

    '------------------------------------------------------------------------------
    ' メソッド定義
    '------------------------------------------------------------------------------
#Region "オブジェクトをコピーする"
    ''' <summary>
    ''' オブジェクトをコピーする
    ''' </summary>
    ''' <returns>コピー情報</returns>
    ''' <remarks>コピー情報作成後にCopy()を行いたいインスタンス情報をセットします</remarks>
    Public Function Copy() As CFtpClient
        ' The members created by this New are overwritten below, so their initial values never
        ' reach the caller.
        Dim objInfo As New CFtpClient
        With objInfo
            ' Unlike Proxy, the item-typed members are assigned straight from Me without a Copy
            ' call, so whether the copy shares them with Me follows from whether the item type is
            ' a class or a structure.
            .Enable = Me.Enable
            ' Proxy is the only member duplicated through its own Copy.
            .Proxy = Me.Proxy.Copy
            .TimeOut = Me.TimeOut
            .PassiveMode = Me.PassiveMode
            .PortNo = Me.PortNo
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
    Public Function Equals(ByVal objInfo As CFtpClient) As Boolean
        ' objInfo must not be Nothing, since every check reads one of its members.
        With objInfo
            ' Checks run in declaration order; for example, if only PortNo differs, the first four
            ' comparisons pass and the fifth returns False.
            If Me.Enable.Equals(.Enable) = False Then Return False
            If Me.Proxy.Equals(.Proxy) = False Then Return False
            If Me.TimeOut.Equals(.TimeOut) = False Then Return False
            If Me.PassiveMode.Equals(.PassiveMode) = False Then Return False
            If Me.PortNo.Equals(.PortNo) = False Then Return False

            ' Reached only when all five member comparisons report a match.
            Return True
        End With
    End Function
#End Region

End Class
End Namespace
