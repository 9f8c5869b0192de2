' Represents the print counter list as one array size item and a single CPrintCounter, not as a
' collection of entries. Copy keeps the size item as it is and duplicates the counter through
' CPrintCounter.Copy. Equals checks the size before the counter and stops at the first mismatch.
' Both members are created with the object.
Option Strict On
Option Explicit On
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Collection.Auth
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Auth.Parameter.AuthCounter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth.Parameter.AuthCounter

    ''' <summary>
    ''' 印刷カウンター一覧
    ''' </summary>
    Public Class CPrintCounterList
        ''' <summary>
        ''' リストサイズ
        ''' </summary>
        Private myArraySize As New CDefineItem
        ''' <summary>
        ''' カウンター
        ''' </summary>
        Private myCounter As New CPrintCounter

        Public Property ArraySize() As CDefineItem
            Get
                Return Me.myArraySize
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myArraySize = Value
            End Set
        End Property

        Public Property Counter() As CPrintCounter
            Get
                Return Me.myCounter
            End Get
            Set(ByVal Value As CPrintCounter)
                Me.myCounter = Value
            End Set
        End Property

        ''' <summary>
        ''' デフォルトコンストラクタ.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' CPrintCounterListコピー関数.
        ''' </summary>
        Public Function Copy() As CPrintCounterList
            Dim bClass As New CPrintCounterList
            With bClass
                .ArraySize = Me.ArraySize
                ' CPrintCounter.Copy assigns its own two items directly, so the copy made here
                ' goes no deeper than the CDefineItem references.
                .Counter = Me.Counter.Copy
            End With
            Copy = bClass
        End Function

        ''' <summary>
        ''' CPrintCounterList比較関数.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CPrintCounterList) As Boolean
            ' objInfo must not be Nothing; the With block reads ArraySize and Counter without
            ' checking it first.
            With objInfo
                If (Me.ArraySize.Equals(.ArraySize) = False) Then Return False
                If (Me.Counter.Equals(.Counter) = False) Then Return False
            End With

            Equals = True
        End Function

    End Class
End Namespace
