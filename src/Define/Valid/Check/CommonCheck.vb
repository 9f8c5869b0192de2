' Validates one string value against its definition item and records failures as categorized error
' entries in the shared ValidateAction.Validater state. chkDefineItem runs an ordered chain of
' checks. On the first failure it writes an ERR_STATUS code to Validater.ErrorStatus and returns
' False, and it adds nothing to the error list itself. Callers then pass a category-specific enum
' to one of the setErrorItem overloads. That overload builds an ErrorListItem and hands it to the
' private overload, which reads the current status, pattern value and array point from Validater
' and appends the entry to Validater.ErrorLists, so setErrorItem must follow the failing
' chkDefineItem before another check overwrites ErrorStatus.
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define

Namespace Define.Valid.Check
    ''' <summary>
    ''' [Define]チェッククラス(CommonCheck)
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CommonCheck : Inherits Checker

#Region "Constructors and Deststructors"

#End Region

#Region "Enums"

#End Region

#Region "Constants"

#End Region

#Region "Properities"

#End Region

#Region "Methods"
        
        ''' <summary>
        ''' 定義を使用して、項目をチェック
        ''' </summary>
        ''' <param name="strValue">チックする値</param>
        ''' <param name="objDefineItem">チックする定義クラス</param>
        ''' <returns>True=問題無し:False=問題あり</returns>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Function chkDefineItem(ByVal strValue As String _
                                              , ByVal objDefineItem As Objects.Defines.Parameter.CDefineItem) As Boolean

            ' Checks run in a fixed order and stop at the first failure, so each item yields at
            ' most one ERR_STATUS. ErrorStatus is written only on failure and is never cleared
            ' here, so after a True result it still holds whatever an earlier failure left.
            With objDefineItem
                ' This is cleared before anything else, including the ItemCheck early exit, so a
                ' pattern value left by an earlier item is not carried by setErrorItem into this
                ' item's error entry. For example, with ItemCheck off even "abc" for an
                ' unsignedShort item returns True and no status is written.
                ValidateAction.Validater.ErrorFormatPatternValue = "" 'リセット

                '**********************************************************************
                'チェックしない場合、ここで抜ける
                '**********************************************************************
                If .ItemCheck = False Then Return True

                '**********************************************************************
                '必須チェック
                '**********************************************************************
                If IsNecessary(strValue, .Necessary) = False Then
                    ' Necessary is applied before the blank exit below, so it is the only rule an
                    ' empty string can fail.
                    ValidateAction.Validater.ErrorStatus = Constant.Fixed.ERR_STATUS.Necessary
                    Return False
                End If

                '**********************************************************************
                '後続の値がBlankの場合、ここで抜ける
                '**********************************************************************
                If strValue = "" Then Return True

                '**********************************************************************
                '文字列長チェック
                '**********************************************************************
                If IsMinLength(strValue, .MinLength) = False Then
                    ' Past the blank exit strValue is non-empty. An empty value that passed
                    ' IsNecessary returns True without length, type, range, enum or pattern
                    ' checks, so "" for an unsignedShort item whose Min is 1 is still accepted
                    ' once IsNecessary lets it through.
                    ValidateAction.Validater.ErrorStatus = Constant.Fixed.ERR_STATUS.MinLength
                    Return False
                End If
                ' Length is tested before any numeric handling, so an overlong numeric string is
                ' reported as MaxLength rather than Numeric, Type or MaxValue.
                If IsMaxLength(strValue, .MaxLength) = False Then
                    ValidateAction.Validater.ErrorStatus = Constant.Fixed.ERR_STATUS.MaxLength
                    Return False
                End If

                '**********************************************************************
                'Math使用チェック
                '**********************************************************************
                Select Case .TypeName
                    ' This first pass only examines the textual number form. string, boolean,
                    ' float, double and decimal do nothing here, so the floating-point names can
                    ' never get the Numeric status and are judged only by their IsType_ checks
                    ' below.
                    Case "string"                           '文字列
                        '処理なし
                    Case "boolean"                          'ブール型(True/False)
                        '処理なし
                    Case "float", "double", "decimal"       '浮動小数点
                        '処理なし
                    Case "byte", "short", "long"               '整数(負値)
                        ' The signed names byte, short and long go through IsNegativeNumber. The
                        ' empty Then branch means success, and any other result sets Numeric.
                        If IsNegativeNumber(strValue) = True Then
                        Else
                            ValidateAction.Validater.ErrorStatus = Constant.Fixed.ERR_STATUS.Numeric
                            Return False
                        End If
                    ' unsignedShort and unsignedLong use IsNumber instead. A value rejected here
                    ' never reaches its IsType_ check or the Min/Max range checks.
                    Case "unsignedShort", "unsignedLong"   '整数
                        If IsNumber(strValue) = False Then
                            ValidateAction.Validater.ErrorStatus = Constant.Fixed.ERR_STATUS.Numeric
                            Return False
                        End If
                End Select

                '**********************************************************************
                '型チェック(Math使用)
                '**********************************************************************
                Select Case .TypeName
                    ' In this second pass each numeric TypeName maps to its own IsType_ helper,
                    ' and a failure sets Type. A TypeName not listed in any of the three Select
                    ' Case blocks, such as "int", skips all type and range checking and goes
                    ' straight to the enum and pattern checks.
                    Case "string"                           '文字列
                        '処理なし
                    Case "boolean"                          'ブール型(True/False)
                        '処理なし
                    Case "byte"                             'バイト(8 bit、符号なし)
                        ' For byte, short and long this runs only after IsNegativeNumber accepted
                        ' the value, so a Type status here always follows a passed Numeric check.
                        If IsType_Byte(strValue) = False Then
                            ValidateAction.Validater.ErrorStatus = Constant.Fixed.ERR_STATUS.Type
                            Return False
                        End If
                    Case "short"                            '整数(16 bit、符号付き)
                        If IsType_Short(strValue) = False Then
                            ValidateAction.Validater.ErrorStatus = Constant.Fixed.ERR_STATUS.Type
                            Return False
                        End If
                    Case "unsignedShort"                    '整数(16 bit、符号なし)
                        ' unsignedShort arrives here after IsNumber, not IsNegativeNumber,
                        ' accepted the value.
                        If IsType_UnsignedShort(strValue) = False Then
                            ValidateAction.Validater.ErrorStatus = Constant.Fixed.ERR_STATUS.Type
                            Return False
                        End If
                    Case "long"                             '整数(64 bit、符号付き)
                        If IsType_Long(strValue) = False Then
                            ValidateAction.Validater.ErrorStatus = Constant.Fixed.ERR_STATUS.Type
                            Return False
                        End If
                    Case "unsignedLong"                     '整数(64 bit、符号なし)
                        If IsType_UnsignedLong(strValue) = False Then
                            ValidateAction.Validater.ErrorStatus = Constant.Fixed.ERR_STATUS.Type
                            Return False
                        End If
                    ' float, double and decimal had no Numeric pass, so this IsType_ call is the
                    ' first check of their content.
                    Case "float"                            '単精度浮動小数点
                        If IsType_Float(strValue) = False Then
                            ValidateAction.Validater.ErrorStatus = Constant.Fixed.ERR_STATUS.Type
                            Return False
                        End If
                    Case "double"                           '倍精度浮動小数点
                        If IsType_Double(strValue) = False Then
                            ValidateAction.Validater.ErrorStatus = Constant.Fixed.ERR_STATUS.Type
                            Return False
                        End If
                    Case "decimal"                          '小数点付き10進型数
                        If IsType_Decimal(strValue) = False Then
                            ValidateAction.Validater.ErrorStatus = Constant.Fixed.ERR_STATUS.Type
                            Return False
                        End If
                End Select

                '**********************************************************************
                '最大、最小確認
                '**********************************************************************
                Select Case .TypeName
                    ' This is the range pass. Every numeric TypeName, the floating-point ones
                    ' included, compares through IsMinDecimal and IsMaxDecimal against .Min and
                    ' .Max. Only values that cleared the Type pass arrive here.
                    Case "string"                           '文字列
                        '処理なし
                    Case "boolean"                          'ブール型(True/False)
                        '処理なし
                    Case "byte", "short", "long", "float", "double", "decimal", "unsignedShort", "unsignedLong"
                        '最小値チェック
                        If IsMinDecimal(strValue, .Min) = False Then
                            ValidateAction.Validater.ErrorStatus = Constant.Fixed.ERR_STATUS.MinValue
                            Return False
                        End If
                        '最大値チェック
                        If IsMaxDecimal(strValue, .Max) = False Then
                            ' The maximum is tested only after the minimum passed, so a value can
                            ' report MaxValue only when IsMinDecimal accepted it.
                            ValidateAction.Validater.ErrorStatus = Constant.Fixed.ERR_STATUS.MaxValue
                            Return False
                        End If
                End Select

                '**********************************************************************
                'EnumValue
                '**********************************************************************
                If IsEnumMatch(strValue, .EnumValue) = False Then
                    ' The enum and pattern checks run for every TypeName, including string,
                    ' boolean and unlisted names. Enum comes first, so a value failing both
                    ' reports EnumValue and setPatternUnMatch is not called.
                    ValidateAction.Validater.ErrorStatus = Constant.Fixed.ERR_STATUS.EnumValue
                    Return False
                End If

                '**********************************************************************
                'Format Pattern
                '**********************************************************************
                If IsPatternMatch(strValue, .FormatPattern) = False Then
                    ' FormatPattern is the last check. It is the only failure path that also calls
                    ' setPatternUnMatch with the value and pattern, after ErrorStatus is set and
                    ' before returning.
                    ValidateAction.Validater.ErrorStatus = Constant.Fixed.ERR_STATUS.FormatPattern
                    setPatternUnMatch(strValue, .FormatPattern)
                    Return False
                End If


            End With

            ' True means the item had ItemCheck off, was an empty value accepted by IsNecessary,
            ' or passed every check that applies to its TypeName.
            Return True

        End Function
        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.SYSTEM)

            ' The compiler picks a public overload by the enum's type, and in each overload the
            ' CATEGORY constant matches the ErrorItem_ field it fills, so here SYSTEM items go to
            ' ErrorItem_SYSTEM under CATEGORY.SYSTEM.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.SYSTEM
            objErrorListItem.ErrorItem_SYSTEM = enmErrorItem

            ' Status, pattern value and array point are not set here. The private overload fills
            ' them from Validater, so this must be called while ErrorStatus still holds the
            ' failure being reported.
            setErrorItem(objErrorListItem)

        End Sub
        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.ADMIN)

            ' ADMIN items are wrapped the same way. Only ErrorItem_ADMIN is filled, and the other
            ' ErrorItem_ fields keep whatever a new ErrorListItem starts with.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.ADMIN
            objErrorListItem.ErrorItem_ADMIN = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub
        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.DATE_TIME)

            ' DATE_TIME items carry CATEGORY.DATE_TIME, so the category tells which ErrorItem_
            ' field this entry filled.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.DATE_TIME
            objErrorListItem.ErrorItem_DATE_TIME = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub
        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.SCAN)

            ' A fresh ErrorListItem is created per call for SCAN items, so repeated failures add
            ' separate entries rather than updating one.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.SCAN
            objErrorListItem.ErrorItem_SCAN = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub
        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.FAX)

            ' The FAX enum value is recorded as given. Whether the field actually failed is
            ' decided by the preceding chkDefineItem call, not here.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.FAX
            objErrorListItem.ErrorItem_FAX = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub
        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.POWER)

            ' The category and item for POWER are set before delegating, because the private
            ' overload adds only Validater state and touches neither.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.POWER
            objErrorListItem.ErrorItem_POWER = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub

        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.WEEKLY_TIMER)

            ' WEEKLY_TIMER items follow the same two-step build: category and item here, status
            ' fields filled in the private overload.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.WEEKLY_TIMER
            objErrorListItem.ErrorItem_WEEKLY_TIMER = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub

        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.WORKING_DAY_SETTING)

            ' Duplicates are not filtered, so reporting the same WORKING_DAY_SETTING item twice
            ' yields two entries in ErrorLists.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.WORKING_DAY_SETTING
            objErrorListItem.ErrorItem_WORKING_DAY_SETTING = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub


        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.MAIL_SEND)

            ' The ErrorStatus of a MAIL_SEND entry comes from the last chkDefineItem failure, not
            ' from this enum value.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.MAIL_SEND
            objErrorListItem.ErrorItem_MAIL_SEND = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub
        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.NTP)

            ' ErrorStatus is not reset on success, so calling this for NTP without a preceding
            ' failure records whatever status an earlier failure left.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.NTP
            objErrorListItem.ErrorItem_NTP = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub
        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.TCPIP_GENERAL)

            ' TCPIP_GENERAL entries go into the shared Validater.ErrorLists, so they accumulate
            ' until a caller clears the list.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.TCPIP_GENERAL
            objErrorListItem.ErrorItem_TCPIP_GENERAL = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub
        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.ROW_PORT)

            ' The ROW_PORT enum and the ROW_PORT category constant share one name, and both are
            ' used together here.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.ROW_PORT
            objErrorListItem.ErrorItem_ROW_PORT = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub
        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.FILTERING)

            ' The overloads differ only in the enum type, the CATEGORY constant and the ErrorItem_
            ' field, so a new category like FILTERING needs all three added consistently.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.FILTERING
            objErrorListItem.ErrorItem_FILTERING = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub
        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.NETWARE)

            ' For NETWARE, as for every category, ErrorArrayPoint is taken from Validater with
            ' whatever value it currently holds.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.NETWARE
            objErrorListItem.ErrorItem_NETWARE = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub
        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.IPP)

            ' The IPP entry is only added to the list once the private overload runs. Building it
            ' here alone changes nothing shared.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.IPP
            objErrorListItem.ErrorItem_IPP = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub
        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.FTP_CLIENT)

            ' FTP_CLIENT items are wrapped with CATEGORY.FTP_CLIENT and ErrorItem_FTP_CLIENT.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.FTP_CLIENT
            objErrorListItem.ErrorItem_FTP_CLIENT = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub
        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.SNMP)

            ' SNMP items are wrapped with CATEGORY.SNMP and ErrorItem_SNMP before the shared
            ' status is attached.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.SNMP
            objErrorListItem.ErrorItem_SNMP = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub


        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.WINDOWS_NETWORK)

            ' WINDOWS_NETWORK items are wrapped with their matching category and field.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.WINDOWS_NETWORK
            objErrorListItem.ErrorItem_WINDOWS_NETWORK = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub

        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.APPLE_TALK)

            ' APPLE_TALK items are used by AppleTalk.Valids for Enable, PrinterName and
            ' Zone_Desired.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.APPLE_TALK
            objErrorListItem.ErrorItem_APPLE_TALK = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub

        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.LDAP)

            ' LDAP items are wrapped with CATEGORY.LDAP and ErrorItem_LDAP.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.LDAP
            objErrorListItem.ErrorItem_LDAP = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub


        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.MAIL_RECEIVE)

            ' MAIL_RECEIVE items are kept separate from MAIL_SEND by both category and field.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.MAIL_RECEIVE
            objErrorListItem.ErrorItem_MAIL_RECEIVE = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub


        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.BONJOUR)

            ' BONJOUR items are used by Bonjour.Valids for Enable and BonjourName. That method
            ' also builds one BONJOUR entry inline without this overload.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.BONJOUR
            objErrorListItem.ErrorItem_BONJOUR = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub

        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="enmErrorItem">エラー項目</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Protected Shared Sub setErrorItem(ByVal enmErrorItem As Constant.Fixed.TCP_SOCKET)

            ' TCP_SOCKET items are wrapped with CATEGORY.TCP_SOCKET and ErrorItem_TCP_SOCKET.
            Dim objErrorListItem As New ErrorListItem
            objErrorListItem.ErrorCatecory = Constant.Fixed.CATEGORY.TCP_SOCKET
            objErrorListItem.ErrorItem_TCP_SOCKET = enmErrorItem

            setErrorItem(objErrorListItem)

        End Sub


        ''' <summary>
        ''' 共通エラーを設定
        ''' </summary>
        ''' <param name="objErrorListItem">エラー情報クラス</param>
        ''' <remarks></remarks>
        ''' <permission cref=""></permission>
        ''' <history>
        ''' </history>
        Private Shared Sub setErrorItem(ByVal objErrorListItem As ErrorListItem)

            ' This completes an entry from the shared Validater state and appends it. The status
            ' and pattern value are read at this moment, so later checks that overwrite them in
            ' Validater do not change entries already added.
            With objErrorListItem
                .ErrorStatus = ValidateAction.Validater.ErrorStatus
                .ErrorFormatPatternValue = ValidateAction.Validater.ErrorFormatPatternValue
                .ErrorArrayPoint = ValidateAction.Validater.ErrorArrayPoint
                ' Entries are appended, so ErrorLists keeps them in the order the failures were
                ' reported.
                ValidateAction.Validater.ErrorLists.Add(objErrorListItem)
            End With

        End Sub
#End Region

#Region "Nested Structures"

#End Region

#Region "Support Functions"

#End Region

#Region "Events"

#End Region

    End Class

End Namespace
