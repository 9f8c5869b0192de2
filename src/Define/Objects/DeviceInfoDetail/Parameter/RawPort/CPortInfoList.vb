' Pairs an ArraySize value item with one nested CPortInfo entry. Copy assigns ArraySize directly
' and obtains the entry through CPortInfo.Copy, which also clones that entry's print setting.
' Equals compares ArraySize and then calls CPortInfo.Equals, stopping at the first difference.
Namespace Define.Objects.DeviceInfoDetail.Parameter.RawPort
    ''' <summary>
    ''' RawPort 情報リスト
    ''' </summary>
    Public Class CPortInfoList

        ''' <summary>
        ''' ArraySize
        ''' </summary>
        Private myArraySize As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' ArraySize
        ''' </summary>
        Public Property ArraySize() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myArraySize
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myArraySize = value
            End Set
        End Property

        ''' <summary>
        ''' RawPort 情報
        ''' </summary>
        Private myPortInfo As New CPortInfo
        ''' <summary>
        ''' RawPort 情報
        ''' </summary>
        Public Property PortInfo() As CPortInfo
            Get
                Return Me.myPortInfo
            End Get
            Set(ByVal value As CPortInfo)
                ' The value is stored without a check; Nothing here makes Copy and Equals throw
                ' NullReferenceException.
                Me.myPortInfo = value
            End Set
        End Property

        ''' <summary>
        '''  オブジェクトのクローンを作成します
        ''' </summary>
        Public Function Copy() As CPortInfoList

            ' Both initialiser-created members of the clone are overwritten in the With block.
            Dim ret_Clone As New CPortInfoList

            With ret_Clone
                .ArraySize = Me.ArraySize
                ' CPortInfo.Copy assigns the entry's three value items and clones its
                ' CPrintSetting in a single call.
                .PortInfo = Me.PortInfo.Copy
            End With

            Return ret_Clone

        End Function

        ''' <summary>
        '''  オブジェクトの値比較をします
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト情報</param>
        Public Function Equals(ByVal objInfo As CPortInfoList) As Boolean

            ' Passing Nothing throws NullReferenceException on the first property read rather than
            ' returning False.
            With objInfo
                If Me.ArraySize.Equals(.ArraySize) = False Then Return False
                If Me.PortInfo.Equals(.PortInfo) = False Then Return False
            End With

            Return True

        End Function

    End Class
End Namespace
