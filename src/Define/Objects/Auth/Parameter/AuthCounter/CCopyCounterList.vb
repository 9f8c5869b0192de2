' Represents the copy counter list as one array size item plus a single CCopyCounter, not as a
' collection of counters. Copy assigns the size item directly and duplicates the counter through
' CCopyCounter.Copy. Equals compares the size first and then the counter, returning False at the
' first difference. Both members exist from construction.
Option Strict On
Option Explicit On
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Collection.Auth
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Auth.Parameter.AuthCounter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth.Parameter.AuthCounter

    ''' <summary>
    ''' コピーカウンター一覧
    ''' </summary>
    Public Class CCopyCounterList
        ''' <summary>
        ''' リストサイズ
        ''' </summary>
        Private myArraySize As New CDefineItem
        ''' <summary>
        ''' カウンター
        ''' </summary>
        Private myCounter As New CCopyCounter

        Public Property ArraySize() As CDefineItem
            Get
                Return Me.myArraySize
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myArraySize = Value
            End Set
        End Property

        Public Property Counter() As CCopyCounter
            Get
                Return Me.myCounter
            End Get
            Set(ByVal Value As CCopyCounter)
                Me.myCounter = Value
            End Set
        End Property

        ''' <summary>
        ''' デフォルトコンストラクタ.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' CCopyCounterListコピー関数.
        ''' </summary>
        Public Function Copy() As CCopyCounterList
            Dim bClass As New CCopyCounterList
            With bClass
                .ArraySize = Me.ArraySize
                ' The counter goes through CCopyCounter.Copy, which in turn assigns its two items
                ' directly, so duplication stops at the CDefineItem level.
                .Counter = Me.Counter.Copy
            End With
            Copy = bClass
        End Function

        ''' <summary>
        ''' CCopyCounterList比較関数.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CCopyCounterList) As Boolean
            ' objInfo must not be Nothing, because its members are read without a check.
            With objInfo
                If (Me.ArraySize.Equals(.ArraySize) = False) Then Return False
                If (Me.Counter.Equals(.Counter) = False) Then Return False
            End With

            Equals = True
        End Function

    End Class
End Namespace
