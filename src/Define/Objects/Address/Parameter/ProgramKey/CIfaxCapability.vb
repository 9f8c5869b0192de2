' Wraps a single CCapability so it can be copied and compared as a unit, passing both Copy and
' Equals through to the CCapability methods.
Namespace Define.Objects.Address.Parameter.ProgramKey
Public Class CIfaxCapability

    Private myCapability As CCapability = New CCapability
    '''Property:Capability
    Public Property Capability() As CCapability
        Get
            Return (Me.myCapability)
        End Get
        Set(ByVal Value As CCapability)
            Me.myCapability = Value
        End Set
    End Property

    '''Copy
    Public Function Copy() As CIfaxCapability
        Dim obj As CIfaxCapability = New CIfaxCapability
        With obj
            ' Goes through CCapability.Copy, so a Capability set to Nothing makes this line throw.
            .Capability = Me.Capability.Copy
        End With
        Return (obj)
    End Function

    '''Equals
    Public Overloads Function Equals(ByVal objInfo As CIfaxCapability) As Boolean
        With objInfo
            If Not Me.Capability.Equals(.Capability) Then Return (False)
        End With
        Return (True)
    End Function

End Class
End Namespace
