' Holds the upper limits for total, colour and black-and-white print counts, checks the total
' limit typed into the dialog, and writes new limit values into track or user entries. SetControls
' must run first, because it stores the total controls and computes the three maxima. Varidator,
' the label text and the clamping in SetLimitSetting all read those maxima. Before
' UpdateLimitSettingTrack or UpdateLimitSettingUser is called, the caller sets the setting values,
' CalculationMethod and SettingOffToOn through the properties. Both update methods share
' SetLimitSetting and set EditFlag the same way.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Namespace GUI.Setting.Authentication

    Public Class CResultCounterLimitSetting

        ''' <summary>
        ''' Upper limits per category, filled by GetMax in SetControls. They stay 0 until then,
        ''' which would clamp every computed limit to 0 in SetLimitSetting.
        ''' </summary>
        Private myLimitMaxTotal As Integer
        Private myLimitMaxColor As Integer
        Private myLimitMaxBw As Integer

        Private myComboTotal As ComboBox
        Private myComboColor As ComboBox
        Private myComboBw As ComboBox
        Private myCheckTotal As CheckBox
        Private myCheckColor As CheckBox
        Private myCheckBw As CheckBox

        ''' <summary>
        ''' Varidator writes this only when it fails, so the field keeps the last failure position
        ''' until a later failure overwrites it.
        ''' </summary>
        Private myErrorPosition As ErrorPositionType = ErrorPositionType.NoError

        Private myTarget As TargetType = TargetType.AllItem

        Private myCalculationMethod As CalculationMethodType = CalculationMethodType.AddCounterValue

        ''' <summary>
        ''' -1 means no value was entered. The update methods apply a category only when its value
        ''' is above 0, so 0 and -1 both leave that category alone.
        ''' </summary>
        Private mySettingValueTotal As Integer = -1

        Private mySettingValueColor As Integer = -1

        Private mySettingValueBw As Integer = -1

        ''' <summary>
        ''' Lets a limit that is off be switched on. This happens only when every limit of the entry
        ''' is off, as worked out in the update methods.
        ''' </summary>
        Private mySettingOffToOn As Boolean = False

        Private myDataCount As Integer

        Private mySelectedItemCount As Integer

        Private myTotalSettingItemCount As Integer
        Private myColorSettingItemCount As Integer
        Private myBwSettingItemCount As Integer

#Region "Enum"
        Public Enum ErrorPositionType
            NoError = 0
            TotalChecked = 1
            ColorChecked = 2
            BwChecked = 3
            TotalLimit = 4
            ColorLimit = 5
            BwLimit = 6
        End Enum
        Enum TargetType
            SelectedItem = 0
            AllItem = 1
        End Enum
        Enum CalculationMethodType
            AddCounterValue = 0
            AddOriginalLimitValue = 1
        End Enum
#End Region

#Region "Property"

        Public ReadOnly Property ErrorPosition() As ErrorPositionType
            Get
                Return myErrorPosition
            End Get
        End Property

        Public Property Target() As TargetType
            Get
                Return myTarget
            End Get
            Set(ByVal value As TargetType)
                myTarget = value
            End Set
        End Property

        Public Property CalculationMethod() As CalculationMethodType
            Get
                Return myCalculationMethod
            End Get
            Set(ByVal value As CalculationMethodType)
                myCalculationMethod = value
            End Set
        End Property

        Public Property SettingValueTotal() As Integer
            Get
                Return mySettingValueTotal
            End Get
            Set(ByVal value As Integer)
                mySettingValueTotal = value
            End Set
        End Property

        Public Property SettingValueColor() As Integer
            Get
                Return mySettingValueColor
            End Get
            Set(ByVal value As Integer)
                mySettingValueColor = value
            End Set
        End Property

        Public Property SettingValueBw() As Integer
            Get
                Return mySettingValueBw
            End Get
            Set(ByVal value As Integer)
                mySettingValueBw = value
            End Set
        End Property

        Public Property SettingOffToOn() As Boolean
            Get
                Return mySettingOffToOn
            End Get
            Set(ByVal value As Boolean)
                mySettingOffToOn = value
            End Set
        End Property

        Public Property DataCount() As Integer
            Get
                Return myDataCount
            End Get
            Set(ByVal value As Integer)
                myDataCount = value
            End Set
        End Property

        Public Property SelectedItemCount() As Integer
            Get
                Return mySelectedItemCount
            End Get
            Set(ByVal value As Integer)
                mySelectedItemCount = value
            End Set
        End Property

        Public Property TotalSettingItemCount() As Integer
            Get
                Return myTotalSettingItemCount
            End Get
            Set(ByVal value As Integer)
                myTotalSettingItemCount = value
            End Set
        End Property

        Public Property ColorSettingItemCount() As Integer
            Get
                Return myColorSettingItemCount
            End Get
            Set(ByVal value As Integer)
                myColorSettingItemCount = value
            End Set
        End Property

        Public Property BwSettingItemCount() As Integer
            Get
                Return myBwSettingItemCount
            End Get
            Set(ByVal value As Integer)
                myBwSettingItemCount = value
            End Set
        End Property

