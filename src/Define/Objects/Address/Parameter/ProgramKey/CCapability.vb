' Describes capability settings: an IFAX capability item plus three nested objects for fax
' resolution, fax paper type and color image compression. Copy and Equals walk the same four
' members in declaration order. The nested objects are duplicated through their own Copy and
' compared through their own Equals, while the IFAX item is assigned and compared directly.
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.ProgramKey

#Region "機能情報"
    ''' <summary>
    ''' 機能情報
    ''' </summary>
    Public Class CCapability
#Region "初期化"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
        End Sub
#End Region

#Region "プロパティー"
        ''' <summary>
        'IFAX機能
        ''' </summary>
        Private myIfaxCapability As New CDefineItem
        ''' <summary>
        ''' IFAX機能
        ''' </summary>
        Public Property IfaxCapability() As CDefineItem
            Get
                Return myIfaxCapability
            End Get
            Set(ByVal value As CDefineItem)
                ' Nothing is accepted here. Copy just passes it on, but Equals calls
                ' IfaxCapability.Equals on this instance and would throw.
                myIfaxCapability = value
            End Set
        End Property

        ''' <summary>
        'ファクス解像度機能
        ''' </summary>
        Private myResolutionCapability As New CResolutionCapability
        ''' <summary>
        ''' ファクス解像度機能
        ''' </summary>
        Public Property ResolutionCapability() As CResolutionCapability
            Get
                Return myResolutionCapability
            End Get
            Set(ByVal value As CResolutionCapability)
                ' Storing Nothing here makes Copy throw as well, because Copy calls
                ' ResolutionCapability.Copy. PaperCapability and Compression behave the same way.
                myResolutionCapability = value
            End Set
        End Property

        ''' <summary>
        'ファクス用紙種類機能
        ''' </summary>
        Private myPaperCapability As New CPaperCapability
        ''' <summary>
        ''' ファクス用紙種類機能
        ''' </summary>
        Public Property PaperCapability() As CPaperCapability
            Get
                Return myPaperCapability
            End Get
            Set(ByVal value As CPaperCapability)
                myPaperCapability = value
            End Set
        End Property

        ''' <summary>
        'カラー画像圧縮モード機能
        ''' </summary>
        Private myCompression As New CCompression
        ''' <summary>
        ''' カラー画像圧縮モード機能
        ''' </summary>
        Public Property Compression() As CCompression
            Get
                Return myCompression
            End Get
            Set(ByVal value As CCompression)
                myCompression = value
            End Set
        End Property
#End Region

#Region "Copy"
        ''' <summary>
        '''Copy
        ''' </summary>
        Public Function Copy() As CCapability
            ' Starts with fresh defaults, all four of which are replaced below.
            Dim objInfo As New CCapability
            With objInfo
                .IfaxCapability = Me.IfaxCapability
                ' Each nested member is obtained from its own Copy call rather than by assigning
                ' this instance's object, unlike IfaxCapability above.
                .ResolutionCapability = Me.ResolutionCapability.Copy
                .PaperCapability = Me.PaperCapability.Copy
                .Compression = Me.Compression.Copy
            End With
            Return objInfo
        End Function
#End Region

#Region "Equals"
        ''' <summary>
        ''' Equals
        ''' </summary>
        Public Function Equals(ByVal objInfo As CCapability) As Boolean
            ' A Nothing argument throws NullReferenceException at .IfaxCapability instead of
            ' returning False.
            With objInfo
                'IFAX機能
                If Me.IfaxCapability.Equals(.IfaxCapability) = False Then
                    Return False
                End If
                'ファクス解像度機能
                If Me.ResolutionCapability.Equals(.ResolutionCapability) = False Then
                    ' Whether two resolution settings match is decided entirely by
                    ' CResolutionCapability's own Equals, not by comparing references here.
                    Return False
                End If
                'ファクス用紙種類機能
                If Me.PaperCapability.Equals(.PaperCapability) = False Then
                    Return False
                End If
                'カラー画像圧縮モード機能
                If Me.Compression.Equals(.Compression) = False Then
                    Return False
                End If
            End With
            ' Reached only when all four members matched.
            Return True
        End Function
#End Region
    End Class

#End Region
End Namespace
