' Combines an ArraySize item with one CScanFaxCounter. New creates both; Copy assigns ArraySize
' directly but duplicates the counter with CScanFaxCounter.Copy. Equals checks ArraySize and then
' hands the counter to CScanFaxCounter.Equals. Nothing in the class relates ArraySize to the
' counter it holds.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth.Parameter.TrackCounter
    ''' <summary>
    ''' 読み込み回数情報
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CScanFaxCounterList
#Region "Define"
        ''' <summary>データの個数</summary>
        Private myArraySize As CDefineItem
        ''' <summary>ユーザー別カウンター</summary>
        Private myCounter As CScanFaxCounter
#End Region

#Region "Initialize"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            myArraySize = New CDefineItem
            ' New CScanFaxCounter fills its own CounterType and Count, so every level is populated
            ' after this constructor returns.
            myCounter = New CScanFaxCounter
        End Sub
#End Region

#Region "Copy"
        ''' <summary>
        ''' インスタンスの複製
        ''' </summary>
        ''' <returns>複製したインスタンス</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CScanFaxCounterList

            Dim ret As New CScanFaxCounterList()

            'プロパティ
            With ret
                .ArraySize = ArraySize
                ' Counter.Copy yields a distinct CScanFaxCounter for ret, so later setting a
                ' property on one list's Counter leaves the other's counter object unchanged.
                .Counter = Counter.Copy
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
        Public Function Equals(ByVal objInfo As CScanFaxCounterList) As Boolean

            With objInfo
                If ArraySize.Equals(.ArraySize) = False Then Return False
                ' Reached only when ArraySize matched; the typed CScanFaxCounter.Equals then
                ' decides, checking CounterType and Count in turn.
                If Counter.Equals(.Counter) = False Then Return False
            End With

            Return True

        End Function
#End Region

#Region "Property"
        ''' <summary>
        ''' データの個数
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ArraySize() As CDefineItem
            Get
                Return myArraySize
            End Get
            Set(ByVal value As CDefineItem)
                myArraySize = value
            End Set
        End Property

        ''' <summary>
        ''' ユーザー別カウンター
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Counter() As CScanFaxCounter
            Get
                Return myCounter
            End Get
            Set(ByVal value As CScanFaxCounter)
                ' A Nothing counter is stored as given and makes Copy throw, and makes Equals
                ' throw too once ArraySize compares equal.
                myCounter = value
            End Set
        End Property
#End Region

    End Class
End Namespace
