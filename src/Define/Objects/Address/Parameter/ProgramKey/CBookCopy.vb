' Holds the book copy settings: an enable flag item, a book copy type item and a binding item, all
' CDefineItem values created at construction. Copy assigns them to a new CBookCopy, and Equals
' compares them in that same order, stopping at the first difference.
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter


Namespace Define.Objects.Address.Parameter.ProgramKey

#Region "ブックコピー情報"
    ''' <summary>
    ''' ブックコピー情報
    ''' </summary>
    Public Class CBookCopy
#Region "初期化"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
        End Sub
#End Region
#Region "プロパティー"
        ''' <summary>
        ''' ブックコピーの有効化フラグ
        ''' </summary>
        Private myEnable As New CDefineItem
        ''' <summary>
        ''' ブックコピーの有効化フラグ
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
        ''' ブックコピーのタイプ
        ''' </summary>
        Private myBookCopyType As New CDefineItem
        ''' <summary>
        ''' ブックコピーのタイプ
        ''' </summary>
        Public Property BookCopyType() As CDefineItem
            Get
                Return myBookCopyType
            End Get
            Set(ByVal value As CDefineItem)
                myBookCopyType = value
            End Set
        End Property

        ''' <summary>
        ''' とじしろ/パンチ情報
        ''' </summary>
        Private myBind As New CDefineItem
        ''' <summary>
        ''' とじしろ/パンチ情報
        ''' </summary>
        Public Property Bind() As CDefineItem
            Get
                ' Bind here is a single CDefineItem, not a CBind object. Copy therefore passes it
                ' over by plain assignment rather than through CBind.Copy, and Equals uses
                ' CDefineItem's own Equals.
                Return myBind
            End Get
            Set(ByVal value As CDefineItem)
                myBind = value
            End Set
        End Property
#End Region

#Region "Copy"
        ''' <summary>
        '''Copy
        ''' </summary>
        Public Function Copy() As CBookCopy
            ' Each property of the new object is overwritten below, so its constructor-made items
            ' never reach the caller.
            Dim objInfo As New CBookCopy
            With objInfo
                .Enable = Me.Enable
                .BookCopyType = Me.BookCopyType
                .Bind = Me.Bind
            End With
            Return objInfo
        End Function
#End Region

#Region "Equals"
        ''' <summary>
        ''' Equals
        ''' </summary>
        Public Function Equals(ByVal objInfo As CBookCopy) As Boolean
            ' objInfo must not be Nothing; otherwise the first access, .Enable, throws
            ' NullReferenceException.
            With objInfo
                'ブックコピーの有効化フラグ
                If Me.Enable.Equals(.Enable) = False Then
                    Return False
                End If
                'ブックコピーのタイプ
                If Me.BookCopyType.Equals(.BookCopyType) = False Then
                    Return False
                End If
                'とじしろ/パンチ情報
                If Me.Bind.Equals(.Bind) = False Then
                    Return False
                End If
            End With
            ' Reached only when the enable flag, the type and the binding item all matched.
            Return True
        End Function
#End Region
    End Class
#End Region
End Namespace
