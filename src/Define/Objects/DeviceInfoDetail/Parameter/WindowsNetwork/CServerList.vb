' Describes WINS servers for the Windows network settings. CServer groups an index, a priority and
' an IP address item, and CServerList pairs an ArraySize item with one CServer. Both classes fill
' every field in their constructors, and their Copy and Equals methods walk the same fields in a
' fixed order. CServerList.Copy and CServerList.Equals delegate to the CServer methods, so the
' list picks up any change to CServer's fields through those calls.
Option Explicit On

Imports System

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter


Namespace Define.Objects.DeviceInfoDetail.Parameter.WindowsNetwork

    'WindowsNetwork[WINS] server object
    Public Class CServer
        Private myIndex As CDefineItem
        Public Property Index() As CDefineItem
            Set(value As CDefineItem)
                myIndex = value
            End Set
            Get
                Return myIndex
            End Get
        End Property
        Private myPriority As CDefineItem
        Public Property Priority() As CDefineItem
            Set(value As CDefineItem)
                myPriority = value
            End Set
            Get
                Return myPriority
            End Get
        End Property
        Private myIpAddress As CDefineItem
        Public Property IpAddress() As CDefineItem
            Set(value As CDefineItem)
                myIpAddress = value
            End Set
            Get
                Return myIpAddress
            End Get
        End Property

        ''' <summary>
        ''' All three items start non-Nothing; Copy and Equals call into them without checking.
        ''' </summary>
        Public Sub New()
            myIndex = New CDefineItem
            myPriority = New CDefineItem
            myIpAddress = New CDefineItem
        End Sub

        ''' <summary>
        ''' Index, Priority and IpAddress are assigned to the new server as they are, with no Copy
        ''' call on them.
        ''' </summary>
        Public Function Copy() As CServer
            Dim dstInfo As CServer = New CServer
            With dstInfo
                .Index = Me.Index
                .Priority = Me.Priority
                .IpAddress = Me.IpAddress
            End With
            Return dstInfo
        End Function

        ''' <summary>
        ''' Returns False at the first of Index, Priority or IpAddress whose item Equals fails, and
        ''' returns True only when all three match.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CServer) As Boolean
            With objInfo
                If Not Me.Index.Equals(.Index) Then : Return False : End If
                If Not Me.Priority.Equals(.Priority) Then : Return False : End If
                If Not Me.IpAddress.Equals(.IpAddress) Then : Return False : End If
            End With

            Return True
        End Function

    End Class

    'WindowsNetwork[WINS] serverlist object
    Public Class CServerList
        Private myArraySize As CDefineItem
        Public Property ArraySize() As CDefineItem
            Set(value As CDefineItem)
                myArraySize = value
            End Set
            Get
                Return myArraySize
            End Get
        End Property
        ''' <summary>
        ''' Holds a single CServer object, and nothing in this class ties ArraySize to a number of
        ''' servers.
        ''' </summary>
        Private myServer As CServer
        Public Property Server() As CServer
            Set(value As CServer)
                myServer = value
            End Set
            Get
                Return myServer
            End Get
        End Property

        ''' <summary>
        ''' Both fields start non-Nothing, which Copy and Equals rely on when they call into them.
        ''' </summary>
        Public Sub New()
            myArraySize = New CDefineItem
            myServer = New CServer
        End Sub

        ''' <summary>
        ''' ArraySize is assigned as it is, while Server goes through CServer.Copy. The result
        ''' therefore gets its own CServer object, and that object holds the same three items.
        ''' </summary>
        Public Function Copy() As CServerList
            Dim dstInfo As CServerList = New CServerList
            With dstInfo
                .ArraySize = Me.ArraySize
                .Server = Me.Server.Copy()

            End With
            Return dstInfo
        End Function

        ''' <summary>
        ''' ArraySize is checked before Server, and the server part is decided by CServer.Equals. A
        ''' Nothing argument throws on the first property read.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CServerList) As Boolean
            With objInfo
                If Not Me.ArraySize.Equals(.ArraySize) Then : Return False : End If
                If Not Me.Server.Equals(.Server) Then : Return False : End If
            End With

            Return True
        End Function
    End Class

End Namespace
