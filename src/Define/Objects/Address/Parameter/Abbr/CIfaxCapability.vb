Namespace Define.Objects.Address.Parameter.Abbr
    ''' <summary>
    ''' CIfaxCapability Define
    ''' </summary>
    Public Class CIfaxCapability

#Region "Declaration and Definition"

        ''' <summary>
        ''' Holds a nested CCapability group rather than plain items.
        ''' </summary>
        Private myCapability As CCapability = New CCapability
        Public Property Capability() As CCapability
            Get
                Return myCapability
            End Get
            Set(ByVal value As CCapability)
                myCapability = value
            End Set
        End Property

#End Region

#Region "Copy"

        ''' <summary>
        ''' Copy object CIfaxCapability
        ''' </summary>
        ''' <returns>New object CIfaxCapability</returns>
        Public Function Copy() As CIfaxCapability
            ' Define new CIfaxCapability
            Dim objDes As CIfaxCapability = New CIfaxCapability
            ' Copy property
            With objDes
                ' Uses CCapability's own Copy rather than assigning the instance, as every nested
                ' group in these classes does.
                .Capability = Me.Capability.Copy
            End With
            ' Return CIfaxCapability
            Return objDes
        End Function

#End Region

#Region "Compare"

        ''' <summary>
        ''' Compare CIfaxCapability
        ''' </summary>
        ''' <param name="objInfo">Another object CIfaxCapability</param>
        ''' <returns>True: when equals/False: when others</returns>
        Public Function Equals(ByVal objInfo As CIfaxCapability) As Boolean

            ' objInfo must not be Nothing. The result is whatever CCapability.Equals returns for
            ' the two nested groups.
            Dim objSrc As CIfaxCapability = objInfo

            If Not Me.Capability.Equals(objSrc.Capability) Then Return False

            Return True
        End Function

#End Region

    End Class ' ClassEnd
End Namespace
