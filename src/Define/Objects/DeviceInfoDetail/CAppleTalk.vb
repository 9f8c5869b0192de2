' Groups the Enable and PrinterName definition items with a CZone, and offers Copy and an Equals
' that checks all three in turn. Copy treats the members differently: the two items stay shared,
' while the zone gets an object of its own.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.AppleTalk

Namespace Define.Objects.DeviceInfoDetail
Public Class CAppleTalk
    Private myEnable As New CDefineItem
    Private myPrinterName As New CDefineItem
    Private myZone As New CZone

    Public Property Enable() As CDefineItem
        Set(ByVal aryValue As CDefineItem)
            myEnable = aryValue
        End Set
        Get
            Return myEnable
        End Get
    End Property

    Public Property PrinterName() As CDefineItem
        Set(ByVal aryValue As CDefineItem)
            myPrinterName = aryValue
        End Set
        Get
            Return myPrinterName
        End Get
    End Property

    Public Property Zone() As CZone
        Set(ByVal aryValue As CZone)
            myZone = aryValue
        End Set
        Get
            Return myZone
        End Get
    End Property

    Public Function Copy() As CAppleTalk
        Dim objInstance As New CAppleTalk
        With objInstance
            ' Enable and PrinterName are assigned by reference, so the copy and the original edit
            ' the same CDefineItem objects.
            .Enable = Me.Enable
            .PrinterName = Me.PrinterName
            ' Zone is duplicated through CZone.Copy, so the new instance holds a separate CZone.
            .Zone = Me.Zone.Copy
        End With

        Return objInstance
    End Function

    ''' <summary>
    ''' Returns False at the first member that differs, in the order Enable, PrinterName, Zone; a
    ''' Nothing argument throws at the Enable access.
    ''' </summary>
    Public Function Equals(ByVal objInfo As CAppleTalk) As Boolean
        With objInfo
            If Not Me.Enable.Equals(.Enable) Then
                Return False
            End If
            If Not Me.PrinterName.Equals(.PrinterName) Then
                Return False
            End If
            If Not Me.Zone.Equals(.Zone) Then
                Return False
            End If
        End With
        Return True
    End Function
End Class
End Namespace
