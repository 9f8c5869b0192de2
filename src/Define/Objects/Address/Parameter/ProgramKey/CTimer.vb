' Pairs an Enable item with a CTimeAccessValue. Copy and Equals pass the time part down to
' CTimeAccessValue, so Hour and Minute are handled there.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.ProgramKey


    Public Class CTimer
        ''' <summary>
        ''' Enable
        ''' </summary>
        Public Property Enable() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' TimeAccessValue
        ''' </summary>
        Public Property TimeAccessValue() As CTimeAccessValue = New CTimeAccessValue

        ''' <summary>
        ''' オブジェクト複製処理
        ''' </summary>
        Public Function Copy() As CTimer

            Dim result As New CTimer

            With result
                .Enable = Me.Enable
                ' TimeAccessValue is rebuilt through CTimeAccessValue.Copy, which gives the result
                ' a new holder for hour and minute, while Enable is assigned directly.
                .TimeAccessValue = Me.TimeAccessValue.Copy
            End With

            Return result
        End Function
        ''' <summary>
        ''' オブジェクト比較処理
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト</param>
        Public Function Equals(ByVal objInfo As CTimer) As Boolean

            With objInfo

                If Not Me.Enable.Equals(.Enable) Then
                    Return False
                End If
                ' Delegates to CTimeAccessValue.Equals, so two timers differ here if either Hour
                ' or Minute differs.
                If Not Me.TimeAccessValue.Equals(.TimeAccessValue) Then
                    Return False
                End If

            End With
            Return True
        End Function
    End Class
End Namespace
