' Loads one WSDL file and builds a tree of wrapper objects over its XML schemas, so that the
' parameter layout of an element can be looked up by name. The constructor reads the file, makes
' one CSchema per schema and hands its items to setXMLSchemaOBjects. That method adds top-level
' elements as CElement nodes and flattens complex-content extensions. It then calls setComplexType
' to hang matching complex types and their child elements under each element, and afterwards
' setSimpleType to attach simple types. Types are matched to elements by local name only, and
' SearchSehemas walks the finished tree depth-first. The loaded schema objects are altered in
' place while the tree is built.
Imports System.Web.Services.Description
Imports System.Windows.Forms
Imports System.Xml.Schema
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Utilitys

Namespace Define.Schema.Info
''' <summary>CDescriptionDataInfoのクラス
''' </summary>
''' <remarks></remarks>
Public Class CDescriptionDataInfo

    Private mySerializ As Boolean
    Private myServiceDescription As System.Web.Services.Description.ServiceDescription
    ''' <summary>
    ''' One CSchema per xsd:schema in the WSDL types section, in document order. SearchSehemas tries
    ''' them in this order and returns the first hit.
    ''' </summary>
    Private mySchemas As New ArrayList
    ''' <summary>
    ''' Only used as the constructor's loop counter over the schemas.
    ''' </summary>
    Private myNowSetIndex As Integer
    ''' <summary>
    ''' Complex types currently being expanded by setComplexType.
    ''' </summary>
    Private myExpandingTypes As ArrayList

    ''' <summary>
    ''' サービス名称
    ''' </summary>
    ''' <value>サービス名称</value>
    ''' <returns>サービス名称</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ServiceName() As String
        Get
            ' Takes the first service declared in the WSDL; any further services are not reflected
            ' in this name.
            Return myServiceDescription.Services(0).Name
        End Get
    End Property

    ''' <summary>
    ''' 読み込んだWSDLをオブジェクト化しているか？
    ''' </summary>
    ''' <value>読み込んだWSDLをオブジェクト化しているか？</value>
    ''' <returns>読み込んだWSDLをオブジェクト化しているか？</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IsSerializ() As Boolean
        Get
            Return mySerializ
        End Get
    End Property

    ''' <summary>コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal strSearviceFileName As String)
        'WSDLの読み込み
        Me.myServiceDescription = DirectCast(ServiceDescription.Read(DefineFileController.WSDLFolderPath & "\" & strSearviceFileName), ServiceDescription)

        Dim item As Parameter.CSchema = Nothing
        ' With no schemas this is -1, the loop body never runs and mySchemas stays empty.
        Dim itemCount As Integer = Me.myServiceDescription.Types.Schemas.Count - 1
        For myNowSetIndex = 0 To itemCount
            item = New Parameter.CSchema
            item.SchemaElement = Me.myServiceDescription.Types.Schemas(myNowSetIndex)
            Me.mySchemas.Add(item)
            ' The items are expanded into item.Schemas, the child list of the CSchema just stored,
            ' so the tree grows under the entry already in mySchemas.
            Call setXMLSchemaOBjects(item.Schemas, Me.myServiceDescription.Types.Schemas(myNowSetIndex).Items)
        Next
    End Sub

    ''' <summary>スキーマオブジェクトの設定
    ''' </summary>
    ''' <param name="objSetSchema">設定先（親）</param>
    ''' <param name="objXmlSchemaObjectCollection">設定元データ一覧</param>
    ''' <remarks></remarks>
    Private Sub setXMLSchemaOBjects(ByVal objSetSchema As ArrayList, ByVal objXmlSchemaObjectCollection As XmlSchemaObjectCollection)
        ' Top-level complex and simple types are gathered first and applied only after every item
        ' has been seen. A type declared after the element that uses it is still matched.
        Dim ComplexTypes As New ArrayList
        Dim SimpleTypes As New ArrayList
        For i As Integer = 0 To objXmlSchemaObjectCollection.Count - 1
            ' Items are classified by runtime type name; any item kind other than element, complex
            ' type or simple type is ignored.
            Dim name As String = objXmlSchemaObjectCollection(i).GetType().Name
            If name = "XmlSchemaElement" Then
                Call setElement(objSetSchema, CType(objXmlSchemaObjectCollection(i), XmlSchemaElement))
            ElseIf name = "XmlSchemaComplexType" Then
                ComplexTypes.Add(objXmlSchemaObjectCollection(i))
            ElseIf name = "XmlSchemaSimpleType" Then
                SimpleTypes.Add(objXmlSchemaObjectCollection(i))
            End If
        Next
        If ComplexTypes IsNot Nothing Then
            ' The upper bound is fixed when the loop starts. Types appended to ComplexTypes inside
            ' this loop are not rescanned here, but they are still passed to setComplexType below.
            For j As Integer = 0 To ComplexTypes.Count - 1
                Dim compelxType As XmlSchemaComplexType = DirectCast(ComplexTypes(j), XmlSchemaComplexType)
                If compelxType.Particle IsNot Nothing Then
                    Dim objParticleName As String = compelxType.Particle.GetType().Name
                    ' Only complex types whose content is an xsd:all are scanned for inline
                    ' extensions; sequences and other particles are left unchanged.
                    If objParticleName = "XmlSchemaAll" Then
                        Dim objXmlSchemaAll As XmlSchemaAll = DirectCast(compelxType.Particle, XmlSchemaAll)
                        For k As Integer = 0 To objXmlSchemaAll.Items.Count - 1
                            If objXmlSchemaAll.Items(k).GetType().Name = "XmlSchemaElement" Then
                                Dim objXmlSchemaElement As XmlSchemaElement = DirectCast(objXmlSchemaAll.Items(k), XmlSchemaElement)

                                ' Looks for a child element declared with an inline complex type
                                ' that extends a base type through complex content.
                                If objXmlSchemaElement.SchemaType IsNot Nothing Then
                                    If objXmlSchemaElement.SchemaType.GetType().Name = "XmlSchemaComplexType" Then
                                        Dim objComplexTypeItem As XmlSchemaComplexType = DirectCast(objXmlSchemaElement.SchemaType, XmlSchemaComplexType)
                                        If objComplexTypeItem.ContentModel IsNot Nothing Then
                                            If objComplexTypeItem.ContentModel.Content IsNot Nothing Then
                                                If objComplexTypeItem.ContentModel.Content.GetType().Name = "XmlSchemaComplexContentExtension" Then
                                                    Dim objXmlSchemaComplexContentExtension As XmlSchemaComplexContentExtension = DirectCast(objComplexTypeItem.ContentModel.Content, XmlSchemaComplexContentExtension)
                                                    ' The inline extension is flattened: the element now
                                                    ' names the base type, the extension content is
                                                    ' dropped, and the inline type becomes a named type
                                                    ' called after the element. For an element Foo whose
                                                    ' inline type extends tns:Bar, Foo is afterwards
                                                    ' typed Bar and a type named Foo joins the list.
                                                    objXmlSchemaElement.SchemaTypeName = objXmlSchemaComplexContentExtension.BaseTypeName
                                                    objComplexTypeItem.ContentModel = Nothing
                                                    Dim objXmlSchemaComplexType As XmlSchemaComplexType = DirectCast(objXmlSchemaElement.SchemaType, XmlSchemaComplexType)
                                                    objXmlSchemaComplexType.Name = objXmlSchemaElement.Name
                                                    ComplexTypes.Add(objXmlSchemaElement.SchemaType)
                                                    ' Clearing the inline type leaves the element typed
                                                    ' only by name, which is the form setComplexType
                                                    ' matches on.
                                                    objXmlSchemaElement.SchemaType = Nothing
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Next
        End If

        ' Complex types must be attached before simple types. setSimpleType walks the CElement and
        ' CComplexType tree that setComplexType builds, and only reaches nested elements through
        ' it.
        If objSetSchema IsNot Nothing And ComplexTypes IsNot Nothing Then
            Call setComplexType(objSetSchema, ComplexTypes)
        End If
        If objSetSchema IsNot Nothing And SimpleTypes IsNot Nothing Then
            Call setSimpleType(objSetSchema, SimpleTypes)
        End If
    End Sub

    ''' <summary>エレメントの設定
    ''' </summary>
    ''' <param name="objSetSchema">設定先（親）</param>
    ''' <param name="objXmlSchemaElement">設定するデータ</param>
    ''' <remarks></remarks>
    Private Sub setElement(ByVal objSetSchema As ArrayList, ByVal objXmlSchemaElement As XmlSchemaElement)
        ' Stores a reference to the schema element, not a copy, so later changes made by
        ' setSimpleType act on the loaded schema itself.
        Dim element As New Parameter.CElement
        element.SchemaElement = objXmlSchemaElement
        objSetSchema.Add(element)
    End Sub

    ''' <summary>設定済みエレメント下にコンプレックスタイプを設定
    ''' </summary>
    ''' <param name="objSetSchema">設定先（親）</param>
    ''' <param name="objComplexTypes">設定するデータ</param>
    ''' <remarks></remarks>
    Private Sub setComplexType(ByVal objSetSchema As ArrayList, ByVal objComplexTypes As ArrayList)
        ' Created on first use and shared across the whole recursion. Each type is added before
        ' descending into it and removed afterwards, so the list holds just the chain of types
        ' currently open.
        If myExpandingTypes Is Nothing Then
            myExpandingTypes = New ArrayList
        End If
        ' Every entry is cast to CElement. This holds because both callers pass lists that are
        ' filled only through setElement.
        For setSchemaIndex As Integer = 0 To objSetSchema.Count - 1
            Dim objElement As Parameter.CElement = DirectCast(objSetSchema(setSchemaIndex), Parameter.CElement)
            For objComplexTypeIndex As Integer = 0 To objComplexTypes.Count - 1
                If objComplexTypes(objComplexTypeIndex).GetType().Name = "XmlSchemaComplexType" Then
                    Dim objSchemaComplexType As XmlSchemaComplexType = DirectCast(objComplexTypes(objComplexTypeIndex), XmlSchemaComplexType)
                    ' Compares local names only, ignoring namespaces. An element typed tns:Address
                    ' matches any complex type named Address, and each same-named type in the list
                    ' is added as a separate child.
                    If objElement.SchemaElement.SchemaTypeName.Name = objSchemaComplexType.Name Then
                        Dim complextTypeItem As New Parameter.CComplexType
                        ' A new wrapper is made for every match while the XmlSchemaComplexType
                        ' itself is shared. The same type used by two elements appears as two
                        ' CComplexType nodes.
                        complextTypeItem.SchemaComplexType = objSchemaComplexType
                        '親エレメントの子としてコンプレックスタイプを設定
                        objElement.Schemas.Add(complextTypeItem)

                        If objSchemaComplexType.Particle IsNot Nothing Then
                            ' An xsd:all contributes all its items as child elements, and a
                            ' sequence contributes only its direct element items, skipping any
                            ' other kind of item. Other particle kinds add no children.
                            Select Case objSchemaComplexType.Particle.GetType().Name
                                Case "XmlSchemaAll"
                                    Dim objXmlSchemaAll As XmlSchemaAll = DirectCast(objSchemaComplexType.Particle, XmlSchemaAll)
                                    For i As Integer = 0 To objXmlSchemaAll.Items.Count - 1
                                        setElement(complextTypeItem.Schemas, DirectCast(objXmlSchemaAll.Items(i), XmlSchemaElement))
                                    Next
                                Case "XmlSchemaSequence"
                                    Dim objXmlSchemaSequence As XmlSchemaSequence = DirectCast(objSchemaComplexType.Particle, XmlSchemaSequence)
                                    For i As Integer = 0 To objXmlSchemaSequence.Items.Count - 1
                                        If TypeOf objXmlSchemaSequence.Items(i) Is XmlSchemaElement Then
                                            setElement(complextTypeItem.Schemas, DirectCast(objXmlSchemaSequence.Items(i), XmlSchemaElement))
                                        End If
                                    Next
                            End Select
                            '再帰処理
                            If complextTypeItem.Schemas IsNot Nothing AndAlso complextTypeItem.Schemas.Count > 0 _
                                AndAlso Not myExpandingTypes.Contains(objSchemaComplexType) Then
                                ' Recursion stops when no nested element matches a type, or when
                                ' the type is already being expanded further up.
                                myExpandingTypes.Add(objSchemaComplexType)
                                ' Recurses so the child elements get their own types attached. For
                                ' a type Node whose child element is also typed Node, that child
                                ' gets one more Node wrapper holding its direct elements.
                                ' Expansion stops there because Node is already in
                                ' myExpandingTypes.
                                Call setComplexType(complextTypeItem.Schemas, objComplexTypes)
                                ' Removing the type after the call lets it be expanded again on a
                                ' sibling branch; only nesting of a type inside itself is cut off.
                                myExpandingTypes.Remove(objSchemaComplexType)
                            End If
                        End If
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>設定済みエレメント下にシンプルタイプを設定
    ''' </summary>
    ''' <param name="objSetSchema">設定先（親）</param>
    ''' <param name="objSimpleTypes">設定するデータ</param>
    ''' <remarks></remarks>
    Private Sub setSimpleType(ByVal objSetSchema As ArrayList, ByVal objSimpleTypes As ArrayList)
        ' Both CElement and CComplexType nodes are descended, so every element at any depth is
        ' checked against every simple type.
        For setSchemaIndex As Integer = 0 To objSetSchema.Count - 1
            Select Case objSetSchema(setSchemaIndex).GetType().Name
                Case "CElement"
                    Dim objElement As Parameter.CElement = DirectCast(objSetSchema(setSchemaIndex), Parameter.CElement)
                    For objComplexTypeIndex As Integer = 0 To objSimpleTypes.Count - 1
                        If objSimpleTypes(objComplexTypeIndex).GetType().Name = "XmlSchemaSimpleType" Then
                            Dim objSchemaSimpleType As XmlSchemaSimpleType = DirectCast(objSimpleTypes(objComplexTypeIndex), XmlSchemaSimpleType)
                            If objElement.SchemaElement.SchemaTypeName.Name = objSchemaSimpleType.Name Then
                                ' If the element already carries a differently named type, a modal
                                ' message box reading Error is shown. The type is then replaced
                                ' anyway and construction continues.
                                If objElement.SchemaElement.SchemaType IsNot Nothing Then
                                    If objElement.SchemaElement.SchemaType.Name <> objSchemaSimpleType.Name Then
                                        MessageBox.Show("Error")
                                    End If
                                End If
                                objElement.SchemaElement.SchemaType = DirectCast(objSchemaSimpleType, XmlSchemaType)
                            End If

                            ' Runs for every simple type, matched or not. When the element's
                            ' simple type is a restriction whose base name equals the current
                            ' simple type, that type is linked into the restriction's BaseType.
                            ' For a type attached by the match above, this only happens if its
                            ' base comes later in objSimpleTypes.
                            If objElement.SchemaElement.SchemaType IsNot Nothing Then
                                If objElement.SchemaElement.SchemaType.GetType().Name = "XmlSchemaSimpleType" Then
                                    Dim objXmlSchemaSimpleType As XmlSchemaSimpleType = DirectCast(objElement.SchemaElement.SchemaType, XmlSchemaSimpleType)
                                    If objXmlSchemaSimpleType IsNot Nothing Then
                                        If objXmlSchemaSimpleType.Content.GetType().Name = "XmlSchemaSimpleTypeRestriction" Then
                                            Dim objXmlSchemaSimpleTypeRestriction As XmlSchemaSimpleTypeRestriction = DirectCast(objXmlSchemaSimpleType.Content, XmlSchemaSimpleTypeRestriction)
                                            If objXmlSchemaSimpleTypeRestriction IsNot Nothing Then
                                                If objXmlSchemaSimpleTypeRestriction.BaseTypeName.Name = objSchemaSimpleType.Name Then
                                                    objXmlSchemaSimpleTypeRestriction.BaseType = DirectCast(objSchemaSimpleType, XmlSchemaSimpleType)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                    ' The element's children are CComplexType nodes, handled by the branch below,
                    ' which in turn reaches the nested elements.
                    Call setSimpleType(objElement.Schemas, objSimpleTypes)
                Case "CComplexType"
                    Dim objComplexType As Parameter.CComplexType = DirectCast(objSetSchema(setSchemaIndex), Parameter.CComplexType)
                    Call setSimpleType(objComplexType.Schemas, objSimpleTypes)
            End Select
        Next
    End Sub

    ''' <summary>エレメントオブジェクトの検索
    ''' </summary>
    ''' <param name="strElementName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function SearchSehemas(ByVal strElementName As String) As ArrayList
        For schemaIndex As Integer = 0 To Me.mySchemas.Count - 1
            ' Searches by element name. searchSchema also returns a CComplexType whose type name
            ' equals the text, so such a type is returned instead if it is reached first.
            Dim objElement As Object = Me.searchSchema(DirectCast(mySchemas(schemaIndex), Parameter.CSchema).Schemas, strElementName, True)
            If objElement IsNot Nothing Then
                Select Case objElement.GetType().Name
                    Case "CElement"
                        ' For a leaf element, a one-item list holding that element is returned.
                        If DirectCast(objElement, Parameter.CElement).Schemas.Count = 0 Then
                            Dim objResult As New ArrayList
                            objResult.Add(objElement)
                            Return objResult
                        End If
                        ' An element with attached types returns its own child list, which holds
                        ' CComplexType nodes rather than elements. It is the live list from the
                        ' tree, so changing it changes the tree.
                        Return DirectCast(objElement, Parameter.CElement).Schemas
                    Case "CComplexType"
                        ' A complex type returns its list of child CElement nodes, again the live
                        ' list from the tree.
                        Return DirectCast(objElement, Parameter.CComplexType).Schemas
                End Select
            End If
        Next
        ' Callers get Nothing, not an empty list, when no schema contains the name.
        Return Nothing
    End Function

    ''' <summary>スキーマオブジェクトの検索
    ''' </summary>
    ''' <param name="objSchema">検索対象のスキーマオブジェクト一覧</param>
    ''' <param name="strSearchValue">検索条件</param>
    ''' <param name="blnElementName">エレメントの名前で検索するか</param>
    ''' <returns>検索結果オブジェクト</returns>
    ''' <remarks></remarks>
    Private Function searchSchema(ByVal objSchema As ArrayList, ByVal strSearchValue As String, Optional ByVal blnElementName As Boolean = False) As Object
        ' Searches depth-first in pre-order: each node is tested before its children and the first
        ' hit ends the search. With top-level elements A and B, every node under A is checked
        ' before B.
        For i As Integer = 0 To objSchema.Count - 1
            Select Case objSchema(i).GetType().Name
                Case "CElement"
                    Dim element As Parameter.CElement = DirectCast(objSchema(i), Parameter.CElement)
                    If blnElementName Then
                        If element.SchemaElement.Name = strSearchValue Then
                            Return objSchema(i)
                        End If
                    Else
                        ' In type mode the element's type local name is compared, so the first
                        ' element of that type is returned.
                        If element.SchemaElement.SchemaTypeName.Name = strSearchValue Then
                            Return objSchema(i)
                        End If
                    End If
                    Dim tmpSearch As Object = searchSchema(element.Schemas, strSearchValue, blnElementName)
                    If tmpSearch IsNot Nothing Then
                        Return tmpSearch
                    End If
                Case "CComplexType"
                    Dim complexType As Parameter.CComplexType = DirectCast(objSchema(i), Parameter.CComplexType)
                    ' Complex types are matched by their own name in both modes, whatever
                    ' blnElementName says.
                    If complexType.SchemaComplexType.Name = strSearchValue Then
                        Return objSchema(i)
                    End If
                    Dim tmpSearch As Object = searchSchema(complexType.Schemas, strSearchValue, blnElementName)
                    If tmpSearch IsNot Nothing Then
                        Return tmpSearch
                    End If
                Case Else
            End Select
        Next
        Return Nothing
    End Function

End Class
End Namespace
