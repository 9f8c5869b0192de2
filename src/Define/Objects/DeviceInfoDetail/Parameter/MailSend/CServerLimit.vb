' Holds an Enable item and a LimitSize item, with a Copy and a typed Equals. Copy assigns both
' items onto a fresh CServerLimit, with no nested copy call. Equals compares Enable and then
' LimitSize, and returns False as soon as one pair differs.
Namespace Define.Objects.DeviceInfoDetail.Parameter.MailSend
    ''' <summary>
    ''' メール受信サイズ制限
    ''' </summary>
    Public Class CServerLimit

        ''' <summary>
        ''' 使用有無
        ''' </summary>
        Private myEnable As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' 使用有無
        ''' </summary>
        Public Property Enable() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myEnable
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myEnable = value
            End Set
        End Property

        ''' <summary>
        ''' 制限サイズ
        ''' </summary>
        Private myLimitSize As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' 制限サイズ
        ''' </summary>
        Public Property LimitSize() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myLimitSize
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myLimitSize = value
            End Set
        End Property

        ''' <summary>
        '''  オブジェクトのクローンを作成します
        ''' </summary>
        Public Function Copy() As CServerLimit

            ' The new instance's own initialiser items are replaced by the assignments in the With
            ' block.
            Dim ret_Clone As New CServerLimit

            With ret_Clone
                .Enable = Me.Enable
                .LimitSize = Me.LimitSize
            End With

            Return ret_Clone

        End Function

        ''' <summary>
        '''  オブジェクトの値比較をします
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト情報</param>
        Public Function Equals(ByVal objInfo As CServerLimit) As Boolean

            ' If objInfo is Nothing, the first .Enable read throws NullReferenceException.
            ' Example: different Enable items return False immediately, so LimitSize is never
            ' compared.
            With objInfo
                If Me.Enable.Equals(.Enable) = False Then Return False
                If Me.LimitSize.Equals(.LimitSize) = False Then Return False
            End With

            ' Only reached when both Enable and LimitSize compared equal.
            Return True

        End Function

    End Class
End Namespace
