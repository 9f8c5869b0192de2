' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter):
' where an address entry sends to (send mode and its destination) and how the sender is notified.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter

    <Serializable()>
    Public Class CSendConfiguration
        Inherits CAddressData(Of CSendConfiguration)
        Public Property SendGroup As String = ""
        Public Property NotificationMode As CNotificationMode = New CNotificationMode
        Public Property EmailInfo As CEmailInfo = New CEmailInfo
        Public Property AddressInfo As CAddressInfo = New CAddressInfo
    End Class

    ' The destination: SendMode ("None", "Email", "Ftp", "Smb", "Fax", "Ifax", "Box", "Abbr", "GroupAbbr" ...)
    ' says which of the modes below is used.
    <Serializable()>
    Public Class CAddressInfo
        Inherits CAddressData(Of CAddressInfo)
        Public Property SendMode As String = "None"
        Public Property EmailMode As CEmailMode = New CEmailMode
        Public Property FtpServerMode As CFtpServerMode = New CFtpServerMode
        Public Property SmbMode As CSmbMode = New CSmbMode
        Public Property BoxMode As CBoxMode = New CBoxMode
        Public Property FaxMode As CFaxMode = New CFaxMode
        Public Property IfaxMode As CIfaxMode = New CIfaxMode
        Public Property AbbrNo As String = ""
        Public Property GroupAbbrNo As String = ""

        Public ReadOnly Property DispAbbrNo As String
            Get
                Return AddressUtil.DispNo(AbbrNo, 4)
            End Get
        End Property

        Public ReadOnly Property DispGroupAbbrNo As String
            Get
                Return AddressUtil.DispNo(GroupAbbrNo, 3)
            End Get
        End Property

        Public Sub SetDefault()
            AddressUtil.CopyValues(New CAddressInfo, Me)
        End Sub

        Public Function WhatIsMySendMode() As CEnumDefine.SendModeType
            Return AddressUtil.ByName(SendMode, CEnumDefine.SendModeType.None)
        End Function
    End Class

    <Serializable()>
    Public Class CNotificationMode
        Inherits CAddressData(Of CNotificationMode)
        Public Property Notification As String = ""
        Public Property EmailMode As CEmailMode = New CEmailMode
        Public Property IsNotification As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Notification)
            End Get
            Set(ByVal value As Boolean)
                Notification = AddressUtil.OnText(value)
            End Set
        End Property
    End Class

    <Serializable()>
    Public Class CEmailMode
        Inherits CAddressData(Of CEmailMode)
        Public Property ToInfo As String = ""
    End Class

    <Serializable()>
    Public Class CEmailInfo
        Inherits CAddressData(Of CEmailInfo)
        Public Property SubjectNo As String = "0"
        Public Property ContentsNo As String = "0"
    End Class

    <Serializable()>
    Public Class CFtpServerMode
        Inherits CAddressData(Of CFtpServerMode)
        Public Property Address As String = ""
        Public Property Folder As String = ""
        Public Property PortNo As String = "21"
        Public Property Anonymous As String = "false"
        Public Property User As String = ""
        Public Property Password As String = ""
        Public Property Proxy As String = "false"
        Public Property Passive As String = "false"
    End Class

    <Serializable()>
    Public Class CSmbMode
        Inherits CAddressData(Of CSmbMode)
        Public Property Host As String = ""
        Public Property User As String = ""
        Public Property Password As String = ""
        Public Property Folder As String = ""
    End Class

    <Serializable()>
    Public Class CBoxMode
        Inherits CAddressData(Of CBoxMode)
        Public Property Name As String = ""
        Public Property BoxID As String = ""
    End Class

    <Serializable()>
    Public Class CFaxMode
        Inherits CAddressData(Of CFaxMode)
        Public Property PhoneNumber As String = ""
    End Class

    <Serializable()>
    Public Class CIfaxMode
        Inherits CAddressData(Of CIfaxMode)
        Public Property ToInfo As String = ""
    End Class

    ' Numbers of the speed dials in a group.
    <Serializable()>
    Public Class CAbbrNoList
        Inherits List(Of String)
    End Class
End Namespace
