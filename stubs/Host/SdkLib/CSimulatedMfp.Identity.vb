' Stand-in for the printer's identity that the host reads when it registers a device (model name, MAC address,
' firmware version, sysObjectID): the simulated MFP keeps it in <device folder>/identity.txt, one "Name=value"
' line each; a device without the file, or a name missing from it, has the defaults below.
Imports System.IO
Imports System.Net

Namespace DRADEVIO.bt.psa.v2.SdkLib

    Partial Public Class CSimulatedMfp
        Public ReadOnly Property ModelName As String
            Get
                Return Identity("ModelName", "Simulated MFP 20")
            End Get
        End Property

        ''' <summary>By default a locally administered address made of the device's loopback address.</summary>
        Public ReadOnly Property MacAddress As String
            Get
                Dim ip As IPAddress = Nothing
                If Not IPAddress.TryParse(HostAddress, ip) Then ip = IPAddress.Loopback
                Return Identity("MacAddress", "02-00-" & BitConverter.ToString(ip.GetAddressBytes(), 0, 4))
            End Get
        End Property

        Public ReadOnly Property FirmwareVersion As String
            Get
                Return Identity("FirmwareVersion", "1.00.00")
            End Get
        End Property

        ''' <summary>By default under the enterprise number set aside for documentation (RFC 5612).</summary>
        Public ReadOnly Property SysObjectId As String
            Get
                Return Identity("SysObjectId", "1.3.6.1.4.1.32473.1.20")
            End Get
        End Property

        Private Function Identity(ByVal name As String, ByVal defaultValue As String) As String
            Dim file As String = Path.Combine(Folder, "identity.txt")
            If Not System.IO.File.Exists(file) Then Return defaultValue
            Dim pair As String() = System.IO.File.ReadAllLines(file).Select(Function(l) l.Split({"="c}, 2)).FirstOrDefault(Function(p) p.Length = 2 AndAlso p(0).Trim() = name)
            Return If(pair Is Nothing, defaultValue, pair(1).Trim())
        End Function
    End Class
End Namespace
