' Pairs a counter type item with a count item to form one print counter entry. Copy assigns both
' items to a new instance as they are, without calling Copy on them. Equals compares the type and
' then the count, each through its own Equals, and returns False as soon as one differs.
Option Strict On
Option Explicit On
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Collection.Auth
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Auth.Parameter.AuthCounter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth.Parameter.AuthCounter

    ''' <summary>
    ''' 印刷カウンター
    ''' </summary>
    Public Class CPrintCounter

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
        ''' Print Counterコピー関数.
        ''' </summary>
        Public Function Copy() As CPrintCounter
            ' Neither item is duplicated here; if CDefineItem is a class, the new counter refers
            ' to the same two items as this one.
            Dim bClass As New CPrintCounter
            With bClass
                .CounterType = Me.CounterType
                .Count = Me.Count
            End With
            Copy = bClass
        End Function

        ''' <summary>
        ''' Print Counter比較関数.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CPrintCounter) As Boolean
            ' A Nothing objInfo throws here instead of returning False, because its members are
            ' read without a check.
            With objInfo
                If (Me.CounterType.Equals(.CounterType) = False) Then Return False
                If (Me.Count.Equals(.Count) = False) Then Return False
            End With

            Equals = True
        End Function

    End Class
End Namespace
