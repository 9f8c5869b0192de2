Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.Abbr
    ''' <summary>
    ''' IfaxMode Define
    ''' </summary>
    Public Class CIfaxMode

#Region "Declaration and Definition"

        ''' <summary>
        ''' This is the only item, so Copy and Equals cover the whole group with ToInfo alone.
        ''' </summary>
        Private myToInfo As CDefineItem = New CDefineItem
        Public Property ToInfo() As CDefineItem
            Get
                Return myToInfo
            End Get
            Set(ByVal value As CDefineItem)
                myToInfo = value
            End Set
        End Property

#End Region

#Region "Copy"

        ''' <summary>
        ''' Copy object CIfaxMode
        ''' </summary>
        ''' <returns>New object CIfaxMode</returns>
        Public Function Copy() As CIfaxMode
            ' Define new CIfaxMode
            Dim objDes As CIfaxMode = New CIfaxMode
            ' Copy property
            With objDes
                ' Assigned as is, like the other CDefineItem properties. Only nested groups go
                ' through Copy.
                .ToInfo = Me.ToInfo
            End With
            ' Return CIfaxMode
            Return objDes
        End Function

#End Region

#Region "Compare"

        ''' <summary>
        ''' Compare CIfaxMode
        ''' </summary>
        ''' <param name="objInfo">Another object CIfaxMode</param>
        ''' <returns>True: when equals/False: when others</returns>
        Public Function Equals(ByVal objInfo As CIfaxMode) As Boolean

            ' objInfo must not be Nothing, and ToInfo must not be Nothing on either side.
            Dim objSrc As CIfaxMode = objInfo

            If Not Me.ToInfo.Equals(objSrc.ToInfo) Then Return False

            Return True
        End Function

#End Region

    End Class ' ClassEnd
End Namespace
