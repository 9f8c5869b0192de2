' Checks string values against schema-style constraints taken from WSDL-like definitions: required
' flags, length limits, decimal ranges, numeric and boolean type formats, enumerations and regex
' patterns. Each check returns False on a violation or on any parse failure, and an empty limit
' string means no limit. Lengths are counted by cntStrLen over the UTF-8 bytes, not by characters,
' and pattern checks go through isPatternFormat, which anchors each pattern to the whole value.
' setPatternUnMatch is the only member with side effects: it appends the offending characters to
' the shared Validater.ErrorFormatPatternValue.
Option Strict On
Option Explicit On

Imports System.Text.RegularExpressions

Namespace Define.Valid.Check

	Public Class Checker
		''' <summary>
		''' Returns False only when the value is empty and the field is marked as required. An empty
		''' optional value passes.
		''' </summary>
		Protected Shared Function IsNecessary(ByVal strValue As String, ByVal blnWSDLNecessary As Boolean) As Boolean
			If strValue = "" Then
				If blnWSDLNecessary = True Then
					Return False
				End If
			End If
			Return True
		End Function
		''' <summary>
		''' The length is measured in cntStrLen units. For example, "aあ" counts as 1+2=3, so a
		''' minimum of "3" passes. A non-numeric limit makes CLng throw, and the catch turns that
		''' into False.
		''' </summary>
		Protected Shared Function IsMinLength(ByVal strValue As String, ByVal strWSDLMinLength As String) As Boolean
			Dim lngWSDLMinLength As Long
			Try
				If strWSDLMinLength = "" Then
					Return True
				End If
				lngWSDLMinLength = CLng(strWSDLMinLength)
				If lngWSDLMinLength > cntStrLen(System.Text.Encoding.UTF8.GetBytes(strValue)) Then
					Return False
				End If
			Catch ex As Exception
				Return False
			End Try
			Return True
		End Function

		''' <summary>
		''' Mirrors IsMinLength. A value fails only when its cntStrLen count exceeds the parsed
		''' limit, and an unparsable limit also yields False.
		''' </summary>
		Protected Shared Function IsMaxLength(ByVal strValue As String, ByVal strWSDLMaxLength As String) As Boolean
			Dim lngWSDLMaxLength As Long
			Try
				If strWSDLMaxLength = "" Then
					Return True
				End If
				lngWSDLMaxLength = CLng(strWSDLMaxLength)
				If lngWSDLMaxLength < cntStrLen(System.Text.Encoding.UTF8.GetBytes(strValue)) Then
					Return False
				End If
			Catch ex As Exception
				Return False
			End Try
			Return True
		End Function

		''' <summary>
		''' Both bounds must pass. An empty bound is skipped by the callee, so either side may be
		''' left open.
		''' </summary>
		Protected Shared Function IsMinMaxDecimal(ByVal strValue As String, ByVal strWSDLMinValue As String, ByVal strWSDLMaxValue As String) As Boolean
			If IsMinDecimal(strValue, strWSDLMinValue) = False Then
				Return False
			End If
			If IsMaxDecimal(strValue, strWSDLMaxValue) = False Then
				Return False
			End If
			Return True
		End Function
		Protected Shared Function IsMinDecimal(ByVal strValue As String, ByVal strWSDLMinValue As String) As Boolean
			Dim decWSDLMinValue As Decimal
			Dim decValue As Decimal
			Try
				If strWSDLMinValue = "" Then
					Return True
				End If
				' The limit is parsed with invariant culture, while the value on the next line
				' goes through CDec. A value that cannot be converted throws, and the catch
				' returns False.
				decWSDLMinValue = Decimal.Parse(strWSDLMinValue, Globalization.NumberStyles.Any, Globalization.NumberFormatInfo.InvariantInfo)
				decValue = CDec(strValue)
				If decValue < CDec(decWSDLMinValue) Then
					Return False
				End If
			Catch ex As Exception
				Return False
			End Try
			Return True
		End Function

		Protected Shared Function IsMaxDecimal(ByVal strValue As String, ByVal strWSDLMaxValue As String) As Boolean
			Dim decWSDLMaxValue As Decimal
			Dim decValue As Decimal
			Try
				If strWSDLMaxValue = "" Then
					Return True
				End If
				' Same handling as IsMinDecimal, with the comparison reversed. A value equal to
				' the limit passes.
				decWSDLMaxValue = Decimal.Parse(strWSDLMaxValue, Globalization.NumberStyles.Any, Globalization.NumberFormatInfo.InvariantInfo)
				decValue = CDec(strValue)
				If decValue > CDec(decWSDLMaxValue) Then
					Return False
				End If
			Catch ex As Exception
				Return False
			End Try
			Return True
		End Function

		Protected Shared Function IsNumber(ByVal strValue As String) As Boolean
			' The pattern uses *, so an empty string also counts as a number here.
			Return isPatternFormat(strValue, "[0-9]*")

		End Function
		Protected Shared Function IsNegativeNumber(ByVal strValue As String) As Boolean
			' Requires at least one digit after an optional minus sign. "-12" and "12" pass, but
			' "" and "-" fail.
			Return isPatternFormat(strValue, "[-]?[0-9]+[0-9]*")

		End Function

		Protected Shared Function IsType_Boolean(ByVal strValue As String) As Boolean
			' Comparison is case-insensitive, so "TRUE" and "False" are both accepted.
			Select Case strValue.ToUpper
				Case "true".ToUpper
					Return True
				Case "false".ToUpper
					Return True
			End Select
			Return False

		End Function

		Protected Shared Function IsType_Byte(ByVal strValue As String) As Boolean
			Dim decValue As Decimal
			Try
				' The CDec call rejects non-numeric text before the range check. The range used is
				' the signed one, -128 to 127.
				decValue = CDec(strValue)
				Return IsMinMaxDecimal(strValue, "-128", "127")
			Catch ex As Exception
				Return False
			End Try
		End Function
		Protected Shared Function IsType_Short(ByVal strValue As String) As Boolean
			Dim decValue As Decimal
			Try
				decValue = CDec(strValue)
				Return IsMinMaxDecimal(strValue, "-32768", "32767")
			Catch ex As Exception
				Return False
			End Try
		End Function

		Protected Shared Function IsType_UnsignedShort(ByVal strValue As String) As Boolean
			Dim decValue As Decimal
			Try
				decValue = CDec(strValue)
				Return IsMinMaxDecimal(strValue, "0", "65535")
			Catch ex As Exception
				Return False
			End Try
		End Function

		Protected Shared Function IsType_Long(ByVal strValue As String) As Boolean
			Dim decValue As Decimal
			Try
				decValue = CDec(strValue)
				Return IsMinMaxDecimal(strValue, "-9223372036854775808 ", "9223372036854775807")
			Catch ex As Exception
				Return False
			End Try
		End Function

		Protected Shared Function IsType_UnsignedLong(ByVal strValue As String) As Boolean
			Dim decValue As Decimal
			Try
				decValue = CDec(strValue)
				' The upper bound is beyond Long, but it fits in Decimal, so the comparison in
				' IsMaxDecimal still works.
				Return IsMinMaxDecimal(strValue, "0", "18446744073709551615")
			Catch ex As Exception
				Return False
			End Try
		End Function

		Protected Shared Function IsType_Float(ByVal strValue As String) As Boolean
			Dim sngValue As Single
			Try
				' Only convertibility is tested. No range or precision limit is applied beyond
				' what CSng itself enforces.
				sngValue = CSng(strValue)
			Catch ex As Exception
				Return False
			End Try
			Return True
		End Function

		Protected Shared Function IsType_Double(ByVal strValue As String) As Boolean
			Dim dblValue As Double
			Try
				dblValue = CDbl(strValue)
			Catch ex As Exception
				Return False
			End Try
			Return True
		End Function
		Protected Shared Function IsType_Decimal(ByVal strValue As String) As Boolean
			Dim decValue As Decimal
			Try
				decValue = CDec(strValue)
			Catch ex As Exception
				Return False
			End Try
			Return True
		End Function


		''' <summary>
		''' An empty or missing pattern list means there is no restriction.
		''' </summary>
		Protected Shared Function IsPatternMatch(ByVal strValue As String, ByVal aryPattern As ArrayList) As Boolean
			Dim i As Integer
			Dim strWsdlPattern As String
			If aryPattern Is Nothing Then
				Return True
			End If
			If aryPattern.Count < 1 Then
				Return True
			End If
			' A list made of exactly "true" and "false", in either order and in any case, is read
			' as a boolean restriction. In that case the value must itself be true or false, and
			' regex matching is skipped.
			If (aryPattern.Count = 2) Then
				If (CStr(aryPattern(0)) <> "") And (CStr(aryPattern(1)) <> "") Then
					If (CStr(aryPattern(0)).ToUpper = "true".ToUpper) And (CStr(aryPattern(1)).ToUpper = "false".ToUpper) Or (CStr(aryPattern(1)).ToUpper = "true".ToUpper) And (CStr(aryPattern(0)).ToUpper = "false".ToUpper) Then
						If strValue.ToUpper = "true".ToUpper Or strValue.ToUpper = "false".ToUpper Then
							Return True
						Else
							Return False
						End If
					End If
				End If
			End If
			' Otherwise every non-empty entry that is not the word true or false must fully match
			' the value.
			For i = 0 To aryPattern.Count - 1
				strWsdlPattern = CStr(aryPattern(i))
				If strWsdlPattern <> "" Then
					If strWsdlPattern.ToUpper() <> "true".ToUpper AndAlso strWsdlPattern.ToUpper() <> "false".ToUpper() Then
						If isPatternFormat(strValue, strWsdlPattern) = False Then
							Return False
						End If
					End If
				End If
			Next
			Return True
		End Function

		''' <summary>
		''' Finds the characters of the value that fail a pattern when tested one at a time, and
		''' appends them to Validater.ErrorFormatPatternValue. The shared value is never cleared
		''' here, so earlier content is kept.
		''' </summary>
		Protected Shared Sub setPatternUnMatch(ByVal strValue As String, ByVal aryPattern As ArrayList)
			Dim i As Integer
			Dim j As Integer
			Dim intCnt As Integer
			Dim strWsdlPattern As String
			Dim k As Integer
			Dim strChar As String
			Dim aryCharCode As ArrayList
			Dim aryWork As New ArrayList
			Dim blnCheck As Boolean
			Dim blnFlg As Boolean
			If aryPattern Is Nothing Then
				Exit Sub
			End If
			If aryPattern.Count < 1 Then
				Exit Sub
			End If
			For i = 0 To aryPattern.Count - 1
				strWsdlPattern = CStr(aryPattern(i))
				' The patterns listed here describe whole structures rather than single
				' characters, so they are skipped and counted in intCnt.
				Select Case strWsdlPattern
					Case "(E-)?[0-9P*#-]*[T]?[0-9P*#-]*", _
						"([0-9a-zA-Z]|[0-9a-zA-Z][0-9a-zA-Z\-]*[0-9a-zA-Z])", _
						"([0-9a-zA-Z]|[0-9a-zA-Z][0-9a-zA-Z.\-]*[0-9a-zA-Z])", _
						"(\d|[01]?\d\d|2[0-4]\d|25[0-5])\.(\d|[01]?\d\d|2[0-4]\d|25[0-5])\.(\d|[01]?\d\d|2[0-4]\d|25[0-5])\.(\d|[01]?\d\d|2[0-4]\d|25[0-5])", _
						"[0-9]*00"
						intCnt = intCnt + 1
						Continue For
				End Select
				If strWsdlPattern <> "" Then
					If isCharCheckPattern(strWsdlPattern) Then
						' Each character is tested alone against the anchored pattern. A character
						' that fails is collected, even if the same character was already
						' collected for another pattern.
						For j = 0 To strValue.Length - 1
							strChar = strValue.Substring(j, 1)
							If isPatternFormat(strChar, strWsdlPattern) = False Then
								aryWork.Add(strChar)
							End If
						Next
					End If
				End If
			Next
			' If every pattern was one of the skipped ones, nothing is appended.
			If aryPattern.Count = intCnt Then
				Exit Sub
			End If
			blnCheck = False
			aryCharCode = New ArrayList
			For k = 0 To aryWork.Count - 1
				strChar = CStr(aryWork(k))
				' Half-width and full-width spaces are both reported as a single "<SPC>" token,
				' which is added only once per call.
				If strChar = " " Or strChar = "　" Then
					If blnCheck = False Then
						If Validater.ErrorFormatPatternValue <> "" Then
							Validater.ErrorFormatPatternValue = Validater.ErrorFormatPatternValue + " "
						End If
						Validater.ErrorFormatPatternValue = Validater.ErrorFormatPatternValue + "<SPC>"
						blnCheck = True
					End If
				Else
					blnFlg = False
					' aryCharCode keeps the characters already written, so each distinct character
					' is appended once and separated by a space.
					If aryCharCode IsNot Nothing AndAlso aryCharCode.Count >= 1 Then
						For i = 0 To aryCharCode.Count - 1
							If strChar = CStr(aryCharCode(i)) Then
								blnFlg = True
								Exit For
							End If
						Next
					End If
					If blnFlg = False Then
						aryCharCode.Add(strChar)
						If Validater.ErrorFormatPatternValue <> "" Then
							Validater.ErrorFormatPatternValue = Validater.ErrorFormatPatternValue + " "
						End If
						Validater.ErrorFormatPatternValue = Validater.ErrorFormatPatternValue + strChar
					End If
				End If
			Next

		End Sub
		Private Shared Function isCharCheckPattern(ByVal strPattern As String) As Boolean
			Select Case strPattern.ToUpper
				Case "true".ToUpper, "false".ToUpper
					Return False
			End Select
			Return True
		End Function
		Protected Shared Function IsEnumMatch(ByVal strValue As String, ByVal aryEnumValue As ArrayList) As Boolean
			Dim i As Integer
			Dim strEnumValue As String
			If aryEnumValue Is Nothing Then
				Return True
			End If
			If aryEnumValue.Count < 1 Then
				Return True
			End If
			For i = 0 To aryEnumValue.Count - 1
				strEnumValue = CStr(aryEnumValue(i))
				If strEnumValue <> "" Then
					If strValue.ToUpper = strEnumValue.ToUpper Then
						Return True
					End If
				End If
			Next
			Return False
		End Function

		''' <summary>
		''' Counts characters from their UTF-8 lead bytes. ASCII and 2-byte characters count 1,
		''' 3-byte characters count 1 or 2 as decided by cntCharLen, and 4-byte characters count 2.
		''' If a multi-byte sequence runs past the end of the array, the index exception is
		''' swallowed and the count so far is returned.
		''' </summary>
		Private Shared Function cntStrLen(ByVal byt() As Byte) As Integer
			Dim iLen As Integer
			Dim iCntLen As Integer
			Try
				iCntLen = 0
				'Byteに変換したものの終端を調べる
				iLen = byt.GetUpperBound(0)
				' An empty value gives an upper bound of -1, so the loop is skipped and the result
				' is 0.
				If iLen >= 0 Then
					Dim i As Integer = 0
					'１バイトづつ文字か調べる
					Do
						Select Case byt(i)
								'半角文字(文字コードが0-127の範囲)の場合
							Case 0 To 127
								iCntLen += cntCharLen(1, i, byt)
								i = i + 1

								'2バイト文字(1バイト目の範囲は192-223)の場合
							Case 192 To 223
								iCntLen += cntCharLen(2, i, byt)
								i = i + 2

								'3バイト文字(1バイト目の範囲は224-239)の場合
							Case 224 To 239
								iCntLen += cntCharLen(3, i, byt)
								i = i + 3

								'4バイト文字(1バイト目の範囲は240-247)の場合
							Case 240 To 247
								'データベースの仕様で4バイトは2バイトと数える
								iCntLen = iCntLen + 2
								i = i + 4

								'その他のバイト はあり得ないが半角と数えておく
							Case Else
								iCntLen = iCntLen + 1
								i = i + 1
						End Select
						If i > iLen Then
							Exit Do
						End If
					Loop
				End If
			Catch ex As Exception
			Finally
			End Try
			Return iCntLen
		End Function


		''' <summary>
		''' Builds an uppercase hex string from the character's bytes, for example EF BD B1 becomes
		''' "EFBDB1". The fixed width of two digits per byte keeps the string ranges below in
		''' numeric order.
		''' </summary>
		Private Shared Function cntCharLen(ByVal iLen As Integer, ByVal iPos As Integer, ByVal byt() As Byte) As Integer
			Dim i As Integer
			Dim iRet As Integer
			Dim strByte As String = ""
			'A3B1といったバイトコードを作成する
			For i = 1 To iLen
				strByte = strByte & Right("0" & Hex(byt(iPos + i - 1)).ToUpper, 2)
			Next
			Select Case strByte
					'半角→全角変換で"─"に変わってしまう文字を除外
				Case "C2B4", "C2A8", "C2B1", "C397", "C3B7", "C2B0", "C2A7", "C2B6"
					iRet = 1

				' These two ranges are the UTF-8 forms of the half-width katakana block. They
				' count as 1 even though they are 3 bytes long; for example, "ｱ" is EFBDB1 and
				' counts as 1.
				Case "EFBDA1" To "EFBDBF"
					iRet = 1
				Case "EFBE80" To "EFBE9F"
					iRet = 1

				Case Else
					'文字コードが取り出せない場合
					Select Case iLen
							'半角のはず
						Case 1
							iRet = 1
							'２バイト文字のはず
						Case 2
							iRet = 1

							'３バイト文字のはず
						Case 3
							' Any other 3-byte character, such as "あ", counts as 2.
							iRet = 2
					End Select
			End Select
			Return iRet
		End Function


		Private Shared Function IsAscii(ByVal strCheckValue As String) As Boolean
			Dim blnRtn As Boolean = True
			Dim byt() As Byte = System.Text.Encoding.UTF8.GetBytes(strCheckValue)
			Dim i As Integer
			For i = 0 To UBound(byt)
				If byt(i) < 0 Or byt(i) > 127 Then
					blnRtn = False
					Exit For
				End If
			Next
			Erase byt
			Return blnRtn
		End Function

		Private Shared Function isPatternFormat(ByVal strValue As String, ByVal strPattern As String) As Boolean
			Dim objMtch As Match
			' The ^ and $ anchors force the whole value to match the pattern, not just a substring
			' of it.
			objMtch = Regex.Match(strValue, "^" & strPattern & "$")
			If objMtch.Success Then
				Return True
			End If
			Return False
		End Function

	End Class

End Namespace
