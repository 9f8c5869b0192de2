' Pairs an ArraySize value item with one nested CServer and gives the pair a Copy and a typed
' Equals. Copy builds a new CServerList, assigns the ArraySize item across unchanged and obtains
' the server through CServer.Copy. Equals checks ArraySize first, then hands the server comparison
' to CServer.Equals, stopping at the first difference.
Namespace Define.Objects.DeviceInfoDetail.Parameter.Ldap
    ''' <summary>
    ''' サーバリスト
    ''' </summary>
    Public Class CServerList

        ''' <summary>
        ''' ArraySize
        ''' </summary>
        Private myArraySize As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' ArraySize
        ''' </summary>
        Public Property ArraySize() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myArraySize
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myArraySize = value
            End Set
        End Property

        ''' <summary>
        ''' サーバ情報
        ''' </summary>
        Private myServer As New CServer
        ''' <summary>
        ''' サーバ情報
        ''' </summary>
        Public Property Server() As CServer
            Get
                Return Me.myServer
            End Get
            Set(ByVal value As CServer)
                ' The setter accepts any value without checking it; if Nothing is stored here, the
                ' later Copy and Equals calls throw NullReferenceException when they call into
                ' Server.
                Me.myServer = value
            End Set
        End Property

        ''' <summary>
        '''  オブジェクトのクローンを作成します
        ''' </summary>
        Public Function Copy() As CServerList

            ' The new instance starts with its own initialiser-created items, and the With block
            ' below replaces both of them.
            Dim ret_Clone As New CServerList

            With ret_Clone
                .ArraySize = Me.ArraySize
                ' The server is obtained through its own Copy rather than by plain assignment, so
                ' the clone holds whatever CServer.Copy returns instead of this object's server
                ' reference.
                .Server = Me.Server.Copy
            End With

            Return ret_Clone

        End Function

        ''' <summary>
        '''  オブジェクトの値比較をします
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト情報</param>
        Public Function Equals(ByVal objInfo As CServerList) As Boolean

            ' If objInfo is Nothing, reading .ArraySize inside this block throws
            ' NullReferenceException rather than returning False.
            With objInfo
                If Me.ArraySize.Equals(.ArraySize) = False Then Return False
                If Me.Server.Equals(.Server) = False Then Return False
            End With

            Return True

        End Function

    End Class
End Namespace
