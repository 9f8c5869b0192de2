' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network):
' the device keeps on/off items as xs:boolean text ("true"/"false"); the Is... properties read and write them.
Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
    Friend Module NetFlag
        Friend Function IsOn(ByVal value As String) As Boolean
            Return String.Equals(value, "true", StringComparison.OrdinalIgnoreCase)
        End Function

        Friend Function Flag(ByVal value As Boolean) As String
            Return If(value, "true", "false")
        End Function
    End Module

    ''' <summary>A setting with an on/off Enable item.</summary>
    <Serializable()> Public Class CEnableSetting
        Public Property Enable As String = ""
        Public Property IsEnable As Boolean
            Get
                Return IsOn(Enable)
            End Get
            Set(value As Boolean)
                Enable = Flag(value)
            End Set
        End Property
    End Class
End Namespace
