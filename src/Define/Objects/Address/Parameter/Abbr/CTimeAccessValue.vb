' Pairs an Hour item with a Minute item, both CDefineItem; Copy builds a new CTimeAccessValue from
' them and Equals compares Hour before Minute. CTimer copies and compares its TimeAccessValue
' through these two methods.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.Abbr
    ''' <summary>
    ''' CTimeAccessValue Define
    ''' </summary>
    Public Class CTimeAccessValue

#Region "Declaration and Definition"

        ''' <summary>
        ''' Created with the object, so Hour and Minute are never Nothing unless a setter stores
        ''' Nothing.
        ''' </summary>
        Private myHour As CDefineItem = New CDefineItem
        Public Property Hour() As CDefineItem
            Get
                Return myHour
            End Get
            Set(ByVal value As CDefineItem)
                myHour = value
            End Set
        End Property

        Private myMinute As CDefineItem = New CDefineItem
        Public Property Minute() As CDefineItem
            Get
                Return myMinute
            End Get
            Set(ByVal value As CDefineItem)
                myMinute = value
            End Set
        End Property

#End Region

#Region "Copy"

        ''' <summary>
        ''' Copy object CTimeAccessValue
        ''' </summary>
        ''' <returns>New object CTimeAccessValue</returns>
        Public Function Copy() As CTimeAccessValue
            ' Define new CTimeAccessValue
            Dim objDes As CTimeAccessValue = New CTimeAccessValue
            ' Copy property
            With objDes
                ' Both items are assigned directly without a Copy call, overwriting the new
                ' object's initial items.
                .Hour = Me.Hour
                .Minute = Me.Minute
            End With
            ' Return CTimeAccessValue
            Return objDes
        End Function

#End Region

#Region "Compare"

        ''' <summary>
        ''' Compare CTimeAccessValue
        ''' </summary>
        ''' <param name="objInfo">Another object CTimeAccessValue</param>
        ''' <returns>True: when equals/False: when others</returns>
        Public Function Equals(ByVal objInfo As CTimeAccessValue) As Boolean

            ' No guard for Nothing; a Nothing argument fails with NullReferenceException when its
            ' Hour is read.
            Dim objSrc As CTimeAccessValue = objInfo

            ' If Hour differs, Minute is not compared; with equal Hour items the result depends
            ' only on Minute.
            If Not Me.Hour.Equals(objSrc.Hour) Then Return False
            If Not Me.Minute.Equals(objSrc.Minute) Then Return False

            Return True
        End Function

#End Region

    End Class ' ClassEnd
End Namespace
