' Holds one raw-port entry: Index, Enable and PortNo value items plus a nested CPrintSetting. Copy
' assigns the three items directly onto a new CPortInfo and clones the print setting through
' CPrintSetting.Copy. Equals compares Index, Enable, PortNo and then calls CPrintSetting.Equals,
' returning False at the first mismatch. CPortInfoList uses both methods for its PortInfo member.
Namespace Define.Objects.DeviceInfoDetail.Parameter.RawPort
    ''' <summary>
    ''' RawPort 情報
    ''' </summary>
    Public Class CPortInfo

        ''' <summary>
        ''' PortInfo  Index
        ''' </summary>
        Private myIndex As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' PortInfo  Index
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
        ''' RawPort 使用有無
        ''' </summary>
        Private myEnable As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' RawPort 使用有無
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
        ''' RawPort ポート番号
        ''' </summary>
        Private myPortNo As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' RawPort ポート番号
        ''' </summary>
        Public Property PortNo() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myPortNo
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myPortNo = value
            End Set
        End Property

        ''' <summary>
        ''' 設定アイテム
        ''' </summary>
        Private myPrintSetting As New CPrintSetting
        ''' <summary>
        ''' 設定アイテム
        ''' </summary>
        Public Property PrintSetting() As CPrintSetting
            Get
                Return Me.myPrintSetting
            End Get
            Set(ByVal value As CPrintSetting)
                ' No check is made here; storing Nothing causes NullReferenceException once Copy
                ' or Equals reaches PrintSetting.
                Me.myPrintSetting = value
            End Set
        End Property

        ''' <summary>
        '''  オブジェクトのクローンを作成します
        ''' </summary>
        Public Function Copy() As CPortInfo

            ' The clone's initialiser-created members are replaced one by one below.
            Dim ret_Clone As New CPortInfo

            With ret_Clone
                ' Index, Enable and PortNo are assigned as they are, with no copy method called on
                ' them.
                .Index = Me.Index
                .Enable = Me.Enable
                .PortNo = Me.PortNo
                ' Only the print setting is cloned through its own Copy, so the clone holds
                ' whatever CPrintSetting.Copy returns rather than this object's setting reference.
                .PrintSetting = Me.PrintSetting.Copy
            End With

            Return ret_Clone

        End Function

        ''' <summary>
        '''  オブジェクトの値比較をします
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト情報</param>
        Public Function Equals(ByVal objInfo As CPortInfo) As Boolean

            ' A Nothing argument throws NullReferenceException here. Example: entries with the
            ' same Index and Enable but a different PortNo return False at the PortNo check,
            ' before PrintSetting is examined.
            With objInfo
                If Me.Index.Equals(.Index) = False Then Return False
                If Me.Enable.Equals(.Enable) = False Then Return False
                If Me.PortNo.Equals(.PortNo) = False Then Return False
                If Me.PrintSetting.Equals(.PrintSetting) = False Then Return False
            End With

            ' True means the three items and the nested print setting all compared equal.
            Return True

        End Function

    End Class
End Namespace
