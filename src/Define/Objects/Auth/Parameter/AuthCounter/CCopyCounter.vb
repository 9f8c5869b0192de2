' Pairs a counter type item with a count item to form one copy counter entry. Copy builds a new
' instance and assigns both items directly. Equals returns True only when both items compare equal
' through their own Equals, checking the type before the count.
Option Strict On
Option Explicit On
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Collection.Auth
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Auth.Parameter.AuthCounter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth.Parameter.AuthCounter

    ''' <summary>
    ''' コピーカウンター
    ''' </summary>
    Public Class CCopyCounter
        ''' <summary>
        ''' パラメータ種別
        ''' </summary>
        Private myCounterType As New CDefineItem
        ''' <summary>
        ''' カウンター
        ''' </summary>
        Private myCount As New CDefineItem

        Public Property CounterType() As CDefineItem
            Get
                Return Me.myCounterType
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myCounterType = Value
            End Set
        End Property

        Public Property Count() As CDefineItem
            Get
                Return Me.myCount
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myCount = Value
            End Set
        End Property

        ''' <summary>
        ''' デフォルトコンストラクタ.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' CCopyCounterコピー関数.
        ''' </summary>
        Public Function Copy() As CCopyCounter
            ' Both members are assigned without a Copy call, so when CDefineItem is a class, the
            ' copy and this instance refer to the same two items.
            Dim bClass As New CCopyCounter
            With bClass
                .CounterType = Me.CounterType
                .Count = Me.Count
            End With
            Copy = bClass
        End Function

        ''' <summary>
        ''' CCopyCounter比較関数.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CCopyCounter) As Boolean
            ' objInfo must not be Nothing, because the With block reads its members unchecked; a
            ' differing type returns False before the count is looked at.
            With objInfo
                If (Me.CounterType.Equals(.CounterType) = False) Then Return False
                If (Me.Count.Equals(.Count) = False) Then Return False
            End With

            Equals = True
        End Function

    End Class
End Namespace
