' Holds an Enable item and an MdnTo item, with a Copy and a typed Equals. Copy creates a new CMdn
' and assigns both items to it directly, with no nested copy method involved. Equals compares
' Enable first and MdnTo second, returning False at the first difference.
Namespace Define.Objects.DeviceInfoDetail.Parameter.MailSend
    ''' <summary>
    ''' MDN
    ''' </summary>
    Public Class CMdn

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
        ''' MDN 
        ''' </summary>
        Private myMdnTo As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' MDN 
        ''' </summary>
        Public Property MdnTo() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myMdnTo
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myMdnTo = value
            End Set
        End Property

        ''' <summary>
        '''  オブジェクトのクローンを作成します
        ''' </summary>
        Public Function Copy() As CMdn

            ' Both initialiser-created items of the new instance are overwritten by the With block
            ' below.
            Dim ret_Clone As New CMdn

            With ret_Clone
                .Enable = Me.Enable
                .MdnTo = Me.MdnTo
            End With

            Return ret_Clone

        End Function

        ''' <summary>
        '''  オブジェクトの値比較をします
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト情報</param>
        Public Function Equals(ByVal objInfo As CMdn) As Boolean

            ' A Nothing argument throws NullReferenceException on the first property read.
            ' Example: identical Enable items but different MdnTo items return False at the second
            ' check.
            With objInfo
                If Me.Enable.Equals(.Enable) = False Then Return False
                If Me.MdnTo.Equals(.MdnTo) = False Then Return False
            End With

            ' True means both pairs passed the Equals test of the item type itself.
            Return True

        End Function

    End Class
End Namespace
