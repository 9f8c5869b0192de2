' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network):
' Windows network (SMB) settings: host and work group, SMB scan and print, WINS.
Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
    <Serializable()> Public Class CWindowsNetwork
        Public Property WorkGroup As String = ""
        Public Property Host As String = ""
        Public Property Comment As String = ""
        Public Property ScanFunction As New Parameter.CSmbScanFunction
        Public Property PrintFunction As New Parameter.CSmbPrintFunction
        Public Property Wins As New Parameter.CWins
    End Class

    ''' <summary>An SMB print service name. The plug-in names it both here and under Parameter.</summary>
    <Serializable()> Public Class CSmbPrinter
        Public Property Index As String = ""
        Public Property Name As String = ""
    End Class

    ''' <summary>A WINS server. The plug-in names it both here and under Parameter.</summary>
    <Serializable()> Public Class CWinsServer
        Public Property Index As String = ""
        Public Property Priority As String = ""
        Public Property IpAddress As String = ""
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.Parameter
    <Serializable()> Public Class CSmbScanFunction : Inherits CEnableSetting
        Public Property NtlmSetting As String = ""
        Public Property NtlmUserAuthentication As String = ""
        Public Property IsNtlmUserAuthentication As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(NtlmUserAuthentication)
            End Get
            Set(value As Boolean)
                NtlmUserAuthentication = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
    End Class

    <Serializable()> Public Class CSmbPrintFunction : Inherits CEnableSetting
        Public Property SmbPrinterList As New CSmbPrinterList
    End Class

    <Serializable()> Public Class CSmbPrinter : Inherits Network.CSmbPrinter
    End Class

    <Serializable()> Public Class CSmbPrinterList : Inherits List(Of CSmbPrinter)
    End Class

    <Serializable()> Public Class CWins : Inherits CEnableSetting
        Public Property AutoObtainSetting As String = ""
        Public Property WinsServerList As New CWinsServerList
        Public Property IsAutoObtainSetting As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(AutoObtainSetting)
            End Get
            Set(value As Boolean)
                AutoObtainSetting = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
    End Class

    <Serializable()> Public Class CWinsServer : Inherits Network.CWinsServer
    End Class

    <Serializable()> Public Class CWinsServerList : Inherits List(Of CWinsServer)
        ''' <summary>
        ''' The server with this priority ("Primary" or "Secondary"). Servers whose priority was
        ''' never set (a new local file gives only indexes) count as primary, then secondary, in
        ''' list order.
        ''' </summary>
        Public Function GetItemByPriority(ByVal priority As String) As CWinsServer
            Dim found = Find(Function(s) s.Priority = priority)
            If found Is Nothing AndAlso TrueForAll(Function(s) s.Priority = "") Then
                Dim pos = If(priority = "Primary", 0, If(priority = "Secondary", 1, -1))
                If pos >= 0 AndAlso pos < Count Then found = Item(pos)
            End If
            Return found
        End Function
    End Class
End Namespace
