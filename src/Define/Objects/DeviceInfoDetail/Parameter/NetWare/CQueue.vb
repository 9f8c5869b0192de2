' Holds one queue entry as four value items: Index, FileServer, QueueName and Status. Copy assigns
' each item directly onto a new CQueue with no nested copy call. Equals compares the items in that
' order, returning False at the first mismatch. CQueueList calls both methods for its single Queue
' member, and CPServer reaches them through that list. Changes here therefore also change how a
' whole PServer entry is copied and compared.
Namespace Define.Objects.DeviceInfoDetail.Parameter.NetWare
    ''' <summary>
    ''' NetWare ARQ登録キュー情報
    ''' </summary>
    Public Class CQueue
        ''' <summary>
        ''' Queue Index
        ''' </summary>
        Private myIndex As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' Queue Index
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
        ''' Queue File サーバ名
        ''' </summary>
        Private myFileServer As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' Queue File サーバ名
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
        ''' Queue Name 登録キュー名
        ''' </summary>
        Private myQueueName As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' Queue Name 登録キュー名
        ''' </summary>
        Public Property QueueName() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myQueueName
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myQueueName = value
            End Set
        End Property

        ''' <summary>
        ''' Queue 状態
        ''' </summary>
        Private myStatus As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' Queue 状態
        ''' </summary>
        Public Property Status() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myStatus
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myStatus = value
            End Set
        End Property

        ''' <summary>
        '''  オブジェクトのクローンを作成します
        ''' </summary>
        Public Function Copy() As CQueue

            ' The clone's initialiser items are each replaced in the With block.
            Dim ret_Clone As New CQueue

            With ret_Clone
                ' All four items are assigned directly; none goes through a copy method.
                .Index = Me.Index
                .FileServer = Me.FileServer
                .QueueName = Me.QueueName
                .Status = Me.Status
            End With

            Return ret_Clone

        End Function

        ''' <summary>
        '''  オブジェクトの値比較をします
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト情報</param>
        Public Function Equals(ByVal objInfo As CQueue) As Boolean

            ' Passing Nothing throws NullReferenceException here. Example: equal Index and
            ' FileServer items but a different QueueName return False at the third check, so
            ' Status is not compared.
            With objInfo
                If Me.Index.Equals(.Index) = False Then Return False
                If Me.FileServer.Equals(.FileServer) = False Then Return False
                If Me.QueueName.Equals(.QueueName) = False Then Return False
                If Me.Status.Equals(.Status) = False Then Return False
            End With

            ' True requires all four item pairs to have passed their own Equals test.
            Return True

        End Function

    End Class
End Namespace
