' Holds mail-send authentication settings: a Type item, a POP-before-SMTP item and a nested
' CSmtpAuthSetting. Copy assigns the two value items directly onto a new instance and clones the
' nested SMTP settings through CSmtpAuthSetting.Copy. Equals compares the three members in
' declaration order, delegating the last one to CSmtpAuthSetting.Equals. It returns True only when
' all three match.
Namespace Define.Objects.DeviceInfoDetail.Parameter.MailSend
    ''' <summary>
    ''' 認証設定
    ''' </summary>
    Public Class CAuthentication

        ''' <summary>
        ''' 使用有無
        ''' </summary>
        Private myType As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' 使用有無
        ''' </summary>
        Public Property Type() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myType
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myType = value
            End Set
        End Property

        ''' <summary>
        ''' POP before SMTP 設定
        ''' </summary>
        Private myPopBeforeSmtpSetting As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' POP before SMTP 設定
        ''' </summary>
        Public Property PopBeforeSmtpSetting() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myPopBeforeSmtpSetting
            End Get
            Set(ByVal value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
                Me.myPopBeforeSmtpSetting = value
            End Set
        End Property

        ''' <summary>
        ''' SMTP 認証設定
        ''' </summary>
        Private mySmtpAuthSetting As New CSmtpAuthSetting
        ''' <summary>
        ''' SMTP 認証設定
        ''' </summary>
        Public Property SmtpAuthSetting() As CSmtpAuthSetting
            Get
                Return Me.mySmtpAuthSetting
            End Get
            Set(ByVal value As CSmtpAuthSetting)
                ' No check is made here; storing Nothing makes Copy and Equals throw
                ' NullReferenceException when they reach SmtpAuthSetting.
                Me.mySmtpAuthSetting = value
            End Set
        End Property

        ''' <summary>
        '''  オブジェクトのクローンを作成します
        ''' </summary>
        Public Function Copy() As CAuthentication

            ' The field initialisers give the clone fresh items first; each of them is overwritten
            ' by the With block.
            Dim ret_Clone As New CAuthentication

            With ret_Clone
                ' Type and PopBeforeSmtpSetting are assigned as they are, with no copy method
                ' called on them.
                .Type = Me.Type
                .PopBeforeSmtpSetting = Me.PopBeforeSmtpSetting
                ' Only the nested settings object goes through a Copy call, which in turn assigns
                ' User, Password and Realm onto its own new instance.
                .SmtpAuthSetting = Me.SmtpAuthSetting.Copy
            End With

            Return ret_Clone

        End Function

        ''' <summary>
        '''  オブジェクトの値比較をします
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト情報</param>
        Public Function Equals(ByVal objInfo As CAuthentication) As Boolean

            ' A Nothing objInfo throws NullReferenceException on the first property read instead
            ' of yielding False.
            With objInfo
                If Me.Type.Equals(.Type) = False Then Return False
                If Me.PopBeforeSmtpSetting.Equals(.PopBeforeSmtpSetting) = False Then Return False
                ' Example: two instances that differ only in the Realm inside SmtpAuthSetting pass
                ' the Type and PopBeforeSmtpSetting checks. They then fail here, because
                ' CSmtpAuthSetting.Equals returns False at its Realm check.
                If Me.SmtpAuthSetting.Equals(.SmtpAuthSetting) = False Then Return False
            End With

            Return True

        End Function

    End Class
End Namespace
