' Keeps the administrator's name, internal telephone and address as three CDefineItem values under
' the device's permanent settings. The constructor fills every field. Copy builds a new object
' from the same items, and Equals compares them pairwise.
Option Explicit On

Imports System
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.DevicePermanentSetting
    Public Class CAdmin
        'Name
        Private myName As CDefineItem
        Public Property Name() As CDefineItem
            Set(value As CDefineItem)
                myName = value
            End Set
            Get
                Return myName
            End Get
        End Property

        'InternalTelephone
        Private myInternalTelephone As CDefineItem
        Public Property InternalTelephone() As CDefineItem
            Set(value As CDefineItem)
                myInternalTelephone = value
            End Set
            Get
                Return myInternalTelephone
            End Get
        End Property

        'Address
        Private myAddress As CDefineItem
        Public Property Address() As CDefineItem
            Set(value As CDefineItem)
                myAddress = value
            End Set
            Get
                Return myAddress
            End Get
        End Property

        ''' <summary>
        ''' All three items start non-Nothing so that Copy and Equals can call into them; setting a
        ''' property to Nothing would make those calls throw.
        ''' </summary>
        Public Sub New()
            myName = New CDefineItem
            myInternalTelephone = New CDefineItem
            myAddress = New CDefineItem
        End Sub

        ''' <summary>
        ''' Name, InternalTelephone and Address are assigned as they are, with no Copy call on them.
        ''' </summary>
        Public Function Copy() As CAdmin
            Dim dstInfo As CAdmin = New CAdmin
            With dstInfo
                .Name = Me.Name
                .InternalTelephone = Me.InternalTelephone
                .Address = Me.Address
            End With

            Return dstInfo
        End Function

        ''' <summary>
        ''' Checks Name, then InternalTelephone, then Address, and returns False at the first item
        ''' whose Equals fails. A Nothing argument throws on the first property read.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CAdmin) As Boolean
            With objInfo
                If Not Me.Name.Equals(.Name) Then : Return False : End If
                If Not Me.InternalTelephone.Equals(.InternalTelephone) Then : Return False : End If
                If Not Me.Address.Equals(.Address) Then : Return False : End If
            End With

            Return True
        End Function

    End Class
End Namespace
