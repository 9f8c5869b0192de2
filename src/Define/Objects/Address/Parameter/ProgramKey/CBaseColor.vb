' Pairs an Enable item with a Color item to describe a base color setting, and supports
' duplication and field-wise comparison. CColorInfo keeps one of these and duplicates it through
' Copy, which gives each CColorInfo copy its own CBaseColor.
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.ProgramKey
#Region "ベースカラー"
    ''' <summary>
    ''' ベースカラー
    ''' </summary>
    Public Class CBaseColor
#Region "初期化"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
        End Sub
#End Region

#Region "プロパティー"
        ''' <summary>
        'ベースカラー
        ''' </summary>
        Private myEnable As New CDefineItem
        ''' <summary>
        ''' ベースカラー
        ''' </summary>
        Public Property Enable() As CDefineItem
            Get
                Return myEnable
            End Get
            Set(ByVal value As CDefineItem)
                myEnable = value
            End Set
        End Property
        ''' <summary>
        '色(0～6)
        ''' </summary>
        Private myColor As New CDefineItem
        ''' <summary>
        ''' 色(0～6)
        ''' </summary>
        Public Property Color() As CDefineItem
            Get
                ' The summary gives a 0～6 range, but the property stores any CDefineItem without
                ' checking it.
                Return myColor
            End Get
            Set(ByVal value As CDefineItem)
                myColor = value
            End Set
        End Property

#End Region

#Region "Copy"
        ''' <summary>
        '''Copy
        ''' </summary>
        Public Function Copy() As CBaseColor
            ' Both items are moved across by plain assignment. The new CBaseColor itself is a
            ' distinct object, which is what lets CColorInfo.Copy give its copy an independent
            ' BaseColor.
            Dim objInfo As New CBaseColor
            With objInfo
                .Enable = Me.Enable
                .Color = Me.Color
            End With
            Return objInfo
        End Function
#End Region

#Region "Equals"
        ''' <summary>
        ''' Equals
        ''' </summary>
        Public Function Equals(ByVal objInfo As CBaseColor) As Boolean
            ' Enable is compared before Color, and a Nothing argument throws at .Enable.
            With objInfo
                'Enable
                If Me.Enable.Equals(.Enable) = False Then
                    Return False
                End If
                'Color
                If Me.Color.Equals(.Color) = False Then
                    Return False
                End If
            End With
            Return True
        End Function
#End Region
    End Class
#End Region
End Namespace
