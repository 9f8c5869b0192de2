' Holds one NPrinter entry as three value items: Index, Name and Number. Copy assigns each item
' directly onto a new CNPrinter, and Equals compares Index, Name and Number in that order,
' returning False at the first mismatch. CNPrinterList calls both methods for its single NPrinter
' member, so the order and set of fields here decide how that list class copies and compares.
Namespace Define.Objects.DeviceInfoDetail.Parameter.NetWare
    ''' <summary>
    ''' NetWare トラストNPrinter
    ''' </summary>
    Public Class CNPrinter
        ''' <summary>
        ''' NPrinter Index
        ''' </summary>
        Private myIndex As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' NPrinter Index
        ''' </summary>
        Public Property Index() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myIndex
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myIndex = value
            End Set
        End Property

        ''' <summary>
        ''' NPrinter 名
        ''' </summary>
        Private myName As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' NPrinter 名
        ''' </summary>
        Public Property Name() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myName
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myName = value
            End Set
        End Property

        ''' <summary>
        ''' NPrinter ナンバー
        ''' </summary>
        Private myNumber As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' NPrinter ナンバー
        ''' </summary>
        Public Property Number() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myNumber
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myNumber = value
            End Set
        End Property

        ''' <summary>
        '''  オブジェクトのクローンを作成します
        ''' </summary>
        Public Function Copy() As CNPrinter

            ' The clone's own initialiser items are replaced one by one in the With block.
            Dim ret_Clone As New CNPrinter

            With ret_Clone
                ' Index, Name and Number are assigned as they are, with no copy method called on
                ' any of them.
                .Index = Me.Index
                .Name = Me.Name
                .Number = Me.Number
            End With

            Return ret_Clone

        End Function

        ''' <summary>
        '''  オブジェクトの値比較をします
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト情報</param>
        Public Function Equals(ByVal objInfo As CNPrinter) As Boolean

            ' Passing Nothing throws NullReferenceException on the first property read. Example:
            ' two entries with equal Index items but different Name items return False at the Name
            ' check.
            With objInfo
                If Me.Index.Equals(.Index) = False Then Return False
                If Me.Name.Equals(.Name) = False Then Return False
                If Me.Number.Equals(.Number) = False Then Return False
            End With

            ' Reached only after all three item pairs have compared equal.
            Return True

        End Function

    End Class
End Namespace
