' Holds one CDefineItem for each of yellow, magenta, cyan and black as a four-part balance
' setting. Copy puts this instance's four items into a new CBalance by plain assignment. Equals
' compares them pairwise in the order yellow, magenta, cyan, black and returns at the first
' difference.
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.ProgramKey
#Region "バランス"
    ''' <summary>
    ''' バランス
    ''' </summary>
    Public Class CBalance
#Region "初期化"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
        End Sub
#End Region

#Region "プロパティー"
        ''' <summary>
        'yellow
        ''' </summary>
        Private myYellow As New CDefineItem
        ''' <summary>
        ''' yellow
        ''' </summary>
        Public Property Yellow() As CDefineItem
            Get
                Return myYellow
            End Get
            Set(ByVal value As CDefineItem)
                ' No range or Nothing check is made. Equals later calls Yellow.Equals on this
                ' instance, so storing Nothing here makes Equals throw.
                myYellow = value
            End Set
        End Property

        ''' <summary>
        ''' magenta
        ''' </summary>
        Private myMagenta As New CDefineItem
        ''' <summary>
        ''' magenta
        ''' </summary>
        Public Property Magenta() As CDefineItem
            Get
                Return myMagenta
            End Get
            Set(ByVal value As CDefineItem)
                myMagenta = value
            End Set
        End Property

        ''' <summary>
        ''' cyan
        ''' </summary>
        Private myCyan As New CDefineItem
        ''' <summary>
        ''' cyan
        ''' </summary>
        Public Property Cyan() As CDefineItem
            Get
                Return myCyan
            End Get
            Set(ByVal value As CDefineItem)
                myCyan = value
            End Set
        End Property

        ''' <summary>
        ''' black
        ''' </summary>
        Private myBlack As New CDefineItem
        ''' <summary>
        ''' black
        ''' </summary>
        Public Property Black() As CDefineItem
            Get
                Return myBlack
            End Get
            Set(ByVal value As CDefineItem)
                myBlack = value
            End Set
        End Property
#End Region

#Region "Copy"
        ''' <summary>
        '''Copy
        ''' </summary>
        Public Function Copy() As CBalance
            ' Only the four color items are transferred. The result is a separate CBalance, so
            ' assigning a new Cyan on the copy does not change this instance's Cyan.
            Dim objInfo As New CBalance
            With objInfo
                .Yellow = Me.Yellow
                .Magenta = Me.Magenta
                .Cyan = Me.Cyan
                .Black = Me.Black
            End With
            Return objInfo
        End Function
#End Region

#Region "Equals"
        ''' <summary>
        ''' Equals
        ''' </summary>
        Public Function Equals(ByVal objInfo As CBalance) As Boolean
            ' objInfo must not be Nothing, because the first access, .Yellow, would throw
            ' NullReferenceException.
            With objInfo
                'Yellow
                If Me.Yellow.Equals(.Yellow) = False Then
                    ' A yellow mismatch ends the check without looking at magenta, cyan or black.
                    Return False
                End If
                'Magenta
                If Me.Magenta.Equals(.Magenta) = False Then
                    Return False
                End If
                'Cyan
                If Me.Cyan.Equals(.Cyan) = False Then
                    Return False
                End If
                'Black
                If Me.Black.Equals(.Black) = False Then
                    Return False
                End If
            End With
            ' True only when all four color items reported equal. For example, two balances that
            ' differ only in Black return False at the last check.
            Return True
        End Function
#End Region
    End Class
#End Region
End Namespace
