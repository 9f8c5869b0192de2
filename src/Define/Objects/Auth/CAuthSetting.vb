' Groups three setting objects (common, authentication and track ID modes) into one authentication
' settings value that can be duplicated and compared as a whole. Each part is created when the
' object is constructed, so a new CAuthSetting can be copied or compared at once. Copy and Equals
' both pass the work to the parts' own Copy and Equals, always in the order CommonMode, AuthMode,
' TrackMode.
Option Strict On
Option Explicit On
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Collection.Auth
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Auth.Parameter.AuthSetting
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth
    ''' <summary>
    ''' 認証設定情報
    ''' </summary>
    Public Class CAuthSetting
        ''' <summary>
        ''' 共通設定情報
        ''' </summary>
        Private myCommonMode As New CCommonMode
        ''' <summary>
        ''' 認証Mode
        ''' </summary>
        Private myAuthMode As New CAuthMode
        ''' <summary>
        ''' Track ID Mode情報
        ''' </summary>
        Private myTrackMode As New CTrackMode

        ''' <summary>
        ''' The setter stores any value it is given, including Nothing; a Nothing part makes both
        ''' Copy and Equals throw when they call into it.
        ''' </summary>
        Public Property CommonMode() As CCommonMode
            Get
                Return Me.myCommonMode
            End Get
            Set(ByVal Value As CCommonMode)
                Me.myCommonMode = Value
            End Set
        End Property

        Public Property AuthMode() As CAuthMode
            Get
                Return Me.myAuthMode
            End Get
            Set(ByVal Value As CAuthMode)
                Me.myAuthMode = Value
            End Set
        End Property

        Public Property TrackMode() As CTrackMode
            Get
                Return Me.myTrackMode
            End Get
            Set(ByVal Value As CTrackMode)
                Me.myTrackMode = Value
            End Set
        End Property

        ''' <summary>
        ''' デフォルトコンストラクタ.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' CAuthSettingコピー関数.
        ''' </summary>
        Public Function Copy() As CAuthSetting
            ' The default parts of this new instance are replaced, not merged, by the copies
            ' assigned below.
            Dim bClass As New CAuthSetting
            With bClass
                ' Each part is duplicated by its own Copy, so the result is only as deep as those
                ' Copy methods make it.
                .CommonMode = Me.CommonMode.Copy
                .AuthMode = Me.AuthMode.Copy
                .TrackMode = Me.TrackMode.Copy
            End With
            Copy = bClass
        End Function

        ''' <summary>
        ''' CAuthSetting比較関数.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CAuthSetting) As Boolean
            With objInfo
                ' objInfo must not be Nothing, because the With block reads its members without a
                ' check; comparison stops at the first part that differs.
                If (Me.CommonMode.Equals(.CommonMode) = False) Then Return False
                If (Me.AuthMode.Equals(.AuthMode) = False) Then Return False
                If (Me.TrackMode.Equals(.TrackMode) = False) Then Return False
            End With

            ' Reached only when all three parts compare equal.
            Equals = True
        End Function

    End Class
End Namespace
