' Holds an Hour and Minute pair as two CDefineItem members, with a Copy that assigns both and an
' Equals that compares both. CTimer carries one of these as its TimeAccessValue.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.ProgramKey


    Public Class CTimeAccessValue
        ''' <summary>
        ''' Hour
        ''' </summary>
        Public Property Hour() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' Minute
        ''' </summary>
        Public Property Minute() As CDefineItem = New CDefineItem

        ''' <summary>
        ''' オブジェクト複製処理
        ''' </summary>
        Public Function Copy() As CTimeAccessValue

            Dim result As New CTimeAccessValue

            With result
                .Hour = Me.Hour
                .Minute = Me.Minute
            End With

            Return result
        End Function
        ''' <summary>
        ''' オブジェクト比較処理
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト</param>
        Public Function Equals(ByVal objInfo As CTimeAccessValue) As Boolean

            ' Hour is checked before Minute, and the result is True only when both member Equals
            ' calls return True.
            With objInfo

                If Not Me.Hour.Equals(.Hour) Then
                    Return False
                End If
                If Not Me.Minute.Equals(.Minute) Then
                    Return False
                End If

            End With
            Return True
        End Function
    End Class
End Namespace
