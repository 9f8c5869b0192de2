' Holds the WINS part of the Windows network settings: an enable item, an auto-obtain item and a
' CServerList. The constructor fills all three fields. Copy and Equals treat the two items
' directly and pass the server list on to CServerList.Copy and CServerList.Equals, which in turn
' call into CServer.
Option Explicit On

Imports System
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter


Namespace Define.Objects.DeviceInfoDetail.Parameter.WindowsNetwork

    'WindowsNetwork[WINS] object
    Public Class CWins
        Private myEnable As CDefineItem
        Public Property Enable() As CDefineItem
            Set(value As CDefineItem)
                myEnable = value
            End Set
            Get
                Return myEnable
            End Get
        End Property
        Private myAutoObtainSetting As CDefineItem
        Public Property AutoObtainSetting() As CDefineItem
            Set(value As CDefineItem)
                myAutoObtainSetting = value
            End Set
            Get
                Return myAutoObtainSetting
            End Get
        End Property
        Private myServerList As CServerList
        Public Property ServerList() As CServerList
            Set(value As CServerList)
                myServerList = value
            End Set
            Get
                Return myServerList
            End Get
        End Property

        ''' <summary>
        ''' Every field starts non-Nothing, which Copy and Equals rely on.
        ''' </summary>
        Public Sub New()
            myEnable = New CDefineItem
            myAutoObtainSetting = New CDefineItem
            myServerList = New CServerList
        End Sub

        ''' <summary>
        ''' Enable and AutoObtainSetting are assigned as they are, while ServerList is rebuilt by
        ''' CServerList.Copy.
        ''' </summary>
        Public Function Copy() As CWins
            Dim dstInfo As CWins = New CWins
            With dstInfo
                .Enable = Me.Enable
                .AutoObtainSetting = Me.AutoObtainSetting
                .ServerList = Me.ServerList.Copy()
            End With
            Return dstInfo
        End Function

        ''' <summary>
        ''' Comparison stops at the first mismatch in the order Enable, AutoObtainSetting,
        ''' ServerList. A Nothing argument throws on the first property read.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CWins) As Boolean
            With objInfo
                If Not Me.Enable.Equals(.Enable) Then : Return False : End If
                If Not Me.AutoObtainSetting.Equals(.AutoObtainSetting) Then : Return False : End If
                If Not Me.ServerList.Equals(.ServerList) Then : Return False : End If
            End With

            Return True
        End Function

    End Class

End Namespace
