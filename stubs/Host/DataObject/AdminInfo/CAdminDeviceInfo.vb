' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.AdminInfo): a
' device's status values and its counters (total, per function, per mode and per paper size).
Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminInfo

    <Serializable()>
    Public Class CAdminDeviceInfo
        Public Property CounterInfo As Counter.CCounterInfo = New Counter.CCounterInfo
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminInfo.Status

    Public Class CPrinterStatus
        Public Enum EDevicePrinterStatus
            UNKNOWN
            READY
            PRINTING
            PRINTING_ERROR
            ERROR_OTHER
            UNSUPPORTED_ERROR
            TRYCOMM
            SLEEP
        End Enum
    End Class

    Public Class CScannerStatus
        Public Enum EDeviceScannerStatus
            UNKNOWN
            READY
            SCANNING
            SCANNING_ERROR
            ERROR_OTHER
            UNSUPPORTED_ERROR
            TRYCOMM
            SLEEP
        End Enum
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminInfo.Counter

    <Serializable()>
    Public Class CCounterInfo
        Public Property TotalCounterInfoList As CTotalCounterInfoList = New CTotalCounterInfoList
        Public Property CopyCounterInfoList As CCopyCounterInfoList = New CCopyCounterInfoList
        Public Property PrintCounterInfoList As CPrintCounterInfoList = New CPrintCounterInfoList
        Public Property ScanFaxCounterInfoList As CScanFaxCounterInfoList = New CScanFaxCounterInfoList
        Public Property DetailCounterInfo As CDetailCounterInfo = New CDetailCounterInfo
    End Class

    <Serializable()>
    Public Class CDetailCounterInfo
        Public Property ModeCounterInfoList As Parameter.CModeCounterInfoList = New Parameter.CModeCounterInfoList
        Public Property BySizeCounterInfoList As Parameter.CBySizeCounterInfoList = New Parameter.CBySizeCounterInfoList
    End Class

    ' One counter: its kind (an enum member name) and its count.
    <Serializable()>
    Public Class CCounterInfoItem
        Public Property CounterType As String = ""
        Public Property Count As Long
    End Class

    ' Counters of the kinds named by TType; GetByType gives -1 for a kind the device does not count.
    <Serializable()>
    Public Class CCounterInfoList(Of TType)
        Inherits List(Of CCounterInfoItem)

        Public Function GetByType(ByVal counterType As TType) As Long
            For Each c As CCounterInfoItem In Me
                If c.CounterType = counterType.ToString() Then Return c.Count
            Next
            Return -1
        End Function
    End Class

    <Serializable()>
    Public Class CTotalCounterInfoList
        Inherits CCounterInfoList(Of CTotalCounterInfoList.ETotalCounterType2)

        ' A device counts all of its totals: they start at 0.
        Public Sub New()
            For Each t As ETotalCounterType2 In [Enum].GetValues(GetType(ETotalCounterType2))
                Add(New CCounterInfoItem With {.CounterType = t.ToString()})
            Next
        End Sub
        Public Enum ETotalCounterType2
            Total
            DuplexTotal
            SimplexTotal
            FullColor
            GoLiloT
        End Enum
    End Class

    <Serializable()>
    Public Class CCopyCounterInfoList
        Inherits CCounterInfoList(Of CCopyCounterInfoList.ETotalCopyCounterType)
        Public Enum ETotalCopyCounterType
            Total
            FullColor
            Bw
        End Enum
    End Class

    <Serializable()>
    Public Class CPrintCounterInfoList
        Inherits CCounterInfoList(Of CPrintCounterInfoList.ETotalPrintCounterType)
        Public Enum ETotalPrintCounterType
            Total
            FullColor
            Bw
        End Enum
    End Class

    <Serializable()>
    Public Class CScanFaxCounterInfoList
        Inherits CCounterInfoList(Of CScanFaxCounterInfoList.ETotalScanFaxCounterType)
        Public Enum ETotalScanFaxCounterType
            Total
            Scan
            Fax
        End Enum
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminInfo.Counter.Parameter

    <Serializable()>
    Public Class CModeCounterInfoList
        Inherits List(Of CCounterInfoItem)
    End Class

    <Serializable()>
    Public Class CBySizeCounterInfo
        Public Property SizeCode As String = ""
        Public Property PaperType As String = ""
        Public Property Count As Long
    End Class

    <Serializable()>
    Public Class CBySizeCounterInfoList
        Inherits List(Of CBySizeCounterInfo)
    End Class
End Namespace
