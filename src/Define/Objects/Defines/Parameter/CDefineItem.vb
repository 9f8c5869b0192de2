' Describes the validation rules of one setting item: its type name, whether it is checked and
' required, length and value bounds, allowed values and regex patterns. SetElement fills these
' from an XML Schema element and its simple type restriction. SetItems overlays values taken from
' a string array, and when it is called after SetElement, each of its non-empty cells replaces the
' schema-derived value. Copy is shallow, and Equals compares the scalar rules and the identity of
' the two lists.
Imports SchemaInfo = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Schema.Info.Parameter

Namespace Define.Objects.Defines.Parameter
Public Class CDefineItem

    ''' <summary>
    ''' An empty string in this and the other String rule fields means not set; the base-level pass
    ''' in SetElement tests for exactly that.
    ''' </summary>
    Private myTypeName As String = ""
    ''' <summary>
    ''' Defaults to True, so an item is checked unless SetItems receives "1" in its cell 2.
    ''' </summary>
    Private myItemCheck As Boolean = True
    Private myNecessary As Boolean = False
    ''' <summary>
    ''' Lengths and bounds are kept as the schema or input text; nothing here parses them as numbers
    ''' or checks that a minimum is below its maximum.
    ''' </summary>
    Private myMinLength As String = ""
    Private myMaxLength As String = ""
    Private myMin As String = ""
    Private myMax As String = ""
    ''' <summary>
    ''' Starts empty; SetElement appends enumeration values to it, while SetItems replaces it with a
    ''' new list.
    ''' </summary>
    Private myEnumValue As New ArrayList
    Private myFormatCheckPattern As String = ""
    ''' <summary>
    ''' Holds the schema element last passed to SetElement; Copy shares it and Equals ignores it.
    ''' </summary>
    Private myElement As New SchemaInfo.CElement
    Private myFormatPattern As New ArrayList

    'XMLTypenameプロパティ
    Public Property TypeName() As String
        Set(ByVal aryTypeName As String)
            myTypeName = aryTypeName
        End Set
        Get
            Return myTypeName
        End Get
    End Property

    'チェックプロパティ
    Public Property ItemCheck() As Boolean
        Set(ByVal aryBoolean As Boolean)
            myItemCheck = aryBoolean
        End Set
        Get
            Return myItemCheck
        End Get
    End Property

    '必須プロパティ
    Public Property Necessary() As Boolean
        Set(ByVal aryBoolean As Boolean)
            myNecessary = aryBoolean
        End Set
        Get
            Return myNecessary
        End Get
    End Property
    '文字長プロパティ「最小」
    Public Property MinLength() As String
        Set(ByVal aryString As String)
            myMinLength = aryString
        End Set
        Get
            Return myMinLength
        End Get
    End Property
    '文字長プロパティ「最大」
    Public Property MaxLength() As String
        Set(ByVal aryString As String)
            myMaxLength = aryString
        End Set
        Get
            Return myMaxLength
        End Get
    End Property
    '値範囲プロパティ「最小」
    Public Property Min() As String
        Set(ByVal aryString As String)
            myMin = aryString
        End Set
        Get
            Return myMin
        End Get
    End Property
    '値範囲プロパティ「最大」
    Public Property Max() As String
        Set(ByVal aryString As String)
            myMax = aryString
        End Set
        Get
            Return myMax
        End Get
    End Property
    '選択肢プロパティ
    Public Property EnumValue() As ArrayList
        Set(ByVal aryValue As ArrayList)
            myEnumValue = aryValue
        End Set
        Get
            Return myEnumValue
        End Get
    End Property
    '正規表現プロパティ
    Public Property FormatCheckPattern() As String
        Set(ByVal aryValue As String)
            myFormatCheckPattern = aryValue
        End Set
        Get
            Return myFormatCheckPattern
        End Get
    End Property
    '正規表現プロパティ
    Public Property FormatPattern() As ArrayList
        Set(ByVal aryValue As ArrayList)
            myFormatPattern = aryValue
        End Set
        Get
            Return myFormatPattern
        End Get
    End Property

    Public Property Element() As SchemaInfo.CElement
        Set(ByVal aryOBJ As SchemaInfo.CElement)
            myElement = aryOBJ
        End Set
        Get
            Return myElement
        End Get
    End Property

    ''' <summary>
    ''' Shallow: EnumValue, FormatPattern and Element are passed by reference, so adding to a list
    ''' on the copy also changes the original until SetItems gives one of them a new list.
    ''' </summary>
    Public Function Copy() As CDefineItem
        Dim objInstance As New CDefineItem
        With objInstance
            .TypeName = Me.TypeName
            .ItemCheck = Me.ItemCheck
            .Necessary = Me.Necessary
            .MinLength = Me.MinLength
            .MaxLength = Me.MaxLength
            .Min = Me.Min
            .Max = Me.Max
            .EnumValue = Me.EnumValue
            .FormatCheckPattern = Me.FormatCheckPattern
            .FormatPattern = Me.FormatPattern
            .Element = Me.Element
        End With

        Return objInstance
    End Function

    ''' <summary>
    ''' Strings compare with String.Equals, which is ordinal and case-sensitive, so "10" and "010"
    ''' differ. Element is not compared, and a Nothing argument throws.
    ''' </summary>
    Public Function Equals(ByVal objInfo As CDefineItem) As Boolean

        With objInfo
            'XMLTypenameプロパティ
            If Not Me.TypeName.Equals(.TypeName) Then
                Return False
            End If
            'チェックプロパティ
            If Not Me.ItemCheck.Equals(.ItemCheck) Then
                Return False
            End If
            '必須プロパティ
            If Not Me.Necessary.Equals(.Necessary) Then
                Return False
            End If
            '文字長プロパティ「最小」
            If Not Me.MinLength.Equals(.MinLength) Then
                Return False
            End If
            '文字長プロパティ「最大」
            If Not Me.MaxLength.Equals(.MaxLength) Then
                Return False
            End If
            '値範囲プロパティ「最小」
            If Not Me.Min.Equals(.Min) Then
                Return False
            End If
            '値範囲プロパティ「最大」
            If Not Me.Max.Equals(.Max) Then
                Return False
            End If
            '選択肢プロパティ
            If Not Me.EnumValue.Equals(.EnumValue) Then
                Return False
            End If
            '正規表現プロパティ（文字列）
            If Not Me.FormatCheckPattern.Equals(.FormatCheckPattern) Then
                Return False
            End If
            '正規表現プロパティ（配列）
            If Not Me.FormatPattern.Equals(.FormatPattern) Then
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Element is stored first, even when it is Nothing, and each early exit below leaves the
    ''' fields it does not reach unchanged.
    ''' </summary>
    Public Sub SetElement(ByVal objElement As SchemaInfo.CElement)
        Me.Element = objElement
        If objElement Is Nothing Then
            'Elementに値をセットしなければ終了
            Exit Sub
        End If
        ' Only an explicit "0" makes the item optional; any other text lands in the Else branch,
        ' and so does a missing value, because Visual Basic compares Nothing as "".
        If objElement.SchemaElement.MinOccursString = "0" Then
            Me.Necessary = False
        Else
            Me.Necessary = True
        End If
        Dim aryEnumValues As New ArrayList
        Dim objSimpleType As System.Xml.Schema.XmlSchemaSimpleType
        objSimpleType = objElement.SchemaElement.SchemaType
        ' With no inline simple type the element refers to a named type: TypeName takes its local
        ' name, such as "string" for xs:string, and no facets are read.
        If objSimpleType Is Nothing Then
            If objElement.SchemaElement.SchemaTypeName IsNot Nothing Then
                Me.TypeName = objElement.SchemaElement.SchemaTypeName.Name
            End If
            Exit Sub
        End If
        If objSimpleType.Content Is Nothing Then
            Exit Sub
        End If
        Dim objSchemaSimpleTypeRestriction As System.Xml.Schema.XmlSchemaSimpleTypeRestriction
        objSchemaSimpleTypeRestriction = TryCast(objSimpleType.Content, System.Xml.Schema.XmlSchemaSimpleTypeRestriction)
        ' List and union contents are not restrictions, so TryCast gives Nothing and the method
        ' stops after the occurrence rule with TypeName unchanged.
        If objSchemaSimpleTypeRestriction Is Nothing Then
            Exit Sub
        End If
        ' For a restriction nested in inline base types, this is the base name at the innermost
        ' level.
        Me.TypeName = Me.getTypeName(objSchemaSimpleTypeRestriction)
        If objSchemaSimpleTypeRestriction IsNot Nothing Then
            Dim objFacets As System.Xml.Schema.XmlSchemaObjectCollection = objSchemaSimpleTypeRestriction.Facets
            If objFacets IsNot Nothing Then
                Dim i As Integer = 0
                For i = 0 To objFacets.Count - 1
                    Dim strName As String
                    strName = objFacets(i).GetType.Name
                    ' Facets are matched by runtime type name. Only inclusive bounds are read, and
                    ' exclusive bounds, digit facets and the rest fall through. A repeated bound
                    ' or length facet overwrites the earlier one, while enumerations and patterns
                    ' append.
                    Select Case strName
                        Case "XmlSchemaMinInclusiveFacet"
                            Dim objMinInclusiveFacet As System.Xml.Schema.XmlSchemaMinInclusiveFacet
                            objMinInclusiveFacet = objFacets(i)
                            If objMinInclusiveFacet.Value <> "" Then
                                Me.Min = objMinInclusiveFacet.Value
                            End If
                        Case "XmlSchemaMaxInclusiveFacet"
                            Dim objMaxInclusiveFacet As System.Xml.Schema.XmlSchemaMaxInclusiveFacet
                            objMaxInclusiveFacet = objFacets(i)
                            If objMaxInclusiveFacet.Value <> "" Then
                                Me.Max = objMaxInclusiveFacet.Value
                            End If
                        Case "XmlSchemaMinLengthFacet"
                            Dim objMinLengthFacet As System.Xml.Schema.XmlSchemaMinLengthFacet
                            objMinLengthFacet = objFacets(i)
                            If objMinLengthFacet.Value <> "" Then
                                Me.MinLength = objMinLengthFacet.Value
                            End If
                        Case "XmlSchemaMaxLengthFacet"
                            Dim objMaxLengthFacet As System.Xml.Schema.XmlSchemaMaxLengthFacet
                            objMaxLengthFacet = objFacets(i)
                            If objMaxLengthFacet.Value <> "" Then
                                Me.MaxLength = objMaxLengthFacet.Value
                            End If
                        Case "XmlSchemaEnumerationFacet"
                            Dim objEnumerationFacet As System.Xml.Schema.XmlSchemaEnumerationFacet
                            objEnumerationFacet = objFacets(i)
                            If objEnumerationFacet.Value <> "" Then
                                ' Values are added to whatever EnumValue already holds, so calling
                                ' SetElement twice on one item lists each value twice.
                                Me.EnumValue.Add(objEnumerationFacet.Value)
                            End If
                        Case "XmlSchemaPatternFacet"
                            Dim objPatternFacet As System.Xml.Schema.XmlSchemaPatternFacet
                            objPatternFacet = objFacets(i)
                            If objPatternFacet.Value <> "" Then
                                Me.FormatPattern.Add(objPatternFacet.Value)
                            End If
                    End Select
                Next
            End If
        End If
        ' Only one base level is read, and only its length and pattern facets. Its lengths are
        ' used only where no length is set yet: a derived maxLength of 10 over a base maxLength of 20
        ' leaves MaxLength "10". Its patterns follow the derived ones in FormatPattern.
        If objSchemaSimpleTypeRestriction.BaseType IsNot Nothing Then
            Dim objSimpleTypeRestriction As System.Xml.Schema.XmlSchemaSimpleType = objSchemaSimpleTypeRestriction.BaseType

            If objSimpleTypeRestriction IsNot Nothing Then
                Dim objSchemaSimpleTypeRestriction2 As System.Xml.Schema.XmlSchemaSimpleTypeRestriction = objSimpleTypeRestriction.Content

                If objSchemaSimpleTypeRestriction2 IsNot Nothing Then
                    Dim objFacets As System.Xml.Schema.XmlSchemaObjectCollection = objSchemaSimpleTypeRestriction2.Facets
                    Dim i As Integer = 0
                    For i = 0 To objFacets.Count - 1
                        Dim strName As String
                        strName = objFacets(i).GetType.Name
                        Select Case strName
                            Case "XmlSchemaMinLengthFacet"
                                Dim objMinLengthFacet As System.Xml.Schema.XmlSchemaMinLengthFacet
                                objMinLengthFacet = objFacets(i)
                                If objMinLengthFacet.Value <> "" AndAlso Me.MinLength = "" Then
                                    Me.MinLength = objMinLengthFacet.Value
                                End If
                            Case "XmlSchemaMaxLengthFacet"
                                Dim objMaxLengthFacet As System.Xml.Schema.XmlSchemaMaxLengthFacet
                                objMaxLengthFacet = objFacets(i)
                                If objMaxLengthFacet.Value <> "" AndAlso Me.MaxLength = "" Then
                                    Me.MaxLength = objMaxLengthFacet.Value
                                End If
                            Case "XmlSchemaPatternFacet"
                                Dim objPatternFacet As System.Xml.Schema.XmlSchemaPatternFacet
                                objPatternFacet = objFacets(i)
                                If objPatternFacet.Value <> "" Then
                                    Me.FormatPattern.Add(objPatternFacet.Value)
                                End If
                        End Select
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows BaseType, the inline simpleType of a restriction, downward while it has content, and
    ''' returns the base attribute's local name at the last level: a restriction whose inline base
    ''' restricts xs:token gives "token".
    ''' </summary>
    Private Function getTypeName(ByVal objSchemaSimpleTypeRestriction As System.Xml.Schema.XmlSchemaSimpleTypeRestriction) As String
        If objSchemaSimpleTypeRestriction.BaseType IsNot Nothing Then
            If objSchemaSimpleTypeRestriction.BaseType.Content IsNot Nothing Then
                Return getTypeName(objSchemaSimpleTypeRestriction.BaseType.Content)
            End If
        End If
        Return objSchemaSimpleTypeRestriction.BaseTypeName.Name
    End Function

    ''' <summary>
    ''' アイテム設定
    ''' </summary>
    Public Sub SetItems(ByVal aryItems() As String)
        'XMLタグ ボタンコントロールラベル(aryItems(1))はElement.SchemaElement.MetaInfoName
        If aryItems(2) <> "" Then
            ' Cells 2 to 9 are read, so the array needs at least ten elements or an
            ' IndexOutOfRangeException follows; cells 0 and 1 are not used here. An empty cell
            ' keeps the current value. For ItemCheck, "1" turns checking off and any other text
            ' turns it on.
            Me.ItemCheck = Not (aryItems(2) = "1")
        End If
        If aryItems(3) <> "" Then
            ' The opposite sense from ItemCheck: "1" makes the item necessary, and any other
            ' non-empty text makes it optional.
            Me.Necessary = (aryItems(3) = "1")
        End If

        If aryItems(4) <> "" Then
            Me.MinLength = aryItems(4)
        End If
        If aryItems(5) <> "" Then
            Me.MaxLength = aryItems(5)
        End If
        If aryItems(6) <> "" Then
            Me.Min = aryItems(6)
        End If
        If aryItems(7) <> "" Then
            Me.Max = aryItems(7)
        End If
        If aryItems(8) <> "" Then
            '正規表現プロパティは配列だがファイルからのセットは一要素のみ
            Me.FormatPattern = New ArrayList
            Me.FormatPattern.Add(aryItems(8))
        End If
        If aryItems(9) <> "" Then
            Dim aryValues() As String
            aryValues = aryItems(9).Split(","c)
            ' A new list replaces the old one, which also separates this item from a list it
            ' shared through Copy. Split keeps spaces, so "A, B" gives "A" and " B".
            Me.EnumValue = New ArrayList
            Dim i As Integer = 0
            For i = 0 To aryValues.GetUpperBound(0)
                Me.EnumValue.Add(aryValues(i))
            Next
        End If
    End Sub
End Class
End Namespace
