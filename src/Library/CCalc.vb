' Converts lengths between hundred-thousandths of a millimetre, millimetres and inches, and
' between decimals and whole-plus-fraction form. Each function writes its result to a ByRef
' argument and returns True; on an exception it zeroes that argument and returns False.
Namespace Library
Public Class CCalc

    '変換処理に失敗した場合、領域を初期化します。
    '戻り値は正常終了の場合true を返します。失敗時はfalse

    '100000分の1mm to mm変換
    Public Shared Function CentMicroMeterToMilliMeter(ByVal microMeter As Integer _
                                                      , ByRef milliMeter As Double) As Boolean
        Try
            ' VB's / divides in Double, so 2540000 gives 25.4 mm without truncation.
            milliMeter = microMeter / 100 / 1000
            Return True
        Catch ex As Exception
            '領域を初期化します。
            milliMeter = 0
            Return False
        End Try
    End Function
    'mm to 100000分の1mm変換
    Public Shared Function MilliMeterToCentMicroMeter(ByVal milliMeter As Double _
                                                      , ByRef microMeter As Integer) As Boolean
        Try
            ' Assigning the Double to the Integer argument rounds it. A value beyond Integer
            ' range, such as 25000 mm (2,500,000,000), throws and is caught, so the function
            ' returns False.
            microMeter = milliMeter * 1000 * 100
            Return True
        Catch ex As Exception
            '領域を初期化します。
            microMeter = 0
            Return False
        End Try
    End Function
    Public Shared Function CentMicroMeterToInch(ByVal microMeter As Integer _
                                                  , ByRef inch As Double) As Boolean
        Try
            ' 2540000 is 25.4 mm, which divides to 1 inch.
            inch = microMeter / 100 / 1000 / 25.4
            Return True
        Catch ex As Exception
            inch = 0
            Return False
        End Try
    End Function

    Public Shared Function InchToCentMicroMeter(ByVal inch As Double _
                                          , ByRef microMeter As Integer _
                                          , ByVal fractionMode As Boolean) As Boolean
        Try
            microMeter = inch * 25.4 * 1000 * 100
            Return True
        Catch ex As Exception
            microMeter = 0
            Return False
        End Try
    End Function
    '-----------------------------------------------------------------------------------
    Public Shared Function FloatToFraction(ByVal [float] As Double _
                                            , ByVal denominator As Integer _
                                            , ByRef Seisubu As Integer _
                                            , ByRef numerator As Integer) As Boolean
        Try
            ' Rounds float times denominator to a whole count of fractions: 2.3 with 8 gives 18.4,
            ' then 18, split into 2 and 2/8. A negative value gives negative parts, and a
            ' denominator of 0 makes the integer division throw, returning False.
            Dim numint As Integer = CInt(Format(([float] / (1 / denominator)), "0"))
            Seisubu = numint \ denominator
            numerator = numint Mod denominator
            Return True
        Catch ex As Exception
            Seisubu = 0
            numerator = 0
            Return False
        End Try
    End Function

    Public Shared Function FractionToFloat(ByVal intnum As Integer _
                                         , ByVal numerator As Integer _
                                         , ByVal denominator As Integer _
                                         , ByRef [float] As Double) As Boolean
        Try
            ' Integer / gives a Double, so a zero denominator yields an infinite or NaN value and
            ' the function still returns True.
            [float] = (intnum + (numerator / denominator))
            Return True
        Catch ex As Exception
            [float] = 0
            Return False
        End Try
    End Function

End Class
End Namespace
