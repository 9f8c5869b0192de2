' Holds the X and Y items as two CDefineItem members, with Copy and Equals over both. CZoom owns
' one of these as its XYZoom, so these methods run as the last step of copying or comparing a zoom
' setting.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.ProgramKey


    Public Class CXYZoom
        ''' <summary>
        ''' X
        ''' </summary>
        Public Property X() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' Y
        ''' </summary>
        Public Property Y() As CDefineItem = New CDefineItem

        ''' <summary>
        ''' オブジェクト複製処理
        ''' </summary>
        Public Function Copy() As CXYZoom

            Dim result As New CXYZoom

            With result
                .X = Me.X
                .Y = Me.Y
            End With

            Return result
        End Function
        ''' <summary>
        ''' オブジェクト比較処理
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト</param>
        Public Function Equals(ByVal objInfo As CXYZoom) As Boolean

            With objInfo

                ' X is compared before Y, and the first mismatch ends the check with False.
                If Not Me.X.Equals(.X) Then
                    Return False
                End If
                If Not Me.Y.Equals(.Y) Then
                    Return False
                End If

            End With
            Return True
        End Function
    End Class
End Namespace
