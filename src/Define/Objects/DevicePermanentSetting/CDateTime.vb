' Groups a CTime and a CSummerTime into the date and time part of the permanent settings. The
' constructor creates both, and Copy and Equals pass each part on to that part's own Copy and
' Equals.
Option Explicit On

Imports System
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.DateTime


Namespace Define.Objects.DevicePermanentSetting
    Public Class CDateTime
        'Time
        Private myTime As CTime
        Public Property Time() As CTime
            Set(value As CTime)
                myTime = value
            End Set
            Get
                Return myTime
            End Get
        End Property

        'SummerTime
        Private mySummerTime As CSummerTime
        Public Property SummerTime() As CSummerTime
            Set(value As CSummerTime)
                mySummerTime = value
            End Set
            Get
                Return mySummerTime
            End Get
        End Property

        Public Sub New()
            myTime = New CTime
            mySummerTime = New CSummerTime
        End Sub

        ''' <summary>
        ''' Both parts are rebuilt through their own Copy methods, so the result shares neither
        ''' object with the source.
        ''' </summary>
        Public Function Copy() As CDateTime
            Dim dstInfo As CDateTime = New CDateTime
            With dstInfo
                .Time = Me.Time.Copy()
                .SummerTime = Me.SummerTime.Copy()
            End With

            Return dstInfo
        End Function

        ''' <summary>
        ''' Time is compared before SummerTime, and a mismatch in Time returns False without looking
        ''' at SummerTime.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CDateTime) As Boolean
            With objInfo
                If Not Me.Time.Equals(.Time) Then : Return False : End If
                If Not Me.SummerTime.Equals(.SummerTime) Then : Return False : End If
            End With

            Return True
        End Function

    End Class
End Namespace
