' Describes a binding-margin or punch setting through three CDefineItem members: AutoInfo, a
' direction and a value. Copy and Equals treat the three members as a flat set, assigning or
' comparing them in the order AutoInfo, Direction, Value.
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.ProgramKey

#Region "とじしろ/パンチ"
    ''' <summary>
    ''' とじしろ/パンチ
    ''' </summary>
    Public Class CBind
#Region "初期化"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
        End Sub
#End Region

#Region "プロパティー"
        ''' <summary>
        ''' とじしろ/パンチ
        ''' </summary>
        Private myAutoInfo As New CDefineItem
        ''' <summary>
        ''' とじしろ/パンチ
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
        ''' 方向
        ''' </summary>
        Private myDirection As New CDefineItem
        ''' <summary>
        '''方向
        ''' </summary>
        Public Property Direction() As CDefineItem
            Get
                Return myDirection
            End Get
            Set(ByVal value As CDefineItem)
                myDirection = value
            End Set
        End Property

        ''' <summary>
        ''' 値
        ''' </summary>
        Private myValue As New CDefineItem
        ''' <summary>
        ''' 値
        ''' </summary>
        Public Property Value() As CDefineItem
            Get
                Return myValue
            End Get
            Set(ByVal value As CDefineItem)
                ' Inside this setter, value is the parameter, not the Value property. Visual Basic
                ' resolves the bare name to the nearer parameter, so this line stores the argument
                ' in myValue.
                myValue = value
            End Set
        End Property
#End Region

#Region "Copy"
        ''' <summary>
        '''Copy
        ''' </summary>
        Public Function Copy() As CBind
            ' The new CBind receives this instance's three items by assignment, with no per-item
            ' Copy.
            Dim objInfo As New CBind
            With objInfo
                .AutoInfo = Me.AutoInfo
                .Direction = Me.Direction
                .Value = Me.Value
            End With
            Return objInfo
        End Function
#End Region

#Region "Equals"
        ''' <summary>
        ''' Equals
        ''' </summary>
        Public Function Equals(ByVal objInfo As CBind) As Boolean
            ' Passing Nothing throws NullReferenceException at .AutoInfo instead of returning
            ' False.
            With objInfo
                'とじしろ/パンチ
                If Me.AutoInfo.Equals(.AutoInfo) = False Then
                    Return False
                End If
                '方向
                If Me.Direction.Equals(.Direction) = False Then
                    Return False
                End If
                '値
                If Me.Value.Equals(.Value) = False Then
                    Return False
                End If
            End With
            ' True only when AutoInfo, Direction and Value all reported equal. A difference in
            ' Direction alone returns False before Value is examined.
            Return True
        End Function
#End Region
    End Class
#End Region
End Namespace
