' A Windows Forms user control for entering one length setting in millimetres, decimal inches, or
' whole inches plus sixteenths. InitControl must run first. It picks the unit, chooses a
' millimetre range from the numeric type and resource key, and derives matching inch and fraction
' limits from that range. It then shows only the inputs for the chosen unit and appends a range
' description to the caller's text. SetData and GetGUI convert between a millimetre value and the
' visible inputs, always passing through an integer CentMicroMeter value via CCalc and
' CFormUtility. ValueChanged on the inputs raises DataChanged, but those handlers are attached
' only at the end of SetData.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.Setting.Address.UserControl
Public Class UCtlSizeSetting

#Region "Event"
    ''' <summary>
    ''' Data changed (area changed) event
    ''' </summary>
    ''' <param name="sender">Object that sends event</param>
    ''' <remarks>Add 2010-09-19</remarks>
    Public Event DataChanged(ByVal sender As Object)
#End Region

#Region "Property"
    ''' <summary>
    ''' Set and get unit text.
    ''' </summary>
    ''' <remarks>Add 2010-09-19</remarks>
    Public Property UnitText() As String
        Get
            ' InitControl overwrites lblUnit.Text for every known unit type, so a value set here
            ' before InitControl is lost; GetText appends this label text.
            Return lblUnit.Text
        End Get
        Set(ByVal Value As String)
            lblUnit.Text = Value
        End Set
    End Property
#End Region

#Region "Method"
    ''' <summary>
    ''' Set data to screen
    ''' </summary>
    ''' <param name="strMilli">Data to set to screen</param>
    ''' <remarks>Add 2010-09-19</remarks>
    Public Sub SetData(ByVal strMilli As String)

        '--- Remove event handler
        Call RemoveHandlerProcess()

        '--- Convert data
        Dim intCurrentCentMicroMeter As Integer
        ' Text that is not numeric, or a failed conversion, is treated as zero rather than
        ' rejected. For example, "abc" loads as 0.
        If IsNumeric(strMilli) Then
            ' The conversion reports success as a Boolean and writes the result through its ByRef
            ' argument.
            If Not Library.CCalc.MilliMeterToCentMicroMeter(CDbl(strMilli), intCurrentCentMicroMeter) Then
                intCurrentCentMicroMeter = 0
            End If
        Else
            intCurrentCentMicroMeter = 0
        End If

        '--- Parse data to screen
        Dim intMaxCentMicroMeter As Integer
        Dim intMinCentMicroMeter As Integer

        ' Only the Inch branch clamps the loaded value to the range; Metric and InchFraction hand
        ' the converted value straight to CFormUtility.
        Select Case myUnitType

            Case UnitType.Metric

                Call CFormUtility.ToMilliMeter(intCurrentCentMicroMeter, numMetric)

            Case UnitType.Inch

                ' The inch limits are turned back into integer units on every call, so clamping
                ' follows the thousandth-rounded limits set by InitControl, not the raw millimetre
                ' range.
                Call Library.CCalc.InchToCentMicroMeter(myMaxInch, intMaxCentMicroMeter, False)
                Call Library.CCalc.InchToCentMicroMeter(myMinInch, intMinCentMicroMeter, False)
                ' For example, if the minimum rounds to 0.004 inch, a loaded 0 is raised to that
                ' minimum before display.
                If intCurrentCentMicroMeter < intMinCentMicroMeter Then
                    intCurrentCentMicroMeter = intMinCentMicroMeter
                ElseIf intCurrentCentMicroMeter > intMaxCentMicroMeter Then
                    intCurrentCentMicroMeter = intMaxCentMicroMeter
                End If

                Call CFormUtility.ToInch(intCurrentCentMicroMeter, numInch)

            Case UnitType.InchFraction

                Call CFormUtility.ToInchFraction(intCurrentCentMicroMeter, numInchFractionUp, numInchFractionDown)

        End Select

        '--- Add event handler
        Call AddHandlerProcess()

    End Sub
    ''' <summary>
    ''' Get data in screen
    ''' </summary>
    ''' <returns>GUI data</returns>
    ''' <remarks>Add 2010-09-19</remarks>
    Public Function GetGUI() As Double

        ' If myUnitType matches none of the cases, intCurrentCentMicroMeter keeps its default 0
        ' and that is what gets converted.
        Dim dblData As Double = 0
        '--- Convert data
        Dim intCurrentCentMicroMeter As Integer

        Select Case myUnitType

            Case UnitType.Metric

                intCurrentCentMicroMeter = CFormUtility.FromMilliMeter(numMetric)

            Case UnitType.Inch

                intCurrentCentMicroMeter = CFormUtility.FromInch(numInch)

            Case UnitType.InchFraction

                ' The fraction path needs every fraction and millimetre limit because two integer
                ' boxes, whole inches and sixteenths, must be combined and checked against the
                ' range together.
                intCurrentCentMicroMeter = CFormUtility.FromInchFraction(numInchFractionUp, numInchFractionDown, _
                            myMaxInchFractionUp, myMaxInchFractionDown, myMinInchFractionUp, myMinInchFractionDown, _
                            myMaxMilli, myMinMilli)
        End Select

        '--- Parse data
        Call Library.CCalc.CentMicroMeterToMilliMeter(intCurrentCentMicroMeter, dblData)
        Return dblData

    End Function

    ''' <summary>
    ''' Get data in screen
    ''' </summary>
    ''' <param name="strMilli">return data to input strMilli</param>
    ''' <remarks>Add 2010-09-19</remarks>
    Public Sub GetData(ByRef strMilli As String)
        ' The result goes back through the ByRef argument; Double.ToString uses the current
        ' culture's number format.
        strMilli = GetGUI().ToString()
    End Sub

    ''' <summary>
    ''' Returns its argument unchanged, so GetValue yields the same text as GetData.
    ''' </summary>
    Public Function CreateValueList(_Value As String) As String
        Return _Value
    End Function

    Public Function GetValue() As String
        Return CreateValueList(GetGUI().ToString())
    End Function


    ''' <summary>
    ''' Get text display on screen
    ''' </summary>
    ''' <returns>text display on screen</returns>
    ''' <remarks>Add 2010-09-19</remarks>
    Public Function GetText() As String
        ' Builds "item name:value unit" from the text currently shown in the visible input, not
        ' from the converted value.
        Select Case myUnitType

            Case UnitType.Metric

                Return myItemName & ":" & numMetric.ValueText & lblUnit.Text

            Case UnitType.Inch

                Return myItemName & ":" & numInch.ValueText & lblUnit.Text

            Case UnitType.InchFraction

                '--- If Down is null
                If numInchFractionDown.Value = 0 Then
                    ' With no sixteenths, only the whole-inch text and the plain inch unit are
                    ' shown. For example, Up 2 and Down 0 give "Name:2" followed by myUnit.
                    Return myItemName & ":" & numInchFractionUp.ValueText & myUnit

                    '--- If Up is null
                ElseIf numInchFractionUp.Value = 0 Then
                    ' With no whole inches, only the sixteenths count is shown, followed by the
                    ' fraction label and then the inch unit.
                    Return myItemName & ":" & numInchFractionDown.ValueText & lblUnit.Text & myUnit

                Else

                    ' With both parts non-zero, for example Up 1 and Down 8, the text is "Name:1
                    ' 8" followed by lblUnit.Text and myUnit.
                    Return myItemName & ":" & numInchFractionUp.ValueText & _
                                      " " & numInchFractionDown.ValueText & _
                            lblUnit.Text & myUnit
                End If

            Case Else

                ' An unrecognised unit type gives an empty string.
                Return ""

        End Select
    End Function

    ''' <summary>
    ''' Init screen
    ''' </summary>
    ''' <param name="objDefineItem">Item ID defitions</param>
    ''' <param name="strResource">Resource text corresponding to item ID</param>
    ''' <param name="enmUnitType">Unit type</param>
    ''' <param name="strAreaText">Area text on screen</param>
    ''' <param name="enmNumericType">Numric type</param>
    ''' <remarks></remarks>
    Public Sub InitControl(ByVal objDefineItem As CDefineItem, ByVal strResource As String, _
                                    ByVal enmUnitType As UnitType, ByRef strAreaText As String, _
                                    ByVal enmNumericType As NumericType)

        '--- Init national
        myUnitType = enmUnitType

        Dim intCentMicrometerMax As Integer
        Dim intCentMicrometerMin As Integer

        '--- Set local value
        Select Case enmNumericType

            '--- Feed Dimension
            Case NumericType.FeedDimension
                ' For FeedDimension, the InchFraction minimum is 50.8 for any resource key. Other
                ' units get a minimum of 30 only for the two known keys; any other key leaves
                ' myMinMilli as it was before this call.
                Select Case enmUnitType

                    Case UnitType.InchFraction
                        myMinMilli = 50.8
                    Case Else

                        Select Case strResource
                            Case "PaperFeedDimensionX"
                                myMinMilli = 30
                            Case "PaperFeedDimensionY"
                                myMinMilli = 30
                        End Select

                End Select

                ' The maximum is set only for the two known keys. Any other key keeps the previous
                ' myMaxMilli, which is 0 on a fresh control.
                Select Case strResource
                    Case "PaperFeedDimensionX"
                        myMaxMilli = 297
                    Case "PaperFeedDimensionY"
                        myMaxMilli = 432
                End Select


            ' PaperSize picks both limits per unit, so the allowed range depends on which unit is
            ' displayed.
            Case NumericType.PaperSize

                Select Case enmUnitType
                    Case UnitType.Metric
                        myMaxMilli = 50
                        myMinMilli = 0.1
                    Case UnitType.Inch
                        myMaxMilli = 50.8
                        myMinMilli = 0.025
                    Case UnitType.InchFraction
                        myMaxMilli = 50.8
                        myMinMilli = 1.587
                End Select


            ' ImageDimension shares a 30 mm maximum across units; only the minimum depends on the
            ' unit.
            Case NumericType.ImageDimension
                myMaxMilli = 30
                Select Case enmUnitType
                    Case UnitType.Metric
                        myMinMilli = 0.1
                    Case UnitType.Inch
                        myMinMilli = 0.025
                    Case UnitType.InchFraction
                        myMinMilli = 1.587
                End Select

        End Select

        '--- Convert and init inch fraction
        Call Library.CCalc.MilliMeterToCentMicroMeter(myMaxMilli, intCentMicrometerMax)
        Call Library.CCalc.MilliMeterToCentMicroMeter(myMinMilli, intCentMicrometerMin)
        ' Both the inch and fraction limits come from the same two integer values, so every unit
        ' describes the same millimetre range.
        Call GetRangeForInch(intCentMicrometerMax, intCentMicrometerMin, myMaxInch, myMinInch)
        Call GetRangeForInchFraction(intCentMicrometerMax, intCentMicrometerMin, _
                        myMaxInchFractionUp, myMaxInchFractionDown, myMinInchFractionUp, myMinInchFractionDown)

        ' The metric box uses the millimetre limits directly, with one decimal place and a 0.1
        ' step.
        With numMetric
            .Maximum = myMaxMilli
            .Minimum = myMinMilli
            .Top = 0
            .Left = 0
            .DecimalPlaces = 1
            .Increment = 0.1
        End With

        ' Three decimals match GetRangeForInch, which rounds the inch limits to thousandths.
        With numInch
            .Maximum = myMaxInch
            .Minimum = myMinInch
            .Top = 0
            .Left = 0
            .DecimalPlaces = 3
            .Increment = 0.001
        End With

        ' The whole-inch box is bounded by the whole-inch parts of the fraction limits.
        With numInchFractionUp

            .Maximum = myMaxInchFractionUp
            .Minimum = myMinInchFractionUp
            .Top = 0
            .Left = 0
            .DecimalPlaces = 0
            .Increment = 1

        End With

        ' Sixteenths run from 0 to 15. This box is placed 4 pixels to the right of the whole-inch
        ' box, on the same row.
        With numInchFractionDown

            .Maximum = 15
            .Minimum = 0
            .Top = numInchFractionUp.Top
            .Left = numInchFractionUp.Left + numInchFractionUp.Width + 4
            .DecimalPlaces = 0

        End With

        'set item name
        myItemName = CResource.GetResource(strResource, "", "")
        ' Exactly one input set is made visible for each known unit; an unknown unit changes
        ' neither visibility nor labels.
        Select Case myUnitType

            Case UnitType.Metric

                lblUnit.Text = CResource.GetResource("Unit_SizeSetting_Metric", "", "")
                myUnit = lblUnit.Text
                numMetric.Visible = True
                numInch.Visible = False
                numInchFractionUp.Visible = False
                numInchFractionDown.Visible = False

            Case UnitType.Inch

                lblUnit.Text = CResource.GetResource("Unit_SizeSetting_Inch", "", "")
                myUnit = lblUnit.Text
                numInch.Visible = True
                numMetric.Visible = False
                numInchFractionUp.Visible = False
                numInchFractionDown.Visible = False

            Case UnitType.InchFraction

                lblUnit.Text = CResource.GetResource("Unit_SizeSetting_InchFraction", "", "")
                ' In fraction mode lblUnit holds the fraction label while myUnit holds the inch
                ' unit; GetText combines both.
                myUnit = CResource.GetResource("Unit_SizeSetting_Inch", "", "")
                numInchFractionUp.Visible = True
                numInchFractionDown.Visible = True
                numInch.Visible = False
                numMetric.Visible = False

        End Select

        '--- Set area text
        If Not strAreaText Is Nothing Then
            Dim strUpBefor As String
            Dim strDownBefor As String
            ' The resource text is used as a String.Format template, with the minimum as argument
            ' 0 and the maximum as argument 1. When the caller passes Nothing, no range text is
            ' appended.
            Dim strTmpAreaText As String = CResource.GetResource("Useful_ValueArea", "", "")

            Select Case myUnitType
                Case UnitType.Metric
                    strAreaText &= " " & String.Format(strTmpAreaText, _
                                            CStr(myMinMilli), CStr(myMaxMilli))

                Case UnitType.Inch
                    strAreaText &= " " & String.Format(strTmpAreaText, _
                                            CStr(myMinInch), CStr(myMaxInch))

                Case UnitType.InchFraction
                    strDownBefor = ""
                    ' Zero parts are left out. For example, a minimum of 0 and 1/16 gives "1/16",
                    ' a maximum of 2 and 0/16 gives "2 " with a trailing space, and a value that
                    ' is zero in both parts gives an empty string.
                    If myMinInchFractionUp <> 0 Then
                        strDownBefor = myMinInchFractionUp & " "
                    End If

                    If myMinInchFractionDown <> 0 Then
                        strDownBefor &= myMinInchFractionDown & "/16"
                    End If

                    strUpBefor = ""
                    If myMaxInchFractionUp <> 0 Then
                        strUpBefor = myMaxInchFractionUp & " "
                    End If

                    If myMaxInchFractionDown <> 0 Then
                        strUpBefor &= myMaxInchFractionDown & "/16"
                    End If

                    strAreaText &= " " & String.Format(strTmpAreaText, _
                                           strDownBefor, strUpBefor)

            End Select

        End If

    End Sub

    ''' <summary>
    ''' The maximum is truncated to the thousandth and the minimum is raised to a thousandth, so the
    ''' inch range stays inside the millimetre range.
    ''' </summary>
    Private Sub GetRangeForInch(ByVal intMicroMeterMax As Integer, _
                                    ByVal intMicroMeterMin As Integer, _
                                    ByRef dblMaxInch As Double, _
                                    ByRef dblMinInch As Double)

        Dim dblCoefficient As Double = 10 ^ 3
        Dim dblTmpVal As Double

        '--- Get max inch
        Call CCalc.CentMicroMeterToInch(intMicroMeterMax, dblTmpVal)
        ' Fix truncates toward zero. If the conversion yields 1.9685, then Fix(1968.5)/1000 gives
        ' 1.968.
        dblMaxInch = CDec(Fix(dblTmpVal * dblCoefficient) / dblCoefficient)

        '--- Get Min inch
        Call CCalc.CentMicroMeterToInch(intMicroMeterMin, dblTmpVal)
        ' A value equal to its whole-number truncation is kept as is. Otherwise it moves to the
        ' thousandth above its truncation; for example, 0.003937 becomes Fix(4.937)/1000, which is
        ' 0.004.
        If Fix(dblTmpVal * dblCoefficient / dblCoefficient) = dblTmpVal Then
            dblMinInch = CDec(dblTmpVal)
        Else
            dblMinInch = CDec(Fix(dblTmpVal * dblCoefficient + 1) / dblCoefficient)
        End If

    End Sub

    ''' <summary>
    ''' Converts both integer limits to inches and splits each into a whole part and a count of
    ''' sixteenths via FloatToFraction with denominator 16.
    ''' </summary>
    Private Sub GetRangeForInchFraction(ByVal intMicroMeterMax As Integer, _
                                    ByVal intMicroMeterMin As Integer, _
                                    ByRef intMaxInchFractionUp As Integer, _
                                    ByRef intMaxInchFractionDown As Integer, _
                                    ByRef intMinInchFractionUp As Integer, _
                                    ByRef intMinInchFractionDown As Integer)
        Dim dblMaxInch As Double
        Dim dblMinInch As Double

        '--- Get Max and Min inch fraction
        Call CCalc.CentMicroMeterToInch(intMicroMeterMax, dblMaxInch)
        Call CCalc.CentMicroMeterToInch(intMicroMeterMin, dblMinInch)
        Call CCalc.FloatToFraction(dblMaxInch, 16, intMaxInchFractionUp, intMaxInchFractionDown)
        Call CCalc.FloatToFraction(dblMinInch, 16, intMinInchFractionUp, intMinInchFractionDown)

    End Sub

#End Region

#Region "SubRuotine"

    ''' <summary>
    ''' The KeyUp and ValueChanged handlers for each unit lead to the same routine, which only
    ''' raises DataChanged with this control as sender. Listeners must read the value back through
    ''' GetGUI or GetValue.
    ''' </summary>
    Private Sub numInch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Call ChangedInchValue()
    End Sub
    Private Sub numInchFraction_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Call ChangedFractionInchValue()
    End Sub
    Private Sub numMetric_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Call ChangedMetricValue()
    End Sub

    Private Sub numInch_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call ChangedInchValue()
    End Sub
    Private Sub numInchFraction_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call ChangedFractionInchValue()
    End Sub
    Private Sub numMetric_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call ChangedMetricValue()
    End Sub

    Private Sub ChangedInchValue()
        RaiseEvent DataChanged(Me)
    End Sub
    Private Sub ChangedFractionInchValue()
        RaiseEvent DataChanged(Me)
    End Sub
    Private Sub ChangedMetricValue()
        RaiseEvent DataChanged(Me)
    End Sub

    ''' <summary>
    ''' Detaching first keeps repeated SetData calls from stacking duplicate subscriptions.
    ''' RemoveHandler on a handler that is not attached does nothing, so the first call is also
    ''' fine.
    ''' </summary>
    Private Sub RemoveHandlerProcess()
        RemoveHandler numMetric.ValueChanged, AddressOf numMetric_ValueChanged
        RemoveHandler numInch.ValueChanged, AddressOf numInch_ValueChanged
        RemoveHandler numInchFractionUp.ValueChanged, AddressOf numInchFraction_ValueChanged
        RemoveHandler numInchFractionDown.ValueChanged, AddressOf numInchFraction_ValueChanged
    End Sub
    ''' <summary>
    ''' The whole-inch and sixteenths boxes share one handler, so a change to either raises the same
    ''' event.
    ''' </summary>
    Private Sub AddHandlerProcess()
        AddHandler numMetric.ValueChanged, AddressOf numMetric_ValueChanged
        AddHandler numInch.ValueChanged, AddressOf numInch_ValueChanged
        AddHandler numInchFractionUp.ValueChanged, AddressOf numInchFraction_ValueChanged
        AddHandler numInchFractionDown.ValueChanged, AddressOf numInchFraction_ValueChanged
    End Sub

#End Region

#Region "Member"

    ''' <summary>
    ''' Set by InitControl and read by SetData, GetGUI and GetText to choose which inputs and
    ''' conversions apply.
    ''' </summary>
    Private myUnitType As UnitType                              '--- Unit type
    Private myItemName As String                                '--- Item name 
    ''' <summary>
    ''' The millimetre limits persist across InitControl calls. A numeric type or resource key that
    ''' assigns nothing keeps the earlier value.
    ''' </summary>
    Private myMaxMilli As Double                                '--- Max milimeter
    Private myMinMilli As Double                                '--- Min milimeter
    ''' <summary>
    ''' Thousandth-rounded limits from GetRangeForInch; SetData also uses them to clamp loaded inch
    ''' values.
    ''' </summary>
    Private myMaxInch As Double                                 '--- Max inch
    Private myMinInch As Double                                 '--- Min inch
    ''' <summary>
    ''' Whole-inch and sixteenths limits from GetRangeForInchFraction. They bound the whole-inch
    ''' box, are passed to FromInchFraction, and build the area text.
    ''' </summary>
    Private myMaxInchFractionUp As Integer                      '--- Max inch fraction up
    Private myMaxInchFractionDown As Integer                    '--- Max inch fraction down
    Private myMinInchFractionUp As Integer                      '--- Min inch fraction up
    Private myMinInchFractionDown As Integer                    '--- Min inch fraction down
    ''' <summary>
    ''' The unit suffix used by GetText. In fraction mode it holds the inch unit, unlike lblUnit.
    ''' </summary>
    Private myUnit As String                                    '--- Unit text

#End Region


End Class
End Namespace
