' Gathers color settings: five CDefineItem members (OS color setting, mode, BiColor, gloss mode,
' text level) and two nested objects, CMonoColor and CBaseColor. Copy assigns the five items
' directly and duplicates the two nested objects through their own Copy, so the copy has its own
' MonoColor and BaseColor instances. Equals compares all seven members in declaration order and
' returns False at the first one that differs.
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.ProgramKey

#Region "カラー設定"
    ''' <summary>
    ''' カラー設定
    ''' </summary>
    Public Class CColorInfo
#Region "初期化"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
        End Sub
#End Region

#Region "プロパティー"
        ''' <summary>
        ''' OSカラー設定
        ''' </summary>
        Private myAutoInfo As New CDefineItem
        ''' <summary>
        ''' OSカラー設定
        ''' </summary>
        Public Property AutoInfo() As CDefineItem
            Get
                Return myAutoInfo
            End Get
            Set(ByVal value As CDefineItem)
                myAutoInfo = value
            End Set
        End Property

        ''' <summary>
        ''' モード
        ''' </summary>
        Private myMode As New CDefineItem
        ''' <summary>
        ''' モード
        ''' </summary>
        Public Property Mode() As CDefineItem
            Get
                Return myMode
            End Get
            Set(ByVal value As CDefineItem)
                myMode = value
            End Set
        End Property

        ''' <summary>
        ''' âいろのみ
        ''' </summary>
        Private myBiColor As New CDefineItem
        ''' <summary>
        ''' âいろのみ
        ''' </summary>
        Public Property BiColor() As CDefineItem
            Get
                Return myBiColor
            End Get
            Set(ByVal value As CDefineItem)
                myBiColor = value
            End Set
        End Property

        ''' <summary>
        ''' 光沢モード
        ''' </summary>
        Private myGlossMode As New CDefineItem
        ''' <summary>
        ''' 光沢モード
        ''' </summary>
        Public Property GlossMode() As CDefineItem
            Get
                Return myGlossMode
            End Get
            Set(ByVal value As CDefineItem)
                myGlossMode = value
            End Set
        End Property

        ''' <summary>
        ''' 文字レベル
        ''' </summary>
        Private myTextLevel As New CDefineItem
        ''' <summary>
        ''' 文字レベル
        ''' </summary>
        Public Property TextLevel() As CDefineItem
            Get
                Return myTextLevel
            End Get
            Set(ByVal value As CDefineItem)
                ' Like the other item setters, this accepts Nothing, and Equals would then throw
                ' at TextLevel.Equals on this instance.
                myTextLevel = value
            End Set
        End Property

        ''' <summary>
        ''' モノカラー
        ''' </summary>
        Private myMonoColor As New CMonoColor
        ''' <summary>
        ''' モノカラー
        ''' </summary>
        Public Property MonoColor() As CMonoColor
            Get
                Return myMonoColor
            End Get
            Set(ByVal value As CMonoColor)
                ' Storing Nothing here makes both Copy and Equals throw, because each calls a
                ' method on MonoColor. The same holds for BaseColor.
                myMonoColor = value
            End Set
        End Property

        ''' <summary>
        ''' ベースカラー
        ''' </summary>
        Private myBaseColor As New CBaseColor
        ''' <summary>
        'ベースカラー
        ''' </summary>
        Public Property BaseColor() As CBaseColor
            Get
                Return myBaseColor

            End Get
            Set(ByVal value As CBaseColor)
                myBaseColor = value
            End Set
        End Property
#End Region

#Region "Copy"
        ''' <summary>
        '''Copy
        ''' </summary>
        Public Function Copy() As CColorInfo
            ' All seven members of the new object are overwritten below.
            Dim objInfo As New CColorInfo
            With objInfo
                ' The five CDefineItem members are handed over by plain assignment, with no Copy
                ' call.
                .AutoInfo = Me.AutoInfo
                .Mode = Me.Mode
                .BiColor = Me.BiColor
                .GlossMode = Me.GlossMode
                .TextLevel = Me.TextLevel
                .MonoColor = Me.MonoColor.Copy
                ' CBaseColor.Copy returns a new CBaseColor holding the same Enable and Color
                ' items. For example, setting copy.BaseColor.Color to another item afterwards
                ' leaves this instance's BaseColor.Color unchanged.
                .BaseColor = Me.BaseColor.Copy
            End With
            Return objInfo
        End Function
#End Region

#Region "Equals"
        ''' <summary>
        ''' Equals
        ''' </summary>
        Public Function Equals(ByVal objInfo As CColorInfo) As Boolean
            ' A Nothing argument throws NullReferenceException at .AutoInfo rather than returning
            ' False.
            With objInfo
                'OSカラー設定
                If Me.AutoInfo.Equals(.AutoInfo) = False Then
                    Return False
                End If
                'モード
                If Me.Mode.Equals(.Mode) = False Then
                    Return False
                End If
                ' âいろのみ
                If Me.BiColor.Equals(.BiColor) = False Then
                    Return False
                End If
                '光沢モード
                If Me.GlossMode.Equals(.GlossMode) = False Then
                    Return False
                End If
                '文字レベル
                If Me.TextLevel.Equals(.TextLevel) = False Then
                    Return False
                End If
                'モノカラー
                If Me.MonoColor.Equals(.MonoColor) = False Then
                    Return False
                End If
                'ベースカラー
                If Me.BaseColor.Equals(.BaseColor) = False Then
                    ' The nested objects are compared through their own Equals. For BaseColor that
                    ' means Enable, then Color, so a BaseColor differing only in Color still makes
                    ' this method return False here.
                    Return False
                End If
            End With
            ' Reached only when all seven members matched.
            Return True
        End Function
#End Region
    End Class
#End Region
End Namespace
