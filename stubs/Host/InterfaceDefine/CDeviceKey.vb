' Stand-in for the host application's plug-in interface definitions (DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine):
' the device models (by SNMP sysObjectID) a plug-in serves, and the host options a plug-in reads.
Namespace DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine
    Public Class CDeviceKey
        Public Property SysObjectId As String = ""

        Public Sub New(ByVal sysObjectId As String)
            Me.SysObjectId = sysObjectId
        End Sub
    End Class

    Public Class CDeviceKeyCollection
        Inherits List(Of CDeviceKey)
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.AppOption
    Public Class CAppOption
        ''' <summary>Whether a write creates missing user boxes on the device by itself.</summary>
        Public Enum EBoxCreateOption
            NoCreate
            AutoCreate
        End Enum

        Public Property BoxCreateOption As EBoxCreateOption
    End Class
End Namespace
