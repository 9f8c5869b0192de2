' Pairs an ArraySize value item with one nested CNPrinter entry. Copy assigns ArraySize directly
' and obtains the entry through CNPrinter.Copy. Equals compares ArraySize first, then delegates to
' CNPrinter.Equals, stopping at the first difference.
Namespace Define.Objects.DeviceInfoDetail.Parameter.NetWare
    ''' <summary>
    ''' NetWare NPrinter 設定リスト
    ''' </summary>
    Public Class CNPrinterList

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
        ''' NPrinter
        ''' </summary>
        Private myNPrinter As New CNPrinter
        ''' <summary>
        ''' NPrinter
        ''' </summary>
        Public Property NPrinter() As CNPrinter
            Get
                Return Me.myNPrinter
            End Get
            Set(ByVal value As CNPrinter)
                ' Nothing is accepted here unchecked; Copy and Equals then throw
                ' NullReferenceException when they call into NPrinter.
                Me.myNPrinter = value
            End Set
        End Property

        ''' <summary>
        '''  オブジェクトのクローンを作成します
        ''' </summary>
        Public Function Copy() As CNPrinterList

            ' The initialiser-created ArraySize item and NPrinter entry of the clone are both
            ' replaced below.
            Dim ret_Clone As New CNPrinterList

            With ret_Clone
                .ArraySize = Me.ArraySize
                ' The entry goes through CNPrinter.Copy, which assigns Index, Name and Number onto
                ' its own new instance.
                .NPrinter = Me.NPrinter.Copy
            End With

            Return ret_Clone

        End Function

        ''' <summary>
        '''  オブジェクトの値比較をします
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト情報</param>
        Public Function Equals(ByVal objInfo As CNPrinterList) As Boolean

            ' A Nothing argument throws NullReferenceException here rather than returning False.
            With objInfo
                If Me.ArraySize.Equals(.ArraySize) = False Then Return False
                If Me.NPrinter.Equals(.NPrinter) = False Then Return False
            End With

            Return True

        End Function

    End Class
End Namespace
