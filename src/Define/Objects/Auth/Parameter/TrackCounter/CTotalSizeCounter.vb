' Holds a SizeCode item and a Count item, both CDefineItem, with Copy and Equals built the same
' way as in the other counter classes but keyed by SizeCode instead of CounterType. Copy returns a
' new CTotalSizeCounter carrying the current SizeCode and Count. Equals compares SizeCode before
' Count, stopping at the first difference.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth.Parameter.TrackCounter
    ''' <summary>
    ''' トータルサイズカウンター
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CTotalSizeCounter
#Region "Define"
        ''' <summary>用紙サイズ</summary>
        Private mySizeCode As CDefineItem
        ''' <summary>枚数</summary>
        Private myCount As CDefineItem
#End Region

#Region "Initialize"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Both items are created here so Copy and Equals can run on a new instance without
            ' meeting Nothing.
            mySizeCode = New CDefineItem
            myCount = New CDefineItem
        End Sub
#End Region

#Region "Copy"
        ''' <summary>
        ''' インスタンスの複製
        ''' </summary>
        ''' <returns>複製したインスタンス</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CTotalSizeCounter

            ' The two assignments below replace ret's fresh items with this counter's SizeCode and
            ' Count as they currently are, without copying each item.
            Dim ret As New CTotalSizeCounter()

            'プロパティ
            With ret
                .SizeCode = SizeCode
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
        Public Function Equals(ByVal objInfo As CTotalSizeCounter) As Boolean

            ' Two counters with the same SizeCode but different Count fail on the second check; a
            ' different SizeCode fails on the first. A Nothing argument throws
            ' NullReferenceException.
            With objInfo
                If SizeCode.Equals(.SizeCode) = False Then Return False
                If Count.Equals(.Count) = False Then Return False
            End With

            Return True

        End Function
#End Region

#Region "Property"
        ''' <summary>
        ''' 用紙サイズ
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property SizeCode() As CDefineItem
            Get
                Return mySizeCode
            End Get
            Set(ByVal value As CDefineItem)
                ' No check is made on the value; Nothing here makes this counter's Equals throw at
                ' its first comparison.
                mySizeCode = value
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
                myCount = value
            End Set
        End Property
#End Region

    End Class
End Namespace
