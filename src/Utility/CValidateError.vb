' Maps validation error statuses to resource key names, and checks two address fields of a send
' configuration: the box mode name or box ID, and the FTP server port. The check functions report
' a failure in three places at once. They return False, set the shared
' Define.Validater.ErrorStatus and ErrorItem_ABBR, and write the resource key into the ByRef
' argument. A caller should read all three after a False result. ToResource only picks a key name
' and does not load any text.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant.Fixed
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Utility
    Public Class CValidateError
        Public Enum ObjectType
            Abbr
            ProgramKey
        End Enum

        ''' <summary>
        ''' strFormatPatternValue is both input and output: it selects between the two FormatPattern
        ''' keys, and for the two reserved-word statuses it is overwritten with a fixed
        ''' comma-separated word list, discarding whatever the caller passed. Several statuses share
        ''' "ValidateError_InputArea", so the key alone cannot tell MinLength, MinValue, MaxValue
        ''' and Type apart.
        ''' </summary>
        Public Shared Function ToResource(ByVal enmErrorStatus As ERR_STATUS, ByRef strFormatPatternValue As String) As String
            Dim strResource As String = ""

            Select Case enmErrorStatus
                Case ERR_STATUS.Necessary
                    strResource = "ValidateError_Neccesary"
                Case ERR_STATUS.MinLength
                    strResource = "ValidateError_InputArea"
                Case ERR_STATUS.MaxLength
                    strResource = "ValidateError_OverLength"
                Case ERR_STATUS.MinValue
                    strResource = "ValidateError_InputArea"
                Case ERR_STATUS.MaxValue
                    strResource = "ValidateError_InputArea"
                Case ERR_STATUS.Type
                    strResource = "ValidateError_InputArea"
                Case ERR_STATUS.Numeric
                    strResource = "ValidateError_InputNumeric"
                Case ERR_STATUS.EnumValue
                    strResource = "ValidateError_OutofEnum"
                Case ERR_STATUS.FormatPattern
                    ' In Visual Basic, a Nothing string compares equal to "", so both an empty
                    ' value and Nothing give the generic format key.
                    If strFormatPatternValue = "" Then
                        strResource = "ValidateError_Format"
                    Else
                        strResource = "ValidateError_Unavailable_Used"
                    End If
                Case ERR_STATUS.System
                    strResource = "ValidateError_ErrorInput"
                Case ERR_STATUS.TRACK_NAME_WORD
                    strResource = "ValidateError_TrackNameWord"
                    strFormatPatternValue = "Public, BoxAdmin, Admin"
                Case ERR_STATUS.USER_NAME_WORD
                    strResource = "ValidateError_UserNameWord"
                    strFormatPatternValue = "Public, BoxAdmin, Admin"
                Case ERR_STATUS.Duplicat
                    strResource = "ValidateError_Duplicate"
            End Select

            ' Any status not listed above falls through the Select and returns an empty string.
            Return strResource

        End Function


        ''' <summary>
        ''' blnUseBoxID chooses which single field is required: False checks only the box mode name,
        ''' True checks only the box ID. On success the shared Validater fields and strErrorResource
        ''' are left untouched.
        ''' </summary>
        Public Shared Function CheckNeccesaryBox(ByVal objAddressInfo As DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter.CAddressInfo, _
                                                  ByRef strErrorResource As String, _
                                                  ByVal blnUseBoxID As Boolean) As Boolean

            Dim blnReturn As Boolean = True
            Dim objBoxMode As DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter.CBoxMode = objAddressInfo.BoxMode

            ' The ElseIf below compares against blnReturn, which is still True at that point, so
            ' that branch runs exactly when blnUseBoxID is True.
            If blnUseBoxID = False Then
                If Trim(objBoxMode.Name) = "" Then
                    Define.Validater.ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_BoxMode_Name
                    Define.Validater.ErrorStatus = Define.Constant.Fixed.ERR_STATUS.Necessary

                    strErrorResource = "ValidateError_Neccesary"
                    Return False
                End If

            ElseIf blnUseBoxID = blnReturn Then
                ' Trim turns Nothing into "", so a missing ID counts as empty. The "0" test is an
                ' exact string match after trimming: " 0 " fails, while "00" passes.
                If Trim(objBoxMode.BoxID) = "" OrElse _
                    "0".Equals(Trim(objBoxMode.BoxID)) Then
                    Define.Validater.ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_BoxMode_BoxID
                    Define.Validater.ErrorStatus = Define.Constant.Fixed.ERR_STATUS.Necessary

                    strErrorResource = "ValidateError_Neccesary"
                    Return False
                End If
            End If

            objBoxMode = Nothing
            Return True
        End Function

        ''' <summary>
        ''' The allowed range comes from objDefineItem.Min and Max, converted with CInt. For
        ''' example, with Min 1 and Max 65535, "70000" sets MaxValue and "0" sets MinValue.
        ''' </summary>
        Public Shared Function CheckPortNumberFtp(ByVal objAddressInfo As DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter.CAddressInfo, _
                                                  ByRef strErrorResource As String, _
                                                  ByVal objDefineItem As CDefineItem) As Boolean

            Dim objFtpServerMode As DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter.CFtpServerMode = objAddressInfo.FtpServerMode
            ' IsNumeric also accepts forms such as "21.5" or "1E3". These are compared by their
            ' Double value, so "1E3" is treated as 1000 and a fractional port inside the range
            ' passes.
            If IsNumeric(objFtpServerMode.PortNo) Then
                ' The port is compared as a Double, so a numeric string outside the Integer range
                ' still fails the range check.
                If CDbl(objFtpServerMode.PortNo) < CInt(objDefineItem.Min) Then
                    Define.Validater.ErrorStatus = Define.Constant.Fixed.ERR_STATUS.MinValue
                    Define.Validater.ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_PortNo

                    strErrorResource = "ValidateError_InputArea"
                    Return False
                End If

                If CDbl(objFtpServerMode.PortNo) > CInt(objDefineItem.Max) Then
                    Define.Validater.ErrorStatus = Define.Constant.Fixed.ERR_STATUS.MaxValue
                    Define.Validater.ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_PortNo

                    strErrorResource = "ValidateError_InputArea"
                    Return False
                End If
            Else
                ' An empty port returns False with the status and resource set when the item is
                ' required; otherwise it is accepted.
                If Trim(objFtpServerMode.PortNo) = "" Then
                    If objDefineItem.Necessary Then
                        Define.Validater.ErrorStatus = Define.Constant.Fixed.ERR_STATUS.Necessary
                        Define.Validater.ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_PortNo

                        strErrorResource = "ValidateError_Neccesary"
                    Else
                        Return True
                    End If
                Else
                    ' A non-empty, non-numeric port is flagged with the Type status but gets the
                    ' key "ValidateError_ErrorInput", whereas ToResource maps Type to
                    ' "ValidateError_InputArea".
                    Define.Validater.ErrorStatus = Define.Constant.Fixed.ERR_STATUS.Type
                    Define.Validater.ErrorItem_ABBR = Define.Constant.Fixed.ABBR.SendConfiguration_AddressInfo_FtpServerMode_PortNo

                    strErrorResource = "ValidateError_ErrorInput"
                End If
                ' Both the required-but-empty case and the non-numeric case reach this return.
                Return False
            End If

            objFtpServerMode = Nothing
            Return True
        End Function

    End Class
End Namespace
