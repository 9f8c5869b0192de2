' Holds the SMTP authentication user, password and realm as three value items. Copy assigns each
' item to a new instance with no nested copy call, and Equals compares them in the order User,
' Password, Realm, stopping at the first difference. CAuthentication relies on both methods when
' it copies and compares its nested SmtpAuthSetting, so changes here affect that class too.
Namespace Define.Objects.DeviceInfoDetail.Parameter.MailSend
    ''' <summary>
    ''' SMTP 認証設定
    ''' </summary>
    Public Class CSmtpAuthSetting
    
        ''' <summary>
        ''' ユーザID
        ''' </summary>
        Private myUser As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' ユーザID
        ''' </summary>
        Public Property User() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myUser
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myUser = value
            End Set
        End Property

        ''' <summary>
        ''' パスワード
        ''' </summary>
        Private myPassword As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' パスワード
        ''' </summary>
        Public Property Password() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myPassword
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myPassword = value
            End Set
        End Property

        ''' <summary>
        ''' レルム
        ''' </summary>
        Private myRealm As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' レルム
        ''' </summary>
        Public Property Realm() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myRealm
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myRealm = value
            End Set
        End Property

        ''' <summary>
        '''  オブジェクトのクローンを作成します
        ''' </summary>
        Public Function Copy() As CSmtpAuthSetting

            ' The initialiser-created items of the clone are each overwritten below.
            Dim ret_Clone As New CSmtpAuthSetting

            With ret_Clone
                ' All three items are assigned directly; none of them is passed through a copy
                ' method.
                .User = Me.User
                .Password = Me.Password
                .Realm = Me.Realm
            End With

            Return ret_Clone

        End Function

        ''' <summary>
        '''  オブジェクトの値比較をします
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト情報</param>
        Public Function Equals(ByVal objInfo As CSmtpAuthSetting) As Boolean

            ' A Nothing objInfo throws NullReferenceException here. Example: the same User but a
            ' different Password returns False at the second check, so Realm is not examined.
            With objInfo
                If Me.User.Equals(.User) = False Then Return False
                If Me.Password.Equals(.Password) = False Then Return False
                If Me.Realm.Equals(.Realm) = False Then Return False
            End With

            ' True requires all three item pairs to have passed their own Equals test.
            Return True
            
        End Function

    End Class
End Namespace
