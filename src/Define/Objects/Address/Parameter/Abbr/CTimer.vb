' Combines an Enable item with a nested CTimeAccessValue. Copy assigns Enable directly but copies
' the time through CTimeAccessValue.Copy. Equals compares Enable first and then defers to
' CTimeAccessValue.Equals, which checks Hour and then Minute.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.Abbr
    ''' <summary>
    ''' CTimer Define
    ''' </summary>
    Public Class CTimer

#Region "Declaration and Definition"

        Private myEnable As CDefineItem = New CDefineItem
        Public Property Enable() As CDefineItem
            Get
                Return myEnable
            End Get
            Set(ByVal value As CDefineItem)
                myEnable = value
            End Set
        End Property

        ''' <summary>
        ''' Starts as a new CTimeAccessValue, which Copy needs because it calls TimeAccessValue.Copy
        ''' without checking for Nothing.
        ''' </summary>
        Private myTimeAccessValue As CTimeAccessValue = New CTimeAccessValue
        Public Property TimeAccessValue() As CTimeAccessValue
            Get
                Return myTimeAccessValue
            End Get
            Set(ByVal value As CTimeAccessValue)
                myTimeAccessValue = value
            End Set
        End Property

#End Region

#Region "Copy"

        ''' <summary>
        ''' Copy object CTimer
        ''' </summary>
        ''' <returns>New object CTimer</returns>
        Public Function Copy() As CTimer
            ' Define new CTimer
            Dim objDes As CTimer = New CTimer
            ' Copy property
            With objDes
                .Enable = Me.Enable
                ' The new timer receives the result of CTimeAccessValue.Copy, not the instance
                ' held by this one.
                .TimeAccessValue = Me.TimeAccessValue.Copy
            End With
            ' Return CTimer
            Return objDes
        End Function

#End Region

#Region "Compare"

        ''' <summary>
        ''' Compare CTimer
        ''' </summary>
        ''' <param name="objInfo">Another object CTimer</param>
        ''' <returns>True: when equals/False: when others</returns>
        Public Function Equals(ByVal objInfo As CTimer) As Boolean

            ' A Nothing argument raises NullReferenceException when objSrc.Enable is read.
            Dim objSrc As CTimer = objInfo

            If Not Me.Enable.Equals(objSrc.Enable) Then Return False
            ' Reached only when Enable matched; the nested time values then decide the result.
            If Not Me.TimeAccessValue.Equals(objSrc.TimeAccessValue) Then Return False

            Return True
        End Function

#End Region

    End Class ' ClassEnd
End Namespace
