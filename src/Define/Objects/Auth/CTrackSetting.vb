' Holds the settings of one track: four CDefineItem values for ID, name, format information and
' password, and five groups of print and send settings. Every field is created on construction, so
' a new instance is usable at once. Copy fills a fresh instance, passing the four items across
' directly and duplicating the five groups through their own Copy. Equals checks all nine members
' in declaration order and stops at the first mismatch.
Option Strict On
Option Explicit On
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Collection.Auth
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Auth.Parameter.TrackSetting
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth
    ''' <summary>
    ''' トラックID情報
    ''' </summary>
    Public Class CTrackSetting
        ''' <summary>
        ''' トラックID
        ''' </summary>
        Private myTrackID As New CDefineItem
        ''' <summary>
        ''' Track名前
        ''' </summary>
        Private myTrackName As New CDefineItem
        ''' <summary>
        ''' Track 書式
        ''' </summary>
        Private myTrackInfo As New CDefineItem
        ''' <summary>
        ''' Trackパスワード
        ''' </summary>
        Private myTrackPassword As New CDefineItem
        ''' <summary>
        ''' トータル印刷情報
        ''' </summary>
        Private myTotalPrint As New CTotalPrint
        ''' <summary>
        ''' B/W印刷情報
        ''' </summary>
        Private myBwPrint As New CBwPrint
        ''' <summary>
        ''' カラー印刷
        ''' </summary>
        Private myColorPrint As New CColorPrint
        ''' <summary>
        ''' B/W送信
        ''' </summary>
        Private myBwSend As New CTrackBwSend
        ''' <summary>
        ''' カラー送信
        ''' </summary>
        Private myColorSend As New CTrackColorSend

        ''' <summary>
        ''' The setter stores any value, including Nothing; a Nothing TrackID makes Equals throw at
        ''' its first check.
        ''' </summary>
        Public Property TrackID() As CDefineItem
            Get
                Return Me.myTrackID
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myTrackID = Value
            End Set
        End Property

        Public Property TrackName() As CDefineItem
            Get
                Return Me.myTrackName
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myTrackName = Value
            End Set
        End Property

        Public Property TrackInfo() As CDefineItem
            Get
                Return Me.myTrackInfo
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myTrackInfo = Value
            End Set
        End Property

        Public Property TrackPassword() As CDefineItem
            Get
                Return Me.myTrackPassword
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myTrackPassword = Value
            End Set
        End Property

        ''' <summary>
        ''' This property and the four after it are the members Copy duplicates through their own
        ''' Copy, not by direct assignment.
        ''' </summary>
        Public Property TotalPrint() As CTotalPrint
            Get
                Return Me.myTotalPrint
            End Get
            Set(ByVal Value As CTotalPrint)
                Me.myTotalPrint = Value
            End Set
        End Property

        Public Property BwPrint() As CBwPrint
            Get
                Return Me.myBwPrint
            End Get
            Set(ByVal Value As CBwPrint)
                Me.myBwPrint = Value
            End Set
        End Property

        Public Property ColorPrint() As CColorPrint
            Get
                Return Me.myColorPrint
            End Get
            Set(ByVal Value As CColorPrint)
                Me.myColorPrint = Value
            End Set
        End Property

        Public Property BwSend() As CTrackBwSend
            Get
                Return Me.myBwSend
            End Get
            Set(ByVal Value As CTrackBwSend)
                Me.myBwSend = Value
            End Set
        End Property

        Public Property ColorSend() As CTrackColorSend
            Get
                Return Me.myColorSend
            End Get
            Set(ByVal Value As CTrackColorSend)
                Me.myColorSend = Value
            End Set
        End Property

        ''' <summary>
        ''' デフォルトコンストラクタ.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' CTrackSettingコピー関数.
        ''' </summary>
        Public Function Copy() As CTrackSetting
            ' A default instance is built first and every member is then replaced, so the result
            ' does not depend on those defaults.
            Dim tClass As New CTrackSetting
            With tClass
                ' The four CDefineItem members are assigned without Copy; whether the copy then
                ' shares them with this instance follows from CDefineItem being a class or a
                ' structure.
                .TrackID = Me.TrackID
                .TrackName = Me.TrackName
                .TrackInfo = Me.TrackInfo
                .TrackPassword = Me.TrackPassword
                ' Each group is copied by its own Copy; a group set to Nothing on this instance
                ' throws here.
                .TotalPrint = Me.TotalPrint.Copy
                .BwPrint = Me.BwPrint.Copy
                .ColorPrint = Me.ColorPrint.Copy
                .BwSend = Me.BwSend.Copy
                .ColorSend = Me.ColorSend.Copy
            End With
            Copy = tClass
        End Function

        ''' <summary>
        ''' CTrackSetting比較関数.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CTrackSetting) As Boolean
            ' objInfo is dereferenced without a Nothing check, so passing Nothing throws rather
            ' than returning False.
            With objInfo
                ' Checks run in declaration order and stop at the first mismatch. For example, two
                ' settings with equal IDs but different names return False before the password or
                ' any print and send group is compared.
                If (Me.TrackID.Equals(.TrackID) = False) Then Return False
                If (Me.TrackName.Equals(.TrackName) = False) Then Return False
                If (Me.TrackInfo.Equals(.TrackInfo) = False) Then Return False
                If (Me.TrackPassword.Equals(.TrackPassword) = False) Then Return False
                If (Me.TotalPrint.Equals(.TotalPrint) = False) Then Return False
                If (Me.BwPrint.Equals(.BwPrint) = False) Then Return False
                If (Me.ColorPrint.Equals(.ColorPrint) = False) Then Return False
                If (Me.BwSend.Equals(.BwSend) = False) Then Return False
                If (Me.ColorSend.Equals(.ColorSend) = False) Then Return False
            End With

            ' Reached only when all nine members compare equal.
            Equals = True
        End Function

    End Class
End Namespace
