' Combines an AutoInfo item with a CXYZoom pair. Copy and Equals handle AutoInfo directly and hand
' XYZoom to CXYZoom. CScanConfiguration reaches both through its Zoom property.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.ProgramKey


    Public Class CZoom
        ''' <summary>
        ''' AutoInfo
        ''' </summary>
        Public Property AutoInfo() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' XYZoom
        ''' </summary>
        Public Property XYZoom() As CXYZoom = New CXYZoom

        ''' <summary>
        ''' オブジェクト複製処理
        ''' </summary>
        Public Function Copy() As CZoom

            Dim result As New CZoom

            With result
                .AutoInfo = Me.AutoInfo
                ' CXYZoom.Copy builds a new CXYZoom, so the result's X and Y holder is separate
                ' from this one's. The X and Y items inside it are still assigned as they are.
                .XYZoom = Me.XYZoom.Copy
            End With

            Return result
        End Function
        ''' <summary>
        ''' オブジェクト比較処理
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト</param>
        Public Function Equals(ByVal objInfo As CZoom) As Boolean

            With objInfo

                If Not Me.AutoInfo.Equals(.AutoInfo) Then
                    Return False
                End If
                If Not Me.XYZoom.Equals(.XYZoom) Then
                    Return False
                End If

            End With
            Return True
        End Function
    End Class
End Namespace
