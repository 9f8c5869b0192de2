' Holds two CDefineItem settings, Limit and LimitOn, with Copy and Equals handling them in the
' order Limit then LimitOn. The constructor gives both a value so the other members can use them
' immediately.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth.Parameter.AuthUserSetting
#Region "CTotalPrint"
    ''' <summary>
    ''' 印刷許可情報
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CTotalPrint
#Region "Define"
        ''' <summary>トータルプリント許可枚数</summary>
        Private myLimit As CDefineItem
        ''' <summary>トータルプリント 使用制限</summary>
        Private myLimitOn As CDefineItem
#End Region

#Region "Initialize"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Both fields are created before any use, keeping Limit and LimitOn non-Nothing on a
            ' new instance.
            myLimit = New CDefineItem
            myLimitOn = New CDefineItem
        End Sub
#End Region

#Region "Copy"
        ''' <summary>
        ''' インスタンスの複製
        ''' </summary>
        ''' <returns>複製したインスタンス</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CTotalPrint

            ' The items the constructor gives ret are replaced by the two assignments below, which
            ' pass the current values across unchanged.
            Dim ret As New CTotalPrint()

            'プロパティ
            With ret
                .Limit = Limit
                .LimitOn = LimitOn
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
        Public Function Equals(ByVal objInfo As CTotalPrint) As Boolean

            ' Limit is compared first, so an object differing in both fields returns False at the
            ' Limit check; a Nothing argument raises NullReferenceException.
            With objInfo

                If Limit.Equals(.Limit) = False Then Return False
                If LimitOn.Equals(.LimitOn) = False Then Return False

            End With

            Return True

        End Function
#End Region

#Region "Property"
        ''' <summary>
        ''' トータルプリント許可枚数
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Limit() As CDefineItem
            Get
                Return myLimit
            End Get
            Set(ByVal value As CDefineItem)
                ' Any CDefineItem, including Nothing, is stored as given; nothing here checks a
                ' range or consistency with LimitOn.
                myLimit = value
            End Set
        End Property

        ''' <summary>
        ''' トータルプリント 使用制限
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
#End Region

    End Class

#End Region
End Namespace
