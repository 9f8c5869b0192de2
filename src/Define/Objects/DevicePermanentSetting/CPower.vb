' Holds the power settings among the permanent settings: a CLowPower part, a CSleepMode part and a
' SavePowerKey item. The constructor creates all three. Copy and Equals call into the two parts'
' own methods and treat the key item directly.
Option Explicit On

Imports System
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Power


Namespace Define.Objects.DevicePermanentSetting
    Public Class CPower

        'LowPower
        Private myLowPower As CLowPower
        Public Property LowPower() As CLowPower
            Set(value As CLowPower)
                myLowPower = value
            End Set
            Get
                Return myLowPower
            End Get
        End Property

        'SleepMode
        Private mySleepMode As CSleepMode
        Public Property SleepMode() As CSleepMode
            Set(value As CSleepMode)
                mySleepMode = value
            End Set
            Get
                Return mySleepMode
            End Get
        End Property

        'SavePowerKey
        Private mySavePowerKey As CDefineItem
        Public Property SavePowerKey() As CDefineItem
            Set(value As CDefineItem)
                mySavePowerKey = value
            End Set
            Get
                Return mySavePowerKey
            End Get
        End Property

        ''' <summary>
        ''' All three fields start non-Nothing, which Copy and Equals rely on when they call into
        ''' them.
        ''' </summary>
        Public Sub New()
            myLowPower = New CLowPower
            mySleepMode = New CSleepMode
            mySavePowerKey = New CDefineItem
        End Sub

        ''' <summary>
        ''' LowPower and SleepMode are rebuilt through their own Copy methods, so the result gets
        ''' its own objects for those parts.
        ''' </summary>
        Public Function Copy() As CPower
            Dim dstInfo As CPower = New CPower()
            With dstInfo
                .LowPower = Me.LowPower.Copy()
                .SleepMode = Me.SleepMode.Copy()
                ' SavePowerKey is the one field handed over as it is, without a Copy call.
                .SavePowerKey = Me.SavePowerKey
            End With

            Return dstInfo
        End Function

        ''' <summary>
        ''' Checks LowPower, then SleepMode, then SavePowerKey, and stops with False at the first
        ''' mismatch. A Nothing argument throws on the first property read.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CPower) As Boolean
            With objInfo
                If Not Me.LowPower.Equals(.LowPower) Then : Return False : End If
                If Not Me.SleepMode.Equals(.SleepMode) Then : Return False : End If
                If Not Me.SavePowerKey.Equals(.SavePowerKey) Then : Return False : End If
            End With

            Return True
        End Function

    End Class
End Namespace
