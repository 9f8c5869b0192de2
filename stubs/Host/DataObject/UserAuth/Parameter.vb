' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.Parameter):
' the parts of the authentication settings, of a user's and a track's settings, and their counters.
' Settings are text as the device gives them; the Is... properties read and write the On/Off ones.
Imports DRADEVIO.Stubs

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.Parameter

    <Serializable()>
    Public MustInherit Class CDataPart
        Public Function Copy() As Object
            Return DeepCopy(Me)
        End Function

        Public Overloads Function Equals(ByVal other As CDataPart) As Boolean
            Return SameData(Me, other)
        End Function
    End Class

    <Serializable()>
    Public Class CCommonMode
        Inherits CDataPart
        Public Property LimitAction As String = ""
        Public Property NoAuthPrintOn As String = "false"
        Public Property NoAuthPullScanOn As String = "false"

        Public Property IsNoAuthPrintOn As Boolean
            Get
                Return IsOn(NoAuthPrintOn)
            End Get
            Set(ByVal value As Boolean)
                NoAuthPrintOn = OnText(value)
            End Set
        End Property

        Public Property IsNoAuthPullScanOn As Boolean
            Get
                Return IsOn(NoAuthPullScanOn)
            End Get
            Set(ByVal value As Boolean)
                NoAuthPullScanOn = OnText(value)
            End Set
        End Property
    End Class

    <Serializable()>
    Public Class CAuthMode
        Inherits CDataPart
        Public Property AuthType As String = "None"
        Public Property ListOn As String = "false"
        Public Property AssignedAuthUser As String = "0"
        Public Property PublicUser As String = "false"
        Public Property BoxAdmin As String = "false"
        Public Property ServerSetting As CServerSetting = New CServerSetting

        Public Property IsListOn As Boolean
            Get
                Return IsOn(ListOn)
            End Get
            Set(ByVal value As Boolean)
                ListOn = OnText(value)
            End Set
        End Property

        Public Property IsPublicUser As Boolean
            Get
                Return IsOn(PublicUser)
            End Get
            Set(ByVal value As Boolean)
                PublicUser = OnText(value)
            End Set
        End Property

        Public ReadOnly Property IsAuthTypeServer As Boolean
            Get
                Return AuthType = "Server"
            End Get
        End Property
    End Class

    <Serializable()>
    Public Class CTrackMode
        Inherits CDataPart
        Public Property TrackType As String = "None"

        Public ReadOnly Property IsWithUserAuthentication As Boolean
            Get
                Return TrackType = "OnWithUserAuthentication"
            End Get
        End Property
    End Class

    <Serializable()>
    Public Class CServerSetting
        Inherits CDataPart
        Public Property ServerType As String = ""
        Public Property ActiveDirectoryDomain As String = ""
        ' Index (in ActiveDirectoryDomainInfoList) of the default domain.
        Public Property DefaultActiveDirectoryDomain As String = ""
        Public Property ActiveDirectoryDomainInfoList As CActiveDirectoryDomainInfoList = New CActiveDirectoryDomainInfoList
        Public Property NtlmDomain As String = ""
        Public Property NdsTree As String = ""
        Public Property NdsContext As String = ""
        Public Property AuthenticationWithPassword As String = "false"
        Public Property FunctionLimit As CFunctionLimit = New CFunctionLimit

        ' The name of the default domain, "" when it is not in the list.
        Public Function DefaultActiveDirectoryDomainInfo() As String
            For Each d As CActiveDirectoryDomainInfo In ActiveDirectoryDomainInfoList
                If d.Index = DefaultActiveDirectoryDomain Then Return d.ActiveDirectoryDomain
            Next
            Return ""
        End Function
    End Class

    <Serializable()>
    Public Class CActiveDirectoryDomainInfo
        Inherits CDataPart
        Public Property Index As String = ""
        Public Property Entry As String = ""
        Public Property ActiveDirectoryDomain As String = ""
    End Class

    <Serializable()>
    Public Class CActiveDirectoryDomainInfoList
        Inherits List(Of CActiveDirectoryDomainInfo)

        Public Function Copy() As CActiveDirectoryDomainInfoList
            Return DeepCopy(Me)
        End Function

        Public Overloads Function Equals(ByVal other As CActiveDirectoryDomainInfoList) As Boolean
            Return SameData(Me, other)
        End Function
    End Class

    ' Which functions a user (or a server-authenticated user) may use.
    <Serializable()>
    Public Class CFunctionLimit
        Inherits CDataPart
        Public Property EnablePrint As String = "true"
        Public Property EnableScan As String = "true"
        Public Property EnablePrintSend As String = "true"
        Public Property EnableCopy As String = "true"
        Public Property EnableFaxSend As String = "true"
        Public Property EnableBox As String = "true"

        Public Property IsEnablePrint As Boolean
            Get
                Return IsOn(EnablePrint)
            End Get
            Set(ByVal value As Boolean)
                EnablePrint = OnText(value)
            End Set
        End Property

        Public Property IsEnableScan As Boolean
            Get
                Return IsOn(EnableScan)
            End Get
            Set(ByVal value As Boolean)
                EnableScan = OnText(value)
            End Set
        End Property

        Public Property IsEnablePrintSend As Boolean
            Get
                Return IsOn(EnablePrintSend)
            End Get
            Set(ByVal value As Boolean)
                EnablePrintSend = OnText(value)
            End Set
        End Property

        Public Property IsEnableCopy As Boolean
            Get
                Return IsOn(EnableCopy)
            End Get
            Set(ByVal value As Boolean)
                EnableCopy = OnText(value)
            End Set
        End Property

        Public Property IsEnableFaxSend As Boolean
            Get
                Return IsOn(EnableFaxSend)
            End Get
            Set(ByVal value As Boolean)
                EnableFaxSend = OnText(value)
            End Set
        End Property

        Public Property IsEnableBox As Boolean
            Get
                Return IsOn(EnableBox)
            End Get
            Set(ByVal value As Boolean)
                EnableBox = OnText(value)
            End Set
        End Property
    End Class

    ' A counter limit: whether it is on and its value.
    <Serializable()>
    Public Class CTotalPrint
        Inherits CDataPart
        Public Property LimitOn As String = "false"
        Public Property Limit As String = "0"

        Public Property IsLimitOn As Boolean
            Get
                Return IsOn(LimitOn)
            End Get
            Set(ByVal value As Boolean)
                LimitOn = OnText(value)
            End Set
        End Property

        Public ReadOnly Property LimitValue As Integer
            Get
                Dim n As Integer = 0
                Integer.TryParse(Limit, n)
                Return n
            End Get
        End Property
    End Class

    ' A print limit that also says whether printing is allowed at all.
    <Serializable()>
    Public Class CColorPrint
        Inherits CTotalPrint
        Public Property Print As String = "true"

        Public Property IsPrint As Boolean
            Get
                Return IsOn(Print)
            End Get
            Set(ByVal value As Boolean)
                Print = OnText(value)
            End Set
        End Property
    End Class

    <Serializable()>
    Public Class CBwPrint
        Inherits CColorPrint
    End Class

    ' A send limit that also says whether sending is allowed at all.
    <Serializable()>
    Public Class CTrackColorSend
        Inherits CTotalPrint
        Public Property Send As String = "true"

        Public Property IsSend As Boolean
            Get
                Return IsOn(Send)
            End Get
            Set(ByVal value As Boolean)
                Send = OnText(value)
            End Set
        End Property
    End Class

    <Serializable()>
    Public Class CTrackBwSend
        Inherits CTrackColorSend
    End Class

    <Serializable()>
    Public Class CAuthUserSetting
        Inherits CDataPart
        Public Property AuthNo As String = ""
        Public Property UserType As String = ""
        Public Property Address As String = ""
        Public Property UserName As String = ""
        Public Property Password As String = ""
        Public Property TrackID As String = ""
        Public Property TrackName As String = ""
        Public Property FunctionLimit As CFunctionLimit = New CFunctionLimit
        Public Property TotalPrint As CTotalPrint = New CTotalPrint
        Public Property BwPrint As CBwPrint = New CBwPrint
        Public Property ColorPrint As CColorPrint = New CColorPrint
        Public Property BwSend As CTrackBwSend = New CTrackBwSend
        Public Property ColorSend As CTrackColorSend = New CTrackColorSend
    End Class

    <Serializable()>
    Public Class CTrackSetting
        Inherits CDataPart
        Public Property TrackID As String = ""
        Public Property TrackName As String = ""
        Public Property TrackInfo As String = ""
        Public Property TrackPassword As String = ""
        Public Property TotalPrint As CTotalPrint = New CTotalPrint
        Public Property BwPrint As CBwPrint = New CBwPrint
        Public Property ColorPrint As CColorPrint = New CColorPrint
        Public Property BwSend As CTrackBwSend = New CTrackBwSend
        Public Property ColorSend As CTrackColorSend = New CTrackColorSend
    End Class

    ' One counter value of a kind (CounterType, or SizeCode for the size counters).
    <Serializable()>
    Public Class CCounter
        Public Property CounterType As String = ""
        Public Property SizeCode As String = ""
        Public Property Count As String = "0"
    End Class

    <Serializable()>
    Public Class CCounterList
        Inherits List(Of CCounter)

        ' The count of the given kind, "0" when the device gave none.
        Public Function GetCounterValue(ByVal counterType As String) As String
            For Each c As CCounter In Me
                If c.CounterType = counterType Then Return c.Count
            Next
            Return "0"
        End Function
    End Class

    ' The counters of a user (AuthCounter) or of a track (TrackCounter).
    <Serializable()>
    Public Class CCounterSet
        Inherits CDataPart
        Public Property TotalCounterList As CCounterList = New CCounterList
        Public Property CopyCounterList As CCounterList = New CCounterList
        Public Property PrintCounterList As CCounterList = New CCounterList
        Public Property ScanFaxCounterList As CCounterList = New CCounterList
        Public Property TotalSizeCounterList As CCounterList = New CCounterList

        Public ReadOnly Property TotalCounter As String
            Get
                Return TotalCounterList.GetCounterValue("Total")
            End Get
        End Property

        Public ReadOnly Property ColorCounter As String
            Get
                Return TotalCounterList.GetCounterValue("FullColor")
            End Get
        End Property

        Public ReadOnly Property BwCounter As String
            Get
                Return TotalCounterList.GetCounterValue("Bw")
            End Get
        End Property
    End Class

    <Serializable()>
    Public Class CAuthCounter
        Inherits CCounterSet
        Public Property AuthNo As String = ""
        Public Property UserType As String = ""
    End Class

    <Serializable()>
    Public Class CTrackCounter
        Inherits CCounterSet
        Public Property TrackType As String = ""
        Public Property TrackID As String = ""
    End Class
End Namespace