#End Region

#Region "SetControl"
        ''' <summary>
        ''' Stores the total combo box and check box for Varidator, and computes all three maxima
        ''' from the definition items. It shows the total range on the label: a Max of "500" gives
        ''' "(1-500)". The combo box MaxLength comes from the definition. The second overload does
        ''' the same from a user setting.
        ''' </summary>
        Public Sub SetControls(ByVal objComboTotal As ComboBox, ByVal objCheckTotal As CheckBox, ByVal objLabelTotal As Label, _
                                ByVal objComboColor As ComboBox, ByVal objCheckColor As CheckBox, ByVal objLabelColor As Label, _
                                ByVal objComboBw As ComboBox, ByVal objCheckBw As CheckBox, ByVal objLabelbw As Label, _
                                ByVal objTrackSetting As Objects.Auth.CTrackSetting)

            myComboTotal = objComboTotal

            myCheckTotal = objCheckTotal

            myLimitMaxTotal = GetMax(objTrackSetting.TotalPrint.Limit)
            myLimitMaxColor = GetMax(objTrackSetting.ColorPrint.Limit)
            myLimitMaxBw = GetMax(objTrackSetting.BwPrint.Limit)

            objLabelTotal.Text = "(1-" + myLimitMaxTotal.ToString + ")"

            objComboTotal.MaxLength = CInt(objTrackSetting.TotalPrint.Limit.MaxLength)

        End Sub

        Public Sub SetControls(ByVal objComboTotal As ComboBox, ByVal objCheckTotal As CheckBox, ByVal objLabelTotal As Label, _
                        ByVal objComboColor As ComboBox, ByVal objCheckColor As CheckBox, ByVal objLabelColor As Label, _
                        ByVal objComboBw As ComboBox, ByVal objCheckBw As CheckBox, ByVal objLabelbw As Label, _
                        ByVal objAuthUserSetting As Objects.Auth.CAuthUserSetting)

            myComboTotal = objComboTotal

            myCheckTotal = objCheckTotal

            myLimitMaxTotal = GetMax(objAuthUserSetting.TotalPrint.Limit)
            myLimitMaxColor = GetMax(objAuthUserSetting.ColorPrint.Limit)
            myLimitMaxBw = GetMax(objAuthUserSetting.BwPrint.Limit)

            objLabelTotal.Text = "(1-" + myLimitMaxTotal.ToString + ")"

            objComboTotal.MaxLength = CInt(objAuthUserSetting.TotalPrint.Limit.MaxLength)

        End Sub

        ''' <summary>
        ''' Prefers a numeric Max. Otherwise it builds the largest number with MaxLength digits:
        ''' MaxLength "3" pads to "999" and returns 999. If neither value is numeric, it returns 0.
        ''' </summary>
        Private Function GetMax(ByVal objDefineItem As Objects.Defines.Parameter.CDefineItem) As Integer
            If IsNumeric(objDefineItem.Max) Then
                Return CInt(objDefineItem.Max)
            ElseIf IsNumeric(objDefineItem.MaxLength) Then
                Return CInt("".PadLeft(CInt(objDefineItem.MaxLength), "9"c))
            End If
            Return 0
        End Function

