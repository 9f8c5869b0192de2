' Holds one CDefineItem setting behind a read-write property, with Copy building a new CTrackMode
' that carries the current value and Equals comparing that single value through
' CDefineItem.Equals.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth.Parameter.AuthSetting
#Region "CTrackMode"
    ''' <summary>
    ''' トラック管理設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CTrackMode
#Region "Define"
        ''' <summary>トラック管理 機能使用制限</summary>
        Private myTrackType As CDefineItem
#End Region

#Region "Initialize"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Filling the field here keeps TrackType non-Nothing after construction, which Equals
            ' depends on because it calls TrackType.Equals on this instance.
            myTrackType = New CDefineItem
        End Sub
#End Region

#Region "Copy"
        ''' <summary>
        ''' インスタンスの複製
        ''' </summary>
        ''' <returns>複製したインスタンス</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CTrackMode

            ' The item the constructor gives ret is overwritten on the next line, so the copy
            ' holds the current TrackType value, assigned directly rather than through a Copy
            ' call.
            Dim ret As New CTrackMode()

            'プロパティ
            With ret
                .TrackType = TrackType
            End With
            '返却
            Return ret

        End Function
#End Region

#Region "Equals"
        ''' <summary>
        ''' インスタンス比較
        ''' </summary>
        ''' <param name="objInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Equals(ByVal objInfo As CTrackMode) As Boolean

            ' Passing Nothing as objInfo raises NullReferenceException when .TrackType is read;
            ' this typed overload is not an override of Object.Equals, so comparisons made through
            ' Object still use reference equality.
            With objInfo

                If TrackType.Equals(.TrackType) = False Then Return False


            End With

            Return True

        End Function
#End Region

#Region "Property"
        ''' <summary>
        ''' トラック管理 機能使用制限
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property TrackType() As CDefineItem
            Get
                Return myTrackType
            End Get
            Set(ByVal value As CDefineItem)
                ' Nothing is accepted here; a later Equals call on this instance would then throw
                ' because TrackType.Equals is called on it.
                myTrackType = value
            End Set
        End Property
#End Region

    End Class

#End Region
End Namespace
