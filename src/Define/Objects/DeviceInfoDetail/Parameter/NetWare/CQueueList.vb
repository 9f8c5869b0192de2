' Pairs an ArraySize value item with one nested CQueue entry. Copy assigns ArraySize directly and
' obtains the queue through CQueue.Copy. Equals compares ArraySize and then delegates to
' CQueue.Equals, and CPServer calls both methods for its QueueList member.
Namespace Define.Objects.DeviceInfoDetail.Parameter.NetWare
    ''' <summary>
    ''' NetWare ARQ登録キューリスト
    ''' </summary>
    Public Class CQueueList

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
        ''' Queue 1個
        ''' </summary>
        Private myQueue As New CQueue
        ''' <summary>
        ''' Queue 1個
        ''' </summary>
        Public Property Queue() As CQueue
            Get
                Return Me.myQueue
            End Get
            Set(ByVal value As CQueue)
                ' The setter stores any value, including Nothing, which would make Copy and Equals
                ' throw NullReferenceException.
                Me.myQueue = value
            End Set
        End Property

        ''' <summary>
        '''  オブジェクトのクローンを作成します
        ''' </summary>
        Public Function Copy() As CQueueList

            ' Both items created by the initialisers on the new instance are overwritten below.
            Dim ret_Clone As New CQueueList

            With ret_Clone
                .ArraySize = Me.ArraySize
                ' CQueue.Copy assigns the four queue items onto its own new instance.
                .Queue = Me.Queue.Copy
            End With

            Return ret_Clone

        End Function

        ''' <summary>
        '''  オブジェクトの値比較をします
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト情報</param>
        Public Function Equals(ByVal objInfo As CQueueList) As Boolean

            ' A Nothing objInfo throws NullReferenceException at the first property read.
            With objInfo
                If Me.ArraySize.Equals(.ArraySize) = False Then Return False
                If Me.Queue.Equals(.Queue) = False Then Return False
            End With

            Return True

        End Function

    End Class
End Namespace
