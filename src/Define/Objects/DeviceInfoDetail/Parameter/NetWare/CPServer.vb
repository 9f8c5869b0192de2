' Holds one PServer entry: eight value items and a nested CQueueList. The value items are Index,
' Mode, Name, Password, FileServer, Tree, Context and QueueScanRate. Copy assigns the eight items
' directly onto a new CPServer and clones the queue list through CQueueList.Copy, which in turn
' clones its single CQueue. Equals walks all nine members in declaration order and hands the last
' one to CQueueList.Equals. That call compares the list's ArraySize and then its CQueue.
' CPServerList uses both methods for its PServer member, so adding a member here means adding it
' to Copy and Equals as well.
Namespace Define.Objects.DeviceInfoDetail.Parameter.NetWare
    ''' <summary>
    ''' NetWare パブリック・キュー
    ''' </summary>
    Public Class CPServer

        ''' <summary>
        ''' PServer Index
        ''' </summary>
        Private myIndex As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' PServer Index
        ''' </summary>
        Public Property Index() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myIndex
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myIndex = value
            End Set
        End Property

        ''' <summary>
        ''' PServer モード
        ''' </summary>
        Private myMode As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' PServer モード
        ''' </summary>
        Public Property Mode() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myMode
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myMode = value
            End Set
        End Property

        ''' <summary>
        ''' PServer 名
        ''' </summary>
        Private myName As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' PServer 名
        ''' </summary>
        Public Property Name() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myName
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myName = value
            End Set
        End Property

        ''' <summary>
        ''' PServer パスワード
        ''' </summary>
        Private myPassword As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' PServer パスワード
        ''' </summary>
        Public Property Password() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myPassword
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myPassword = value
            End Set
        End Property

        ''' <summary>
        ''' File サーバ名
        ''' </summary>
        Private myFileServer As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' File サーバ名
        ''' </summary>
        Public Property FileServer() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myFileServer
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myFileServer = value
            End Set
        End Property

        ''' <summary>
        ''' ツリー名
        ''' </summary>
        Private myTree As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' ツリー名
        ''' </summary>
        Public Property Tree() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myTree
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myTree = value
            End Set
        End Property

        ''' <summary>
        ''' コンテキスト名
        ''' </summary>
        Private myContext As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' コンテキスト名
        ''' </summary>
        Public Property Context() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myContext
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myContext = value
            End Set
        End Property

        ''' <summary>
        ''' PServer QueueScanRate
        ''' </summary>
        Private myQueueScanRate As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' PServer QueueScanRate
        ''' </summary>
        Public Property QueueScanRate() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myQueueScanRate
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myQueueScanRate = value
            End Set
        End Property

        ''' <summary>
        ''' キューリスト
        ''' </summary>
        Private myQueueList As New CQueueList
        ''' <summary>
        ''' キューリスト
        ''' </summary>
        Public Property QueueList() As CQueueList
            Get
                Return Me.myQueueList
            End Get
            Set(ByVal value As CQueueList)
                ' No check is made on the value; a Nothing queue list makes Copy and Equals throw
                ' NullReferenceException when they reach it.
                Me.myQueueList = value
            End Set
        End Property

        ''' <summary>
        '''  オブジェクトのクローンを作成します
        ''' </summary>
        Public Function Copy() As CPServer

            ' Each item the initialisers give the new instance is overwritten in the With block.
            Dim ret_Clone As New CPServer

            With ret_Clone
                ' The eight value items from here through QueueScanRate are assigned directly,
                ' with no copy method called on them.
                .Index = Me.Index
                .Mode = Me.Mode
                .Name = Me.Name
                .Password = Me.Password
                .FileServer = Me.FileServer
                .Tree = Me.Tree
                .Context = Me.Context
                .QueueScanRate = Me.QueueScanRate
                ' The queue list is the only member cloned through a Copy call. The chain runs
                ' CQueueList.Copy, then CQueue.Copy, so the clone gets a new list object holding a
                ' new queue object.
                .QueueList = Me.QueueList.Copy
            End With

            Return ret_Clone

        End Function

        ''' <summary>
        '''  オブジェクトの値比較をします
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト情報</param>
        Public Function Equals(ByVal objInfo As CPServer) As Boolean

            ' A Nothing objInfo throws NullReferenceException at the first .Index read.
            With objInfo
                If Me.Index.Equals(.Index) = False Then Return False
                If Me.Mode.Equals(.Mode) = False Then Return False
                ' The checks run in declaration order and each one can end the method early.
                ' Example: two entries that differ only in Name return False here, so Password and
                ' everything after it are never compared.
                If Me.Name.Equals(.Name) = False Then Return False
                If Me.Password.Equals(.Password) = False Then Return False
                If Me.FileServer.Equals(.FileServer) = False Then Return False
                If Me.Tree.Equals(.Tree) = False Then Return False
                If Me.Context.Equals(.Context) = False Then Return False
                If Me.QueueScanRate.Equals(.QueueScanRate) = False Then Return False
                ' Reached only when the eight value items all matched. The result now depends on
                ' CQueueList.Equals, which checks ArraySize and then the single CQueue field by
                ' field.
                If Me.QueueList.Equals(.QueueList) = False Then Return False
            End With

            ' True means all nine members passed their own Equals test.
            Return True

        End Function

    End Class
End Namespace
