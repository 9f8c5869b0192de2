' Pairs an ArraySize value item with one nested CPServer entry. Copy assigns ArraySize directly
' and obtains the entry through CPServer.Copy, which in turn copies its queue list. Equals
' compares ArraySize and then calls CPServer.Equals, returning False at the first difference.
Namespace Define.Objects.DeviceInfoDetail.Parameter.NetWare
    ''' <summary>
    ''' NetWare パブリック・キュー設定リスト
    ''' </summary>
    Public Class CPServerList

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
        ''' PServerInfo
        ''' </summary>
        Private myPServer As New CPServer
        ''' <summary>
        ''' PServerInfo
        ''' </summary>
        Public Property PServer() As CPServer
            Get
                Return Me.myPServer
            End Get
            Set(ByVal value As CPServer)
                ' The value is stored unchecked; Nothing here makes Copy and Equals throw
                ' NullReferenceException when they reach PServer.
                Me.myPServer = value
            End Set
        End Property

        ''' <summary>
        '''  オブジェクトのクローンを作成します
        ''' </summary>
        Public Function Copy() As CPServerList

            ' The clone's initialiser-created ArraySize item and PServer entry are both replaced
            ' below.
            Dim ret_Clone As New CPServerList

            With ret_Clone
                .ArraySize = Me.ArraySize
                ' CPServer.Copy assigns its eight value items and clones its CQueueList, so this
                ' one call copies the whole entry tree.
                .PServer = Me.PServer.Copy
            End With

            Return ret_Clone

        End Function

        ''' <summary>
        '''  オブジェクトの値比較をします
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト情報</param>
        Public Function Equals(ByVal objInfo As CPServerList) As Boolean

            ' A Nothing argument throws NullReferenceException on the first property read instead
            ' of returning False.
            With objInfo
                If Me.ArraySize.Equals(.ArraySize) = False Then Return False
                If Me.PServer.Equals(.PServer) = False Then Return False
            End With

            Return True

        End Function


    End Class
End Namespace
