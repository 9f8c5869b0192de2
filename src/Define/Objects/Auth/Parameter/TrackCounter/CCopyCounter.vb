' Pairs a CounterType item with a Count item, both CDefineItem, and serves as the single counter
' held by CCopyCounterList. Copy returns a new CCopyCounter with the two current values, and
' Equals compares CounterType before Count. CCopyCounterList relies on both methods when it copies
' and compares its own Counter.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth.Parameter.TrackCounter
    ''' <summary>
    ''' コピー回数のユーザー別カウンター
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CCopyCounter
#Region "Define"
        ''' <summary>カウンタータイプ</summary>
        Private myCounterType As CDefineItem
        ''' <summary>枚数</summary>
        Private myCount As CDefineItem
#End Region

#Region "Initialize"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Both fields exist right after construction, so CCopyCounterList can call Copy and
            ' Equals on the counter it creates without further setup.
            myCounterType = New CDefineItem
            myCount = New CDefineItem
        End Sub
#End Region

#Region "Copy"
        ''' <summary>
        ''' インスタンスの複製
        ''' </summary>
        ''' <returns>複製したインスタンス</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CCopyCounter

            ' CounterType and Count are assigned straight from this instance; only the counter
            ' object itself is new.
            Dim ret As New CCopyCounter()

            'プロパティ
            With ret
                .CounterType = CounterType
                .Count = Count
            End With
            '返却
            Return ret

        End Function
#End Region

#Region "Equals"
        ''' <summary>
        ''' インスタンス比較
        ''' </summary>
        ''' <param name="objInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Equals(ByVal objInfo As CCopyCounter) As Boolean

            ' CounterType is compared first, so a counter with a different type returns False
            ' without its Count being read; Nothing as objInfo throws NullReferenceException.
            With objInfo
                If CounterType.Equals(.CounterType) = False Then Return False
                If Count.Equals(.Count) = False Then Return False
            End With

            Return True

        End Function
#End Region

#Region "Property"
        ''' <summary>
        ''' カウンタータイプ
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property CounterType() As CDefineItem
            Get
                Return myCounterType
            End Get
            Set(ByVal value As CDefineItem)
                myCounterType = value
            End Set
        End Property

        ''' <summary>
        ''' 枚数
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Count() As CDefineItem
            Get
                Return myCount
            End Get
            Set(ByVal value As CDefineItem)
                ' Stored as given; a Nothing Count makes Equals on this counter throw whenever
                ' CounterType compared equal.
                myCount = value
            End Set
        End Property
#End Region

    End Class
End Namespace
