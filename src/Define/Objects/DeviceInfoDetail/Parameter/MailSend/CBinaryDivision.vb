' Holds an Enable item and a DivisionSize item, with a Copy and a typed Equals. Both members are
' plain value items, so Copy simply assigns each of them onto a new instance with no nested Copy
' call. Equals compares Enable and then DivisionSize, returning False at the first mismatch and
' True when both match.
Namespace Define.Objects.DeviceInfoDetail.Parameter.MailSend
    ''' <summary>
    ''' 小・中サイズに切り替え
    ''' </summary>
    Public Class CBinaryDivision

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
        ''' 分割サイズ
        ''' </summary>
        Private myDivisionSize As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' 分割サイズ
        ''' </summary>
        Public Property DivisionSize() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myDivisionSize
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myDivisionSize = value
            End Set
        End Property

        ''' <summary>
        '''  オブジェクトのクローンを作成します
        ''' </summary>
        Public Function Copy() As CBinaryDivision

            ' The clone's initialiser-created items are replaced immediately by the two
            ' assignments that follow.
            Dim ret_Clone As New CBinaryDivision

            With ret_Clone
                .Enable = Me.Enable
                .DivisionSize = Me.DivisionSize
            End With

            Return ret_Clone

        End Function

        ''' <summary>
        '''  オブジェクトの値比較をします
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト情報</param>
        Public Function Equals(ByVal objInfo As CBinaryDivision) As Boolean

            ' Passing Nothing throws NullReferenceException here. Example: equal Enable items with
            ' different DivisionSize items pass the first check and return False at the second.
            With objInfo
                If Me.Enable.Equals(.Enable) = False Then Return False
                If Me.DivisionSize.Equals(.DivisionSize) = False Then Return False
            End With

            ' Reached only when both items compared equal.
            Return True

        End Function

    End Class
End Namespace
