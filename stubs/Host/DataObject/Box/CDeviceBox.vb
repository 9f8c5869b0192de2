' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.Box): the boxes
' (user, bulletin board, relay) of a device and its box configuration.
Namespace DRADEVIO.bt.psa.v2.DataObject.Device.Box

    <Serializable()>
    Public Class CDeviceBox
        Public Property UserBoxList As CUserBoxList = New CUserBoxList
        Public Property BulletinBoardBoxList As CBoxList = New CBoxList
        Public Property RelayBoxList As CBoxList = New CBoxList
        Public Property BoxConfigurationInfo As CBoxConfigurationInfo = New CBoxConfigurationInfo

        Public Function Copy() As CDeviceBox
            Return DRADEVIO.Stubs.DeepCopy(Me)
        End Function
    End Class

    <Serializable()>
    Public Class CBoxList
        Inherits List(Of CBoxInfo)
    End Class

    <Serializable()>
    Public Class CUserBoxList
        Inherits CBoxList
    End Class

    <Serializable()>
    Public Class CBoxInfo
        Public Property BoxID As String = ""
        Public Property ComInf As CBoxComInf = New CBoxComInf
        Public Property CreateInf As CBoxCreateInf = New CBoxCreateInf
    End Class

    <Serializable()>
    Public Class CBoxComInf
        Public Property BoxName As String = ""
        Public Property BoxAttribute As CBoxAttribute = New CBoxAttribute
    End Class

    <Serializable()>
    Public Class CBoxAttribute
        Public Property Attribute As String = ""
    End Class

    <Serializable()>
    Public Class CBoxCreateInf
        Public Property UserName As String = ""
    End Class

    <Serializable()>
    Public Class CBoxConfigurationInfo
        Public Property BoxConfiguration As CBoxConfiguration = New CBoxConfiguration
    End Class

    <Serializable()>
    Public Class CBoxConfiguration
        Public Property User As CBoxLimit = New CBoxLimit
    End Class

    ' How many boxes of one kind the device can hold.
    <Serializable()>
    Public Class CBoxLimit
        Public Property MaxNumberOfBox As Integer = 1000
    End Class
End Namespace
