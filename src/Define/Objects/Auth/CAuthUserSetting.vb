' Holds one authenticated user's record: seven items (number, type, address, name, password, track
' ID and track name) held as CDefineItem values, plus function limits and five print and send
' groups. Every field is created on construction, so a new instance can be copied or compared at
' once. Copy builds a fresh instance and fills it member by member, and Equals walks the same
' thirteen members in declaration order, stopping at the first mismatch. A new member must be
' added to the fields, a property, Copy and Equals together, or copies and comparisons will ignore
' it.
Option Strict On
Option Explicit On
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Collection.Auth
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Auth.Parameter.AuthUserSetting
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth
    ''' <summary>
    ''' 認証ユーザー情報
    ''' </summary>
    Public Class CAuthUserSetting
        ''' <summary>
        ''' 認証NO.
        ''' </summary>
        Private myAuthNo As New CDefineItem
        ''' <summary>
        ''' ユーザータイプ
        ''' </summary>
        Private myUserType As New CDefineItem
        ''' <summary>
        ''' Eメールアドレス
        ''' </summary>
        Private myAddress As New CDefineItem
        ''' <summary>
        ''' ユーザーネーム
        ''' </summary>
        Private myUserName As New CDefineItem
        ''' <summary>
        ''' パスワード
        ''' </summary>
        Private myPassword As New CDefineItem
        ''' <summary>
        ''' ENGでのTrack ID
        ''' </summary>
        Private myTrackID As New CDefineItem
        ''' <summary>
        ''' ENGでのTrack名
        ''' </summary>
        Private myTrackName As New CDefineItem
        ''' <summary>
        ''' 機能制限
        ''' </summary>
        Private myFunctionLimit As New CFunctionLimit
        ''' <summary>
        ''' total合計出力
        ''' </summary>
        Private myTotalPrint As New CTotalPrint
        ''' <summary>
        ''' B/W Print
        ''' </summary>
        Private myBwPrint As New CBwPrint
        ''' <summary>
        ''' カラープリント
        ''' </summary>
        Private myColorPrint As New CColorPrint
        ''' <summary>
        ''' B/W Send
        ''' </summary>
        Private myBwSend As New CTrackBwSend
        ''' <summary>
        ''' カラー送信
        ''' </summary>
        Private myColorSend As New CTrackColorSend

        ''' <summary>
        ''' Like the other setters here, this one stores whatever it is given, including Nothing; a
        ''' Nothing AuthNo makes Equals throw when it calls AuthNo.Equals, while Copy passes it on
        ''' unchanged.
        ''' </summary>
        Public Property AuthNo() As CDefineItem
            Get
                Return Me.myAuthNo
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myAuthNo = Value
            End Set
        End Property

        Public Property UserType() As CDefineItem
            Get
                Return Me.myUserType
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myUserType = Value
            End Set
        End Property

        Public Property Address() As CDefineItem
            Get
                Return Me.myAddress
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myAddress = Value
            End Set
        End Property

        Public Property UserName() As CDefineItem
            Get
                Return Me.myUserName
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myUserName = Value
            End Set
        End Property

        Public Property Password() As CDefineItem
            Get
                Return Me.myPassword
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myPassword = Value
            End Set
        End Property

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

        ''' <summary>
        ''' This group and the four after it are duplicated through their own Copy when the record
        ''' is copied, unlike the seven CDefineItem members above.
        ''' </summary>
        Public Property FunctionLimit() As CFunctionLimit
            Get
                Return Me.myFunctionLimit
            End Get
            Set(ByVal Value As CFunctionLimit)
                Me.myFunctionLimit = Value
            End Set
        End Property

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
        ''' CAuthUserSettingコピー関数.
        ''' </summary>
        Public Function Copy() As CAuthUserSetting
            ' Every member of this default instance is overwritten below, so nothing from its
            ' construction survives in the result.
            Dim bClass As New CAuthUserSetting
            With bClass
                ' The seven CDefineItem members are assigned straight across with no Copy call.
                ' Whether the result then shares them with this instance depends on whether
                ' CDefineItem is a class or a structure.
                .AuthNo = Me.AuthNo
                .UserType = Me.UserType
                .Address = Me.Address
                .UserName = Me.UserName
                .Password = Me.Password
                .TrackID = Me.TrackID
                .TrackName = Me.TrackName
                ' From here on, each group is duplicated by its own Copy; a group set to Nothing
                ' on this instance raises NullReferenceException at that call.
                .FunctionLimit = Me.FunctionLimit.Copy
                .TotalPrint = Me.TotalPrint.Copy
                .BwPrint = Me.BwPrint.Copy
                .ColorPrint = Me.ColorPrint.Copy
                .BwSend = Me.BwSend.Copy
                .ColorSend = Me.ColorSend.Copy
            End With
            Copy = bClass
        End Function

        ''' <summary>
        ''' CAuthUserSetting比較関数.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CAuthUserSetting) As Boolean
            ' objInfo is read through With without a Nothing check, so passing Nothing throws
            ' instead of returning False; what counts as equal for each member is decided by that
            ' member type's Equals.
            With objInfo
                ' Comparison runs in field order and returns at the first difference; for example,
                ' two records with different user names return False before the password or any
                ' group is examined.
                If (Me.AuthNo.Equals(.AuthNo) = False) Then Return False
                If (Me.UserType.Equals(.UserType) = False) Then Return False
                If (Me.Address.Equals(.Address) = False) Then Return False
                If (Me.UserName.Equals(.UserName) = False) Then Return False
                If (Me.Password.Equals(.Password) = False) Then Return False
                If (Me.TrackID.Equals(.TrackID) = False) Then Return False
                If (Me.TrackName.Equals(.TrackName) = False) Then Return False
                If (Me.FunctionLimit.Equals(.FunctionLimit) = False) Then Return False
                If (Me.TotalPrint.Equals(.TotalPrint) = False) Then Return False
                If (Me.BwPrint.Equals(.BwPrint) = False) Then Return False
                If (Me.ColorPrint.Equals(.ColorPrint) = False) Then Return False
                If (Me.BwSend.Equals(.BwSend) = False) Then Return False
                If (Me.ColorSend.Equals(.ColorSend) = False) Then Return False
            End With

            ' Reached only when all thirteen member comparisons succeed.
            Equals = True
        End Function

    End Class
End Namespace
