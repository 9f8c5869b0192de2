' Groups three CDefineItem settings, LimitOn, Print and Limit, behind read-write properties. New
' fills all three, Copy builds a fresh CBwPrint and assigns each current value to it, and Equals
' walks the same three in the same order, stopping at the first mismatch. Copy and Equals both
' expect every property to be non-Nothing, which the constructor guarantees until a setter is
' given Nothing.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth.Parameter.AuthUserSetting
#Region "CBwPrint"
    ''' <summary>
    ''' 白黒印刷を許可情報
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CBwPrint
#Region "Define"
        ''' <summary>(CMYK)(CMY)設定</summary>
        Private myLimitOn As CDefineItem
        ''' <summary>CMYから黒色のみへの変換</summary>
        Private myPrint As CDefineItem
        ''' <summary>変換する／変換しない</summary>
        Private myLimit As CDefineItem
#End Region

#Region "Initialize"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' All three are created up front so Copy and Equals never meet a Nothing field on a
            ' freshly built instance.
            myLimitOn = New CDefineItem
            myPrint = New CDefineItem
            myLimit = New CDefineItem
        End Sub
#End Region

#Region "Copy"
        ''' <summary>
        ''' インスタンスの複製
        ''' </summary>
        ''' <returns>複製したインスタンス</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CBwPrint

            ' The three items New creates for ret are replaced right away by the assignments
            ' below; each CDefineItem is assigned as it stands, without a Copy call of its own.
            Dim ret As New CBwPrint()

            'プロパティ
            With ret
                .LimitOn = LimitOn
                .Print = Print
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
        Public Function Equals(ByVal objInfo As CBwPrint) As Boolean

            ' Checks run LimitOn, Print, Limit and return False on the first that differs, so
            ' later fields are not evaluated; for example, a LimitOn mismatch returns before Print
            ' is read. Nothing as objInfo raises NullReferenceException.
            With objInfo

                If LimitOn.Equals(.LimitOn) = False Then Return False
                If Print.Equals(.Print) = False Then Return False
                If Limit.Equals(.Limit) = False Then Return False

            End With

            ' Reached only when all three CDefineItem.Equals calls returned True.
            Return True

        End Function
#End Region

#Region "Property"
        ''' <summary>
        ''' (CMYK)(CMY)設定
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
        ''' CMYから黒色のみへの変換
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Print() As CDefineItem
            Get
                Return myPrint
            End Get
            Set(ByVal value As CDefineItem)
                myPrint = value
            End Set
        End Property

        ''' <summary>
        ''' 変換する／変換しない
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Limit() As CDefineItem
            Get
                Return myLimit
            End Get
            Set(ByVal value As CDefineItem)
                myLimit = value
            End Set
        End Property
#End Region

    End Class
#End Region
End Namespace