#End Region

        ''' <summary>
        ''' Returns a message key, or "" when the entry is valid. Before the value is checked, the
        ''' total check box must be Checked, otherwise ErrorPosition becomes TotalChecked.
        ''' </summary>
        Public Overloads Function Varidator() As String

            Dim strError As String = ""

            If Not IsChecked(myCheckTotal) Then
                myErrorPosition = ErrorPositionType.TotalChecked
                Return "Message_NoChecked"
            End If

            strError = VaridatorItem(myComboTotal, myCheckTotal, myLimitMaxTotal)
            If strError <> "" Then
                myErrorPosition = ErrorPositionType.TotalLimit
                Return strError
            End If

            Return strError

        End Function

        ''' <summary>
        ''' Only Checked counts. Indeterminate is treated the same as Unchecked.
        ''' </summary>
        Private Function IsChecked(ByVal objCheckBox As CheckBox) As Boolean

            Select Case objCheckBox.CheckState
                Case CheckState.Checked : Return True
            End Select

            Return False

        End Function

        ''' <summary>
        ''' Runs the checks in order, and each failure returns its own key. For example, with
        ''' intLimitMax 999: "abc" fails the numeric test, "-5" is numeric but contains a minus
        ''' sign, "1000" fails the length test, and "0" fails the range test. The length test runs
        ''' before CInt, so an over-long digit string never reaches the conversion.
        ''' </summary>
        Private Function VaridatorItem(ByVal objCombo As ComboBox, ByVal objCheck As CheckBox, ByVal intLimitMax As Integer) As String

            If Not IsChecked(objCheck) Then Return ""

            If Not IsNumeric(objCombo.Text) Then Return "Message_NoNumeric"

            If InStr(objCombo.Text, "-") <> 0 Then Return "Message_CannotInputMinus"

            If Len(objCombo.Text) > Len(intLimitMax.ToString) Then Return "Message_Limit_Over"
            If CInt(objCombo.Text) > intLimitMax Or CInt(objCombo.Text) < 1 Then Return "Message_Limit_Over"

            Return ""

        End Function

#Region "LimitSetting"
        ''' <summary>
        ''' Skips entries that are not IsEntry. For each category with a setting value above 0, it
        ''' recomputes the limit against the track counters.
        ''' </summary>
        Public Sub UpdateLimitSettingTrack(ByVal objTrackInfo As DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.CTrackInfo)

            With objTrackInfo

                If Not .IsEntry Then Exit Sub

                Dim blnSettingColorChange As Boolean = False
                Dim blnSettingBwChange As Boolean = False
                Dim blnSettingTotalChange As Boolean = False

                With .TrackSetting

                    ' True only when SettingOffToOn is set and all three limits of this entry are
                    ' off. An entry with any limit on therefore gets only its limits that are
                    ' already on updated.
                    Dim blnOnToOff As Boolean = mySettingOffToOn And Not (.TotalPrint.IsLimitOn Or .ColorPrint.IsLimitOn Or .BwPrint.IsLimitOn)

                    If mySettingValueTotal > 0 Then
                        ' VB copies the ByRef property arguments IsLimitOn and Limit back into the
                        ' entry after the call, and this is how the entry receives the new values.
                        blnSettingTotalChange = SetLimitSetting(.TotalPrint.IsLimitOn, .TotalPrint.Limit, mySettingValueTotal, .TotalPrint.LimitValue, objTrackInfo.TrackCounter.TotalCounter, myLimitMaxTotal, blnOnToOff)
                    End If
                    If mySettingValueColor > 0 Then
                        blnSettingColorChange = SetLimitSetting(.ColorPrint.IsLimitOn, .ColorPrint.Limit, mySettingValueColor, .ColorPrint.LimitValue, objTrackInfo.TrackCounter.ColorCounter, myLimitMaxColor, blnOnToOff)
                    End If
                    If mySettingValueBw > 0 Then
                        blnSettingBwChange = SetLimitSetting(.BwPrint.IsLimitOn, .BwPrint.Limit, mySettingValueBw, .BwPrint.LimitValue, objTrackInfo.TrackCounter.BwCounter, myLimitMaxBw, blnOnToOff)
                    End If

                End With

                ' Marks the entry for update only if a category changed. A flag other than Non is
                ' kept as it is.
                If blnSettingTotalChange Or blnSettingColorChange Or blnSettingBwChange Then
                    If .EditFlag = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag.Non Then
                        .EditFlag = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag.Update
                    End If
                End If

            End With

        End Sub

        ''' <summary>
        ''' Same steps as the track version, but reads AuthUserSetting and AuthCounter from the user
        ''' entry.
        ''' </summary>
        Public Sub UpdateLimitSettingUser(ByVal objUserInfo As DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.CUserInfo)

            With objUserInfo

                If Not .IsEntry Then Exit Sub

                Dim blnSettingColorChange As Boolean = False
                Dim blnSettingBwChange As Boolean = False
                Dim blnSettingTotalChange As Boolean = False

                With .AuthUserSetting

                    Dim blnOnToOff As Boolean = mySettingOffToOn And Not (.TotalPrint.IsLimitOn Or .ColorPrint.IsLimitOn Or .BwPrint.IsLimitOn)

                    If mySettingValueTotal > 0 Then
                        blnSettingTotalChange = SetLimitSetting(.TotalPrint.IsLimitOn, .TotalPrint.Limit, mySettingValueTotal, .TotalPrint.LimitValue, objUserInfo.AuthCounter.TotalCounter, myLimitMaxTotal, blnOnToOff)
                    End If
                    If mySettingValueColor > 0 Then
                        blnSettingColorChange = SetLimitSetting(.ColorPrint.IsLimitOn, .ColorPrint.Limit, mySettingValueColor, .ColorPrint.LimitValue, objUserInfo.AuthCounter.ColorCounter, myLimitMaxColor, blnOnToOff)
                    End If
                    If mySettingValueBw > 0 Then
                        blnSettingBwChange = SetLimitSetting(.BwPrint.IsLimitOn, .BwPrint.Limit, mySettingValueBw, .BwPrint.LimitValue, objUserInfo.AuthCounter.BwCounter, myLimitMaxBw, blnOnToOff)
                    End If

                End With

                If blnSettingTotalChange Or blnSettingColorChange Or blnSettingBwChange Then
                    If .EditFlag = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag.Non Then
                        .EditFlag = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag.Update
                    End If
                End If
            End With
        End Sub

        ''' <summary>
        ''' Builds the new limit from the counter or the old limit, clamps it to
        ''' 1..intMaxLimitValue, and writes it only if the limit is on or may be switched on.
        ''' Example with AddCounterValue: counter 120 plus setting 50 gives "170". With
        ''' AddOriginalLimitValue: limit 950 plus 100 with max 999 gives "999".
        ''' </summary>
        Private Function SetLimitSetting(ByRef blnLimitOn As Boolean, ByRef strLimit As String, _
                                         ByVal intSettingValue As Integer, _
                                         ByVal intOriginalLimitValue As Integer, _
                                         ByVal intOriginalCounterValue As Integer, _
                                         ByVal intMaxLimitValue As Integer, _
                                         ByVal blnSettingOffToOn As Boolean) As Boolean

            Dim intLimitValue As Integer = 0
            Dim blnSettingChanged As Boolean = False

            Select Case myCalculationMethod
                Case CalculationMethodType.AddCounterValue
                    intLimitValue = intOriginalCounterValue + intSettingValue
                Case CalculationMethodType.AddOriginalLimitValue
                    intLimitValue = intOriginalLimitValue + intSettingValue
            End Select
            If intLimitValue > intMaxLimitValue Then
                intLimitValue = intMaxLimitValue
            ElseIf intLimitValue < 1 Then
                intLimitValue = 1
            End If

            ' Reports a change whenever the limit is on, even if the resulting text matches the
            ' old value.
            If blnLimitOn Then
                strLimit = intLimitValue.ToString
                blnSettingChanged = True
            Else
                If blnSettingOffToOn Then
                    blnLimitOn = True
                    strLimit = intLimitValue.ToString
                    blnSettingChanged = True
                End If
            End If

            Return blnSettingChanged

        End Function

#End Region

#Region "CounterClearSetting"
        ''' <summary>
        ''' Requests a counter clear on an entered track and marks it for update unless it already
        ''' carries another edit flag. The user version below does the same.
        ''' </summary>
        Public Sub UpdateCounterClearSettingTrack(ByVal objTrackInfo As DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.CTrackInfo)

            With objTrackInfo

                If Not .IsEntry Then Exit Sub

                .IsExecuteCounterClear = True

                If .EditFlag = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag.Non Then
                    .EditFlag = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag.Update
                End If
            End With

        End Sub

        Public Sub UpdateCounterClearSettingUser(ByVal objUserInfo As DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.CUserInfo)

            With objUserInfo

                If Not .IsEntry Then Exit Sub

                .IsExecuteCounterClear = True

                If .EditFlag = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag.Non Then
                    .EditFlag = DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine.EEditFlag.Update
                End If
            End With

        End Sub

#End Region


    End Class

End Namespace
