' Groups five authority-related CDefineItem settings into one object that can be duplicated and
' compared: enabling authority, changing its password, the print and change permission levels, and
' image extraction. All five members are plain CDefineItem values created at construction, with no
' nested settings objects. Copy is therefore a flat member-by-member assignment, and Equals is a
' flat member-by-member comparison in declaration order.
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.ProgramKey

#Region "権限設定"
    ''' <summary>
    ''' 権限設定
    ''' </summary>
    Public Class CAuthorizeSetting
#Region "初期化"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
        End Sub
#End Region

#Region "プロパティー"
        ''' <summary>
        ''' 権限の有効化
        ''' </summary>
        Private myEnableAuthority As New CDefineItem
        ''' <summary>
        ''' 権限の有効化
        ''' </summary>
        Public Property EnableAuthority() As CDefineItem
            Get
                Return myEnableAuthority
            End Get
            Set(ByVal value As CDefineItem)
                myEnableAuthority = value
            End Set
        End Property

        ''' <summary>
        ''' 権限パスワードの変更
        ''' </summary>
        Private myChangeAuthorizePassword As New CDefineItem
        ''' <summary>
        ''' 権限パスワードの変更
        ''' </summary>
        Public Property ChangeAuthorizePassword() As CDefineItem
            Get
                Return myChangeAuthorizePassword
            End Get
            Set(ByVal value As CDefineItem)
                myChangeAuthorizePassword = value
            End Set
        End Property

        ''' <summary>
        ''' 印刷の許可レベル
        ''' </summary>
        Private myPermiｔPrintLevel As New CDefineItem
        ''' <summary>
        ''' 印刷の許可レベル
        ''' </summary>
        Public Property PermiｔPrintLevel() As CDefineItem
            Get
                ' The identifier PermiｔPrintLevel contains a full-width ｔ, and every reference to
                ' it in Copy and Equals uses that same spelling.
                Return myPermiｔPrintLevel
            End Get
            Set(ByVal value As CDefineItem)
                myPermiｔPrintLevel = value
            End Set
        End Property

        ''' <summary>
        ''' 変更の許可レベル
        ''' </summary>
        Private myPermitChangeLevel As New CDefineItem
        ''' <summary>
        ''' 変更の許可レベル
        ''' </summary>
        Public Property PermitChangeLevel() As CDefineItem
            Get
                Return myPermitChangeLevel
            End Get
            Set(ByVal value As CDefineItem)
                myPermitChangeLevel = value
            End Set
        End Property

        ''' <summary>
        ''' イメージの抽出
        ''' </summary>
        Private myExtractImage As New CDefineItem
        ''' <summary>
        ''' イメージの抽出
        ''' </summary>
        Public Property ExtractImage() As CDefineItem
            Get
                Return myExtractImage
            End Get
            Set(ByVal value As CDefineItem)
                myExtractImage = value
            End Set
        End Property
#End Region

#Region "Copy"
        ''' <summary>
        '''Copy
        ''' </summary>
        Public Function Copy() As CAuthorizeSetting
            ' The constructor's fresh items are replaced straight away by this instance's items,
            ' so the copy holds what this instance holds at the moment of the call, with no
            ' per-item Copy.
            Dim objInfo As New CAuthorizeSetting
            With objInfo
                .EnableAuthority = Me.EnableAuthority
                .ChangeAuthorizePassword = Me.ChangeAuthorizePassword
                .PermiｔPrintLevel = Me.PermiｔPrintLevel
                .PermitChangeLevel = Me.PermitChangeLevel
                .ExtractImage = Me.ExtractImage
            End With
            Return objInfo
        End Function
#End Region


#Region "Equals"
        ''' <summary>
        ''' Equals
        ''' </summary>
        Public Function Equals(ByVal objInfo As CAuthorizeSetting) As Boolean
            ' Passing Nothing throws NullReferenceException at .EnableAuthority rather than
            ' returning False. Likewise, a member set to Nothing on this instance throws when its
            ' Equals is called.
            With objInfo
                '権限の有効化
                If Me.EnableAuthority.Equals(.EnableAuthority) = False Then
                    ' Returns at the first differing member, so later members are not examined. If
                    ' EnableAuthority differs, none of the other four are compared.
                    Return False
                End If
                '権限パスワードの変更
                If Me.ChangeAuthorizePassword.Equals(.ChangeAuthorizePassword) = False Then
                    Return False
                End If
                '印刷の許可レベル
                If Me.PermiｔPrintLevel.Equals(.PermiｔPrintLevel) = False Then
                    Return False
                End If
                '変更の許可レベル
                If Me.PermitChangeLevel.Equals(.PermitChangeLevel) = False Then
                    Return False
                End If
                'イメージの抽出
                If Me.ExtractImage.Equals(.ExtractImage) = False Then
                    Return False
                End If
            End With
            ' Reached only when all five member comparisons succeed, so two instances whose
            ' members all report equal are treated as the same setting.
            Return True
        End Function
#End Region
    End Class
#End Region
End Namespace
