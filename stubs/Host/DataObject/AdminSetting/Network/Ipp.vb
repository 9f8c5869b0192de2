' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network):
' IPP settings (operations, printer URIs, authentication).
Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
    <Serializable()> Public Class CIpp : Inherits CEnableSetting
        Public Property AcceptingJob As String = ""
        Public Property PrinterName As String = ""
        Public Property Location As String = ""
        Public Property Info As String = ""
        Public Property OperationList As New Parameter.COperationList
        Public Property PrinterUriList As New Parameter.CPrinterUriList
        Public Property IppAuthentication As New Parameter.CIppAuthentication
        Public Property IsAcceptingJob As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(AcceptingJob)
            End Get
            Set(value As Boolean)
                AcceptingJob = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.Parameter
    <Serializable()> Public Class COperation : Inherits CEnableSetting
        Public Property Index As String = ""
        Public Property Type As String = ""
    End Class

    <Serializable()> Public Class COperationList : Inherits List(Of COperation)
        Public Function GetItemByType(ByVal type As String) As COperation
            Return Find(Function(o) o.Type = type)
        End Function
    End Class

    <Serializable()> Public Class CPrinterUri
        Public Property Index As String = ""
        Public Property Uri As String = ""
    End Class

    <Serializable()> Public Class CPrinterUriList : Inherits List(Of CPrinterUri)
        Public Function GetItemByIndex(ByVal index As String) As CPrinterUri
            Return Find(Function(u) u.Index = index)
        End Function
    End Class

    <Serializable()> Public Class CIppAuthentication : Inherits CEnableSetting
        Public Property AuthenticationType As String = ""
        Public Property UserName As String = ""
        Public Property Password As String = ""
        Public Property IsPasswordEnable As Boolean
        Public Property Realm As String = ""
    End Class
End Namespace
