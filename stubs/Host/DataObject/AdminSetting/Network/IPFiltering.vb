' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network):
' IP filtering (admitted and rejected address ranges).
Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
    <Serializable()> Public Class CIPFiltering
        Public Property Admission As New Parameter.CAdmission
        Public Property Rejection As New Parameter.CRejection

        ''' <summary>A deep copy (used for IP filtering templates).</summary>
        Public Function Copy() As CIPFiltering
            Return DRADEVIO.Stubs.DeepCopy(Me)
        End Function
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.Parameter
    ''' <summary>An IP filter: on/off and its address ranges.</summary>
    <Serializable()> Public MustInherit Class CFilteringSetting : Inherits CEnableSetting
        Public Property AddressRangeList As New CFilteringAddressRangeList

        Public Function GetItemByIndex(ByVal index As String) As CFilteringAddressRange
            Return AddressRangeList.Find(Function(r) r.Index = index)
        End Function
    End Class

    <Serializable()> Public Class CAdmission : Inherits CFilteringSetting
    End Class

    <Serializable()> Public Class CRejection : Inherits CFilteringSetting
    End Class

    <Serializable()> Public Class CFilteringAddressRange
        Public Property Index As String = ""
        Public Property StartAddress As String = ""
        Public Property EndAddress As String = ""
    End Class

    <Serializable()> Public Class CFilteringAddressRangeList : Inherits List(Of CFilteringAddressRange)
    End Class
End Namespace
