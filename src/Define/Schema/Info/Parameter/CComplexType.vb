' Wraps one xsd:complexType from a loaded schema together with the nodes built beneath it, one
' level of the tree CDescriptionDataInfo builds and searches.
Imports System.Xml.Schema

Namespace Define.Schema.Info.Parameter
''' <summary>xsd:complexTypeのクラス
''' </summary>
''' <remarks></remarks>
Public Class CComplexType
    Private myXmlSchemaComplexType As XmlSchemaComplexType
    ''' <summary>
    ''' Starts as an empty list; CDescriptionDataInfo fills it with CElement nodes for the type's
    ''' child elements.
    ''' </summary>
    Private mySchemas As New ArrayList
    ''' <summary>xsd:complexTypeオブジェクト
    ''' </summary>
    ''' <value>xsd:complexTypeオブジェクト</value>
    ''' <returns>xsd:complexTypeオブジェクト</returns>
    ''' <remarks></remarks>
    Public Property SchemaComplexType() As XmlSchemaComplexType
        Get
            Return myXmlSchemaComplexType
        End Get
        Set(ByVal value As XmlSchemaComplexType)
            myXmlSchemaComplexType = value
        End Set
    End Property
    ''' <summary>子要素を取得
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
