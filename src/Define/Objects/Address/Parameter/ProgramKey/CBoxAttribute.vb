' Holds a box's individual attributes as three CDefineItem members: category, type and attribute.
' Copy builds a new CBoxAttribute from the same three items by plain assignment. Equals compares
' category, then type, then attribute, and returns False at the first difference.
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.ProgramKey

#Region "BOX個別属性"
    ''' <summary>
    ''' BOX個別属性
    ''' </summary>
    Public Class CBoxAttribute
#Region "初期化"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
        End Sub
#End Region

#Region "プロパティー"
        ''' <summary>
        '分類
        ''' </summary>
        Private myCategory As New CDefineItem
        ''' <summary>
        ''' 分類
        ''' </summary>
        Public Property Category() As CDefineItem
            Get
                Return myCategory
            End Get
            Set(ByVal value As CDefineItem)
                myCategory = value
            End Set
        End Property

        ''' <summary>
        '種類
        ''' </summary>
        Private myType As New CDefineItem
        ''' <summary>
        ''' 種類
        ''' </summary>
        Public Property Type() As CDefineItem
            Get
                ' The property is named Type and returns a CDefineItem. Within this class, .Type
                ' in Copy and Equals refers to this property, not to System.Type.
                Return myType
            End Get
            Set(ByVal value As CDefineItem)
                myType = value
            End Set
        End Property

        ''' <summary>
        '属性
        ''' </summary>
        Private myAttribute As New CDefineItem
        ''' <summary>
        ''' 属性
        ''' </summary>
        Public Property Attribute() As CDefineItem
            Get
                Return myAttribute
            End Get
            Set(ByVal value As CDefineItem)
                myAttribute = value
            End Set
        End Property
#End Region
#Region "Copy"
        ''' <summary>
        ''' Copy
        ''' </summary>
        Public Function Copy() As CBoxAttribute
            ' The copy is a separate CBoxAttribute, so replacing its Category afterwards leaves
            ' this instance's Category as it was.
            Dim objInfo As New CBoxAttribute
            With objInfo
                .Category = Me.Category
                .Type = Me.Type
                .Attribute = Me.Attribute
            End With
            Return objInfo
        End Function
#End Region

#Region "Equals"
        ''' <summary>
        ''' Equals
        ''' </summary>
        Public Function Equals(ByVal objInfo As CBoxAttribute) As Boolean
            ' A Nothing argument throws NullReferenceException at .Category, and a Nothing member
            ' on this instance throws when its Equals is called.
            With objInfo
                '分類
                If Me.Category.Equals(.Category) = False Then
                    Return False
                End If
                '種類
                If Me.Type.Equals(.Type) = False Then
                    Return False
                End If
                '属性
                If Me.Attribute.Equals(.Attribute) = False Then
                    Return False
                End If
            End With
            ' True only if all three members matched.
            Return True
        End Function
#End Region
    End Class
#End Region
End Namespace
