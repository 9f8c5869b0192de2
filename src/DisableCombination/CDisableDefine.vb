Imports System.Reflection

Namespace DisableCombination
Public Class CDisableDefine

    Protected myDeviceName As String
    Protected myCountry As String
    Protected myKey1 As String
    Protected myKey2 As String

    ''' <summary>
    ''' Rules read by both CheckCombination overloads in index order. Entries that are Nothing or
    ''' whose Entry is False are skipped. It is not created here, so it must be assigned before
    ''' CheckCombination is called.
    ''' </summary>
    Public DisableItemList As CDisableDefineItemCollection

    ''' <summary>
    ''' Splits rule paths such as "ScanConfiguration.DuplexMode" into one member name per reflection
    ''' step.
    ''' </summary>
    Private Const SEPARATOR As String = "."

    Public Property DeviceName() As String
        Set(value As String)
            myDeviceName = value
        End Set
        Get
            Return myDeviceName
        End Get
    End Property

    Public Property Country() As String
        Set(value As String)
            myCountry = value
        End Set
        Get
            Return myCountry
        End Get
    End Property

    Public Property Key1() As String
        Set(value As String)
            myKey1 = value
        End Set
        Get
            Return myKey1
        End Get
    End Property

    Public Property Key2() As String
        Set(value As String)
            myKey2 = value
        End Set
        Get
            Return myKey2
        End Get
    End Property

    Protected myRootClassType As Type
    ''' <summary>
    ''' Only the single fully qualified name below is recognised; any other value leaves the stored
    ''' type as it was. The getter returns Nothing until that name has been set.
    ''' </summary>
    Public Property RootClassTypeName() As String
        Set(value As String)
            If value = "DRADEVIO.bt.psa.v2.DataObject.Device.Address.CProgramKey" Then
                myRootClassType = GetType(DRADEVIO.bt.psa.v2.DataObject.Device.Address.CProgramKey)
            End If
        End Set
        Get
            If myRootClassType Is Nothing Then
                Return Nothing
            End If
            Return myRootClassType.ToString()
        End Get
    End Property

    Public ReadOnly Property Key() As String
        Get
            ' Plain concatenation with no separator; a Nothing part adds nothing to the string.
            Return myDeviceName & myCountry & myKey1 & myKey2
        End Get
    End Property

    ''' <summary>
    ''' Returns the rule items that objTarget violates, in list order; an empty list means every
    ''' applicable rule passed. An item is checked only if each precondition equals the value read
    ''' at its path. Item1 and Item2 are then read and compared, ignoring case, against Value1 and
    ''' Value2. With Permission True these lists describe allowed pairs; with False they describe
    ''' forbidden pairs.
    ''' </summary>
    Public Function CheckCombination(ByVal objTarget As Object) As ArrayList
        Dim tmpDisableDefineItem As CDisableDefineItem
        Dim tmpPrecondition As CPrecondition()
        Dim PreconditionResult As Boolean
        Dim PropertyCheckResult As Boolean
        Dim Value1Result As Boolean
        Dim i As Integer, p As Integer, v1 As Integer, v2 As Integer
        Dim _temp1 As String, _temp2 As String, _result3 As String

        Dim Item1Value As String = ""
        Dim Item2Value As String = ""
        Dim result As New ArrayList

        For i = 0 To DisableItemList.Count - 1
            If DisableItemList(i) IsNot Nothing Then
                tmpDisableDefineItem = DisableItemList(i)
                With tmpDisableDefineItem
                    If .Entry Then
                        PreconditionResult = True
                        tmpPrecondition = .Precondition
                        ' A rule with no preconditions always applies; the empty array makes the
                        ' loop below run zero times.
                        If tmpPrecondition Is Nothing Then tmpPrecondition = New CPrecondition() {}
                        For p = 0 To tmpPrecondition.Length - 1
                            _temp1 = tmpPrecondition(p).Key
                            _temp2 = tmpPrecondition(p).Value
                            _result3 = getPropertyValue(objTarget, _temp1)
                            ' Exact, case-sensitive comparison, unlike the Value1/Value2 checks. A
                            ' single mismatch makes the whole rule inapplicable.
                            If Not _result3.Equals(_temp2) Then
                                PreconditionResult = False
                                Exit For
                            End If
                        Next

                        If PreconditionResult Then
                            'Field の取得
                            If .Item1 = "ScanConfiguration.BookCopy.Enable" Then
                                Item1Value = getPropertyValue(objTarget, .Item1, .Value1(0), True)
                            Else
                                Item1Value = getPropertyValue(objTarget, .Item1)
                            End If

                            If .Item2 = "ScanConfiguration.BookCopy.Enable" Then
                                Item2Value = getPropertyValue(objTarget, .Item2, .Value2(0), True)
                            Else
                                Item2Value = getPropertyValue(objTarget, .Item2)
                            End If

                            ' An empty value on either side makes the rule pass instead of being
                            ' reported. A failed reflection lookup also gives an empty value.
                            If Item1Value = "" OrElse Item2Value = "" Then
                                PropertyCheckResult = True
                            Else
                                ' Allowed-list mode: when Item1 matches any Value1 entry, Item2
                                ' must match some Value2 entry, otherwise the rule is reported. If
                                ' Item1 matches nothing, Item2 is unconstrained. Example: Value1
                                ' {"TRUE"}, Value2 {"X"}, Item1 "True", Item2 "Y" is reported.
                                If .Permission Then
                                    PropertyCheckResult = True

                                    Value1Result = False
                                    For v1 = 0 To .Value1.Length - 1
                                        If Item1Value.ToUpper.Equals(.Value1(v1).ToUpper) Then
                                            Value1Result = True
                                            Exit For
                                        End If
                                    Next

                                    If Value1Result Then
                                        PropertyCheckResult = False

                                        For v2 = 0 To .Value2.Length - 1
                                            If Item2Value.ToUpper.Equals(.Value2(v2).ToUpper) Then
                                                PropertyCheckResult = True
                                                Exit For
                                            End If
                                        Next
                                    End If
                                Else
                                    ' Forbidden-pair mode: the rule is reported only when Item1
                                    ' matches some Value1 entry and Item2 matches some Value2
                                    ' entry. Example: Value1 {"FALSE"}, Value2 {"X","Y"}, Item1
                                    ' "False", Item2 "y" matches after ToUpper and is reported.
                                    PropertyCheckResult = True

                                    Value1Result = False
                                    For v1 = 0 To .Value1.Length - 1
                                        If Item1Value.ToUpper.Equals(.Value1(v1).ToUpper) Then
                                            Value1Result = True
                                            Exit For
                                        End If
                                    Next

                                    If Value1Result Then
                                        For v2 = 0 To .Value2.Length - 1
                                            If Item2Value.ToUpper.Equals(.Value2(v2).ToUpper) Then
                                                PropertyCheckResult = False
                                                Exit For
                                            End If
                                        Next
                                    End If
                                End If
                            End If
                        Else
                            ' A rule whose preconditions fail counts as passed.
                            PropertyCheckResult = True
                        End If

                        If Not PropertyCheckResult Then
                            ' The item instance itself is collected, not a copy, so callers
                            ' receive the same object held in DisableItemList.
                            result.Add(tmpDisableDefineItem)
                        End If

                    End If
                End With
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Same evaluation as the one-argument overload, with two differences. Both the BookCopy and
    ''' PageCopy enable paths are rewritten. The caller supplies the flags that choose between
    ''' "TRUE.Book"/"FALSE.Book" and "TRUE.Page"/"FALSE.Page" when the stored flag is not False.
    ''' </summary>
    Public Function CheckCombination(ByVal objTarget As Object, ByVal bBookCopy As Boolean, ByVal bPageCopy As Boolean) As ArrayList
        Dim tmpDisableDefineItem As CDisableDefineItem
        Dim tmpPrecondition As CPrecondition()
        Dim PreconditionResult As Boolean
        Dim PropertyCheckResult As Boolean
        Dim Value1Result As Boolean
        Dim i As Integer, p As Integer, v1 As Integer, v2 As Integer
        Dim _temp1 As String, _temp2 As String, _result3 As String

        Dim Item1Value As String = ""
        Dim Item2Value As String = ""
        Dim result As New ArrayList

        For i = 0 To DisableItemList.Count - 1
            If DisableItemList(i) IsNot Nothing Then
                tmpDisableDefineItem = DisableItemList(i)
                With tmpDisableDefineItem
                    If .Entry Then
                        PreconditionResult = True
                        tmpPrecondition = .Precondition
                        If tmpPrecondition Is Nothing Then tmpPrecondition = New CPrecondition() {}
                        For p = 0 To tmpPrecondition.Length - 1
                            _temp1 = tmpPrecondition(p).Key
                            _temp2 = tmpPrecondition(p).Value
                            _result3 = getPropertyValue(objTarget, _temp1)
                            If Not _result3.Equals(_temp2) Then
                                PreconditionResult = False
                                Exit For
                            End If
                        Next

                        If PreconditionResult Then
                            'Field の取得
                            If .Item1 = "ScanConfiguration.BookCopy.Enable" Then
                                Item1Value = getPropertyValue(objTarget, .Item1, .Value1(0), bBookCopy, bPageCopy)
                            ' The PageCopy path is read through the BookCopy property when no
                            ' PageCopy field exists (see getPropertyValueSub). It is then
                            ' rewritten with a ".Page" suffix.
                            ElseIf .Item1 = "ScanConfiguration.PageCopy.Enable" Then
                                Item1Value = getPropertyValue(objTarget, .Item1, .Value1(0), bBookCopy, bPageCopy)
                            Else
                                Item1Value = getPropertyValue(objTarget, .Item1)
                            End If

                            If .Item2 = "ScanConfiguration.BookCopy.Enable" Then
                                Item2Value = getPropertyValue(objTarget, .Item2, .Value2(0), bBookCopy, bPageCopy)
                            ElseIf .Item2 = "ScanConfiguration.PageCopy.Enable" Then
                                Item2Value = getPropertyValue(objTarget, .Item2, .Value2(0), bBookCopy, bPageCopy)
                            Else
                                Item2Value = getPropertyValue(objTarget, .Item2)
                            End If

                            ' As in the other overload, an empty side lets the rule pass.
                            If Item1Value = "" OrElse Item2Value = "" Then
                                PropertyCheckResult = True
                            Else
                                If .Permission Then
                                    PropertyCheckResult = True

                                    Value1Result = False
                                    For v1 = 0 To .Value1.Length - 1
                                        If Item1Value.ToUpper.Equals(.Value1(v1).ToUpper) Then
                                            Value1Result = True
                                            Exit For
                                        End If
                                    Next

                                    If Value1Result Then
                                        PropertyCheckResult = False

                                        For v2 = 0 To .Value2.Length - 1
                                            If Item2Value.ToUpper.Equals(.Value2(v2).ToUpper) Then
                                                PropertyCheckResult = True
                                                Exit For
                                            End If
                                        Next
                                    End If
                                Else
                                    PropertyCheckResult = True

                                    Value1Result = False
                                    For v1 = 0 To .Value1.Length - 1
                                        If Item1Value.ToUpper.Equals(.Value1(v1).ToUpper) Then
                                            Value1Result = True
                                            Exit For
                                        End If
                                    Next

                                    If Value1Result Then
                                        For v2 = 0 To .Value2.Length - 1
                                            If Item2Value.ToUpper.Equals(.Value2(v2).ToUpper) Then
                                                PropertyCheckResult = False
                                                Exit For
                                            End If
                                        Next
                                    End If
                                End If
                            End If
                        Else
                            PropertyCheckResult = True
                        End If

                        ' Only failed checks of applicable rules reach the result list.
                        If Not PropertyCheckResult Then
                            result.Add(tmpDisableDefineItem)
                        End If

                    End If
                End With
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Reads the value at a dotted path from _objTarget as text, then rewrites a few known paths
    ''' into composite values, so one rule entry can test two settings at once. _BookCopy is the
    ''' rule's first expected value. It, bBookCopy and bPageCopy only affect the BookCopy and
    ''' PageCopy enable paths.
    ''' </summary>
    Private Function getPropertyValue(ByVal _objTarget As Object, ByVal _FieldPath As String, Optional ByVal _BookCopy As String = "", Optional ByVal bBookCopy As Boolean = False, Optional ByVal bPageCopy As Boolean = False) As String
        Dim FieldNames As String() = _FieldPath.Split(SEPARATOR)
        Dim Result As String = getPropertyValueSub(_objTarget, FieldNames, 0)

        Select Case _FieldPath
            ' Joins two settings in upper case: DuplexMode D and CoverAndDuplex C give "D.C". An
            ' empty CoverAndDuplex still leaves the trailing dot, as in "D.".
            Case "ScanConfiguration.DuplexMode"
                Dim FieldNames2 As String() = "ScanConfiguration.CoverAndDuplex".Split(SEPARATOR)
                Dim Result2 As String = getPropertyValueSub(_objTarget, FieldNames2, 0)
                Result = Result.ToUpper & "." & Result2.ToUpper

            ' When the automatic flag reads False, the manual setting is appended with its case
            ' kept: False with Mode M gives "False.M". True, or an empty Mode, leaves the value as
            ' read. The next three cases follow the same pattern with their own sub-setting.
            Case "JobCommonConfiguration.ColorInfo.AutoInfo"
                If Result.ToUpper = CStr(False).ToUpper Then
                    Dim FieldNames2 As String() = "JobCommonConfiguration.ColorInfo.Mode".Split(SEPARATOR)
                    Dim Result2 As String = getPropertyValueSub(_objTarget, FieldNames2, 0)
                    If Result2 <> "" Then
                        Result = Result & "." & Result2
                    End If
                End If

            Case "JobCommonConfiguration.ImageAdjust.AutoExpo"
                If Result.ToUpper = CStr(False).ToUpper Then
                    Dim FieldNames2 As String() = "JobCommonConfiguration.ImageAdjust.BackGroundDensity".Split(SEPARATOR)
                    Dim Result2 As String = getPropertyValueSub(_objTarget, FieldNames2, 0)
                    If Result2 <> "" Then
                        Result = Result & "." & Result2
                    End If
                End If

            Case "ScanConfiguration.Bind.AutoInfo"
                If Result.ToUpper = CStr(False).ToUpper Then
                    Dim FieldNames2 As String() = "ScanConfiguration.Bind.Direction".Split(SEPARATOR)
                    Dim Result2 As String = getPropertyValueSub(_objTarget, FieldNames2, 0)
                    If Result2 <> "" Then
                        Result = Result & "." & Result2
                    End If
                End If

            Case "ScanConfiguration.OriginalSize.AutoInfo"
                If Result.ToUpper = CStr(False).ToUpper Then
                    Dim FieldNames2 As String() = "ScanConfiguration.OriginalSize.SizeCode".Split(SEPARATOR)
                    Dim Result2 As String = getPropertyValueSub(_objTarget, FieldNames2, 0)
                    If Result2 <> "" Then
                        Result = Result & "." & Result2
                    End If
                End If

            Case "ScanConfiguration.BookCopy.Enable"
                ' The flag is upper-cased. If it is FALSE, ".Book" or ".Page" is appended only
                ' when the rule's expected value is exactly "FALSE.Book" or "FALSE.Page", so a
                ' false flag can match that expectation. Any other expected value leaves plain
                ' "FALSE". Any non-False text, including an empty or marker string, is replaced by
                ' "TRUE.Book" or "FALSE.Book" according to bBookCopy.
                Result = Result.ToUpper
                If Result.ToUpper = CStr(False).ToUpper Then
                    Select Case _BookCopy
                        Case "FALSE.Book"
                            Result &= ".Book"
                        Case "FALSE.Page"
                            Result &= ".Page"
                    End Select
                Else
                    If bBookCopy Then
                        Result = "TRUE.Book"
                    Else
                        Result = "FALSE.Book"
                    End If
                End If

            Case "ScanConfiguration.PageCopy.Enable"
                ' Mirrors the BookCopy case. Here the non-False replacement uses bPageCopy and the
                ' ".Page" suffix.
                Result = Result.ToUpper
                If Result.ToUpper = CStr(False).ToUpper Then
                    Select Case _BookCopy
                        Case "FALSE.Book"
                            Result &= ".Book"
                        Case "FALSE.Page"
                            Result &= ".Page"
                    End Select
                Else
                    If bPageCopy Then
                        Result = "TRUE.Page"
                    Else
                        Result = "FALSE.Page"
                    End If
                End If

        End Select

        Return Result
    End Function

    ''' <summary>
    ''' Walks _FieldNames from index _level, looking for a public field first and a property second
    ''' on each object, and recurses into its value until the last name. At the last name only
    ''' Boolean, Int32, UInt32, Int64, UInt16 and String values go through CStr. Any other type,
    ''' such as an enum, yields "Is Else :" plus the type name. A name found as neither yields "No
    ''' Field or No Property". Any exception, such as a Nothing object partway along the path,
    ''' yields "".
    ''' </summary>
    Private Function getPropertyValueSub(ByVal _objTarget As Object, ByVal _FieldNames As String(), ByVal _level As Integer) As String
        Dim myField As FieldInfo
        Dim myProperty As PropertyInfo = Nothing
        Dim result As String = ""
        Try
            ' GetField and GetProperty called with only a name find public instance or static
            ' members, so non-public members are never reached.
            myField = _objTarget.GetType().GetField(_FieldNames(_level))
            If myField IsNot Nothing Then
                If _level = _FieldNames.Length - 1 Then
                    If myField.FieldType.Name = "Boolean" Then
                        result = CStr(myField.GetValue(_objTarget))
                    ElseIf myField.FieldType.Name = "Integer" Then
                        result = CStr(myField.GetValue(_objTarget))
                    ElseIf myField.FieldType.Name = "Int32" Then
                        result = CStr(myField.GetValue(_objTarget))
                    ElseIf myField.FieldType.Name = "UInt32" Then
                        result = CStr(myField.GetValue(_objTarget))
                    ElseIf myField.FieldType.Name = "Int64" Then
                        result = CStr(myField.GetValue(_objTarget))
                    ElseIf myField.FieldType.Name = "UInt16" Then
                        result = CStr(myField.GetValue(_objTarget))
                    ElseIf myField.FieldType.Name = "String" Then
                        result = CStr(myField.GetValue(_objTarget))
                    Else
                        result = "Is Else :" & myField.FieldType.Name
                    End If
                Else
                    ' _level is ByVal, so this increment only affects the recursive call made from
                    ' this frame.
                    _level += 1
                    result = getPropertyValueSub(myField.GetValue(_objTarget), _FieldNames, _level)
                End If
            Else
                myProperty = _objTarget.GetType().GetProperty(_FieldNames(_level))
                ' A PageCopy step is redirected to the BookCopy property whenever no PageCopy
                ' field exists. This makes both enable paths read the same underlying object.
                If _FieldNames(_level) = "PageCopy" Then
                    myProperty = _objTarget.GetType().GetProperty("BookCopy")
                End If
                If myProperty IsNot Nothing Then
                    If _level = _FieldNames.Length - 1 Then
                        If myProperty.PropertyType.Name = "Boolean" Then
                            result = CStr(myProperty.GetValue(_objTarget, Nothing))
                        ElseIf myProperty.PropertyType.Name = "Integer" Then
                            result = CStr(myProperty.GetValue(_objTarget, Nothing))
                        ElseIf myProperty.PropertyType.Name = "Int32" Then
                            result = CStr(myProperty.GetValue(_objTarget, Nothing))
                        ElseIf myProperty.PropertyType.Name = "UInt32" Then
                            result = CStr(myProperty.GetValue(_objTarget, Nothing))
                        ElseIf myProperty.PropertyType.Name = "Int64" Then
                            result = CStr(myProperty.GetValue(_objTarget, Nothing))
                        ElseIf myProperty.PropertyType.Name = "UInt16" Then
                            result = CStr(myProperty.GetValue(_objTarget, Nothing))
                        ElseIf myProperty.PropertyType.Name = "String" Then
                            result = CStr(myProperty.GetValue(_objTarget, Nothing))
                        Else
                            result = "Is Else :" & myProperty.PropertyType.Name
                        End If
                    Else
                        _level += 1
                        result = getPropertyValueSub(myProperty.GetValue(_objTarget, Nothing), _FieldNames, _level)
                    End If
                End If
            End If
            ' A marker string produced deeper in the path passes up unchanged through the
            ' recursion. Only a failed lookup at this level sets it here.
            If myField Is Nothing AndAlso myProperty Is Nothing Then
                result = "No Field or No Property"
            End If
            Return result
        Catch ex As Exception
            ' The empty result makes CheckCombination let a pair check pass, while a precondition
            ' compared against it usually fails.
            Return ""
        End Try
    End Function

End Class
End Namespace
