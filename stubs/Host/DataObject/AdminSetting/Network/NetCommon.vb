' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network):
' the device keeps on/off items as xs:boolean text ("true"/"false"); the Is... properties read and write them.
Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
    ''' <summary>A setting with an on/off Enable item.</summary>
    <Serializable()> Public Class CEnableSetting
        Public Property Enable As String = ""
        Public Property IsEnable As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Enable)
            End Get
            Set(value As Boolean)
                Enable = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
    End Class
End Namespace
