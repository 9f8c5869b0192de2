' Wraps one xsd:schema from a WSDL and holds its top-level elements, the root level of the tree
' CDescriptionDataInfo builds.
Imports System.Xml.Schema

Namespace Define.Schema.Info.Parameter
''' <summary>xsd:schemaのクラス
''' </summary>
''' <remarks></remarks>
Public Class CSchema
    Private myXmlSchema As XmlSchema
    ''' <summary>
    ''' Starts empty and receives a CElement for each top-level element of the schema, in document
    ''' order.
    ''' </summary>
    Private mySchemas As New ArrayList

    ''' <summary>xsd:schemaオブジェクト
    ''' </summary>
    ''' <value>xsd:schemaオブジェクト</value>
    ''' <returns>xsd:schemaオブジェクト</returns>
    ''' <remarks></remarks>
    Public Property SchemaElement() As XmlSchema
        Get
            Return myXmlSchema
        End Get
        Set(ByVal value As XmlSchema)
            myXmlSchema = value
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
