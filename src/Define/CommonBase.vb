' Maps a validation error status to a resource key name, for derived classes through the protected
' shared method. Every status named in the Select returns the key ValidateError_Neccesary, and a
' status outside them returns an empty string.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant

Namespace Define

    Public Class CommonBase

        ''' <summary>
        ''' The format pattern value is looked at only for the FormatPattern status, where an empty
        ''' and a non-empty value both lead to the same key. Other statuses ignore it.
        ''' </summary>
        Protected Shared Function getResource(ByVal enumErrorStatus As Constant.Fixed.ERR_STATUS, strFormatPatternValue As String) As String
            Select Case enumErrorStatus
                Case Fixed.ERR_STATUS.EnumValue
                    Return "ValidateError_Neccesary"
                Case Fixed.ERR_STATUS.FormatPattern
                    If strFormatPatternValue = "" Then
                        Return "ValidateError_Neccesary"
                    Else
                        Return "ValidateError_Neccesary"
                    End If
                Case Fixed.ERR_STATUS.MaxLength
                    Return "ValidateError_Neccesary"
                Case Fixed.ERR_STATUS.MaxValue
                    Return "ValidateError_Neccesary"
                Case Fixed.ERR_STATUS.MinLength
                    Return "ValidateError_Neccesary"
                Case Fixed.ERR_STATUS.MinValue
                    Return "ValidateError_Neccesary"
                Case Fixed.ERR_STATUS.Necessary
                    Return "ValidateError_Neccesary"
                Case Fixed.ERR_STATUS.Numeric
                    Return "ValidateError_Neccesary"
                Case Fixed.ERR_STATUS.System
                    Return "ValidateError_Neccesary"
                Case Fixed.ERR_STATUS.Type
                    Return "ValidateError_Neccesary"
                Case Else
                    Return ""
            End Select
        End Function

    End Class

End Namespace
