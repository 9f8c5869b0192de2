' Wraps one xsd:element from a loaded schema and keeps the nodes that CDescriptionDataInfo
' attaches beneath it.
Imports System.Xml.Schema

Namespace Define.Schema.Info.Parameter
''' <summary>xsd:elementのクラス
''' </summary>
''' <remarks></remarks>
Public Class CElement
    Private myXmlSchemaElement As XmlSchemaElement
    ''' <summary>
    ''' Starts empty. CDescriptionDataInfo adds a CComplexType for each complex type whose name
    ''' matches the element's type name, so an empty list marks a leaf element.
    ''' </summary>
    Private mySchemas As New ArrayList

    ''' <summary>xsd:elementオブジェクト
    ''' </summary>
    ''' <value>xsd:elementオブジェクト</value>
    ''' <returns>xsd:elementオブジェクト</returns>
    ''' <remarks></remarks>
    Public Property SchemaElement() As XmlSchemaElement
        Get
            Return myXmlSchemaElement
        End Get
        Set(ByVal value As XmlSchemaElement)
            myXmlSchemaElement = value
        End Set
    End Property

    ''' <summary>子要素
    ''' </summary>
    ''' <value>子要素</value>
    ''' <returns>子要素</returns>
    ''' <remarks></remarks>
    Public Property Schemas() As ArrayList
        Get
            Return mySchemas
        End Get
        Set(ByVal value As ArrayList)
            mySchemas = value
        End Set
    End Property

End Class
End Namespace
