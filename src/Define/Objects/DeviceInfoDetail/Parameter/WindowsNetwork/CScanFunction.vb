' Holds three CDefineItem settings for a scan function under the Windows network parameters, each
' behind a plain read/write property. The constructor fills every field with a new CDefineItem.
' Copy builds a second object from the same items, and Equals compares the items pairwise.
Option Explicit On

Imports System
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter


Namespace Define.Objects.DeviceInfoDetail.Parameter.WindowsNetwork
    Public Class CScanFunction
        Private myEnable As CDefineItem
        Public Property Enable() As CDefineItem
            Set(value As CDefineItem)
                myEnable = value
            End Set
            Get
                Return myEnable
            End Get
        End Property
        Private myNtlmSetting As CDefineItem
        Public Property NtlmSetting() As CDefineItem
            Set(value As CDefineItem)
                myNtlmSetting = value
            End Set
            Get
                Return myNtlmSetting
            End Get
        End Property
        Private myNtlmUserAuthentication As CDefineItem
        Public Property NtlmUserAuthentication() As CDefineItem
            Set(value As CDefineItem)
                myNtlmUserAuthentication = value
            End Set
            Get
                Return myNtlmUserAuthentication
            End Get
        End Property

        ''' <summary>
        ''' Every field starts non-Nothing so that Copy and Equals can call members on them; a
        ''' property later set to Nothing would make those calls throw.
        ''' </summary>
        Public Sub New()
            myEnable = New CDefineItem
            myNtlmSetting = New CDefineItem
            myNtlmUserAuthentication = New CDefineItem
        End Sub

        ''' <summary>
        ''' The three items are handed to the new object as they are, with no Copy call on them, so
        ''' the fresh items its constructor made are replaced.
        ''' </summary>
        Public Function Copy() As CScanFunction
            Dim dstInfo As CScanFunction = New CScanFunction
            With dstInfo
                .Enable = Me.Enable
                .NtlmSetting = Me.NtlmSetting
                .NtlmUserAuthentication = Me.NtlmUserAuthentication
            End With
            Return dstInfo
        End Function

        ''' <summary>
        ''' Checks Enable, then NtlmSetting, then NtlmUserAuthentication, and returns False at the
        ''' first pair whose own Equals fails. A Nothing argument throws when the With block reads
        ''' its first property.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CScanFunction) As Boolean
            With objInfo
                If Not Me.Enable.Equals(.Enable) Then : Return False : End If
                If Not Me.NtlmSetting.Equals(.NtlmSetting) Then : Return False : End If
                If Not Me.NtlmUserAuthentication.Equals(.NtlmUserAuthentication) Then : Return False : End If
            End With

            Return True
        End Function

    End Class
End Namespace
