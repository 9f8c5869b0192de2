Namespace DisableCombination
''' <summary>
''' One rule: two setting paths (Item1, Item2), the values that form allowed or forbidden pairs for
''' them, and optional preconditions that decide whether the rule applies at all.
''' </summary>
Public Class CDisableDefineItem
    Private sName As String
    Private sItem1 As String
    Private sValue1 As String()
    Private sItem2 As String
    Private sValue2 As String()
    Private arrPrecondition As CPrecondition()
    ''' <summary>
    ''' False means Value1/Value2 describe forbidden pairs, True means allowed pairs;
    ''' CheckCombination branches on this.
    ''' </summary>
    Private bPermission As Boolean = False
    ''' <summary>
    ''' CheckCombination ignores the item entirely while this public field is False.
    ''' </summary>
    Public Entry As Boolean = True

    ''' <summary>
    ''' Each value array gets one empty element, so Copy and the BookCopy handling in
    ''' CheckCombination, which reads Value1(0) and Value2(0), always find an element.
    ''' </summary>
    Public Sub New()
        sName = ""
        sItem1 = ""
        ReDim sValue1(0)
        sValue1(0) = ""
        sItem2 = ""
        ReDim sValue2(0)
        sValue2(0) = ""
    End Sub

    ''' <summary>
    ''' The single Value1 is wrapped in a one-element array. The Value2 array is stored by
    ''' reference, so later changes to the caller's array show through.
    ''' </summary>
    Public Sub New(ByVal _Name As String, _
                   ByVal _RootClass As String, _
                   ByVal _Item1 As String, _
                   ByVal _Value1 As String, _
                   ByVal _Item2 As String, _
                   ByVal _Value2 As String(), _
                   Optional ByVal _Permission As Boolean = False)
        sName = _Name
        sItem1 = _Item1
        ReDim sValue1(0)
        sValue1(0) = _Value1
        sItem2 = _Item2
        sValue2 = _Value2
        bPermission = _Permission
    End Sub

    ''' <summary>
    ''' Both single values become one-element arrays.
    ''' </summary>
    Public Sub New(ByVal _Name As String, _
                   ByVal _RootClass As String, _
                   ByVal _Item1 As String, _
                   ByVal _Value1 As String, _
                   ByVal _Item2 As String, _
                   ByVal _Value2 As String, _
                   Optional ByVal _Permission As Boolean = False)
        sName = _Name
        sItem1 = _Item1
        ReDim sValue1(0)
        sValue1(0) = _Value1
        sItem2 = _Item2
        ReDim sValue2(0)
        sValue2(0) = _Value2
        bPermission = _Permission
    End Sub

    ''' <summary>
    ''' Both arrays are kept by reference rather than copied.
    ''' </summary>
    Public Sub New(ByVal _Name As String, _
                   ByVal _RootClass As String, _
                   ByVal _Item1 As String, _
                   ByVal _Value1 As String(), _
                   ByVal _Item2 As String, _
                   ByVal _Value2 As String(), _
                   Optional ByVal _Permission As Boolean = False)
        sName = _Name
        sItem1 = _Item1
        sValue1 = _Value1
        sItem2 = _Item2
        sValue2 = _Value2
        bPermission = _Permission
    End Sub

    ''' <summary>
    ''' Value1, Value2 and Precondition are copied into newly sized arrays, so resizing or
    ''' reassigning elements in the copy leaves this item's arrays alone. Precondition stays Nothing
    ''' in the copy when it is Nothing here.
    ''' </summary>
    Public Function Copy() As CDisableDefineItem
        Dim result As New CDisableDefineItem()
        With result
            .Name = Me.Name
            .Item1 = Me.Item1
            .Item2 = Me.Item2
            .Entry = Me.Entry
            .Permission = Me.Permission

            ReDim .Value1(Me.Value1.Length - 1)
            Me.Value1.CopyTo(.Value1, 0)

            ReDim .Value2(Me.Value2.Length - 1)
            Me.Value2.CopyTo(.Value2, 0)

            If Me.Precondition IsNot Nothing Then
                ReDim .Precondition(Me.Precondition.Length - 1)
                Me.Precondition.CopyTo(.Precondition, 0)
            End If

        End With
        Return result
    End Function

    Public Property Name() As String
        Set(value As String)
            sName = value
        End Set
        Get
            Return sName
        End Get
    End Property

    Public Property Item1() As String
        Set(value As String)
            sItem1 = value
        End Set
        Get
            Return sItem1
        End Get
    End Property

    Public Property Value1() As String()
        Set(value As String())
            sValue1 = value
        End Set
        Get
            Return sValue1
        End Get
    End Property

    Public Property Item2() As String
        Set(value As String)
            sItem2 = value
        End Set
        Get
            Return sItem2
        End Get
    End Property

    Public Property Value2() As String()
        Set(value As String())
            sValue2 = value
        End Set
        Get
            Return sValue2
        End Get
    End Property

    Public Property Permission() As Boolean
        Set(value As Boolean)
            bPermission = value
        End Set
        Get
            Return bPermission
        End Get
    End Property

    ''' <summary>
    ''' Each call grows the array by one with ReDim Preserve, so the first call creates a
    ''' one-element array. Call order is the order in which CheckCombination tests the
    ''' preconditions, and duplicate keys are kept.
    ''' </summary>
    Public Sub AddPrecondition(ByVal Key As String, ByVal Value As String)
        Dim pre As New CPrecondition
        pre.Key = Key
        pre.Value = Value

        Dim length As Integer
        If arrPrecondition Is Nothing Then
            length = 0
        Else
            length = arrPrecondition.Length
        End If

        ReDim Preserve arrPrecondition(length)
        arrPrecondition(length) = pre
    End Sub

    ''' <summary>
    ''' Nothing means no preconditions; CheckCombination then treats the rule as always applicable.
    ''' </summary>
    Public Property Precondition() As CPrecondition()
        Set(value As CPrecondition())
            arrPrecondition = value
        End Set
        Get
            Return arrPrecondition
        End Get
    End Property

End Class
End Namespace
