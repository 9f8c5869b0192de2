' Stores three CDefineItem settings, Send, LimitOn and Limit, laid out exactly like CTrackBwSend
' but as a separate type, so neither class's typed Equals accepts the other. New fills all fields,
' Copy transfers the current values to a new object, and Equals returns True only when Send,
' LimitOn and Limit all compare equal.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth.Parameter.AuthUserSetting
#Region "CTrackColorSend"
    ''' <summary>
    ''' カラー送信を許可する情報
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CTrackColorSend
#Region "Define"
        ''' <summary>送信する／送信しない</summary>
        Private mySend As CDefineItem
        ''' <summary>(カラー・白黒)(白黒)設定</summary>
        Private myLimitOn As CDefineItem
        ''' <summary>外部サーバーを経由する／外部サーバーを経由しない</summary>
        Private myLimit As CDefineItem
#End Region

#Region "Initialize"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' These allocations make every property non-Nothing from the start, which the
            ' unguarded calls in Copy and Equals need.
            mySend = New CDefineItem
            myLimitOn = New CDefineItem
            myLimit = New CDefineItem
        End Sub
#End Region

#Region "Copy"
        ''' <summary>
        ''' インスタンスの複製
        ''' </summary>
        ''' <returns>複製したインスタンス</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CTrackColorSend

            ' Starting from a new instance, the assignments below replace its three fresh items
            ' with this object's current ones, taken as they are.
            Dim ret As New CTrackColorSend()

            'プロパティ
            With ret
                .Send = Send
                .LimitOn = LimitOn
                .Limit = Limit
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
        Public Function Equals(ByVal objInfo As CTrackColorSend) As Boolean

            ' Send is checked first, then LimitOn, then Limit; for instance, two objects that
            ' differ only in Limit pass the first two checks and return False on the third. A
            ' Nothing argument throws NullReferenceException.
            With objInfo

                If Send.Equals(.Send) = False Then Return False
                If LimitOn.Equals(.LimitOn) = False Then Return False
                If Limit.Equals(.Limit) = False Then Return False

            End With

            ' All three checks passed, so the objects are reported equal under CDefineItem.Equals.
            Return True

        End Function
#End Region

#Region "Property"
        ''' <summary>
        ''' 送信する／送信しない
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Send() As CDefineItem
            Get
                Return mySend
            End Get
            Set(ByVal value As CDefineItem)
                mySend = value
            End Set
        End Property

        ''' <summary>
        ''' (カラー・白黒)(白黒)設定
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property LimitOn() As CDefineItem
            Get
                Return myLimitOn
            End Get
            Set(ByVal value As CDefineItem)
                myLimitOn = value
            End Set
        End Property

        ''' <summary>
        ''' 外部サーバーを経由する／外部サーバーを経由しない
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Limit() As CDefineItem
            Get
                Return myLimit
            End Get
            Set(ByVal value As CDefineItem)
                ' No validation happens here; setting Nothing makes Equals on this instance throw
                ' once Send and LimitOn have compared equal.
                myLimit = value
            End Set
        End Property
#End Region

    End Class

#End Region
End Namespace
