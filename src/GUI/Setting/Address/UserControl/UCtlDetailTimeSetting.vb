Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Address
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.Setting.Address.UserControl

    ''' <summary>
    ''' User control that pairs a check box with hour and minute number boxes. The check box decides
    ''' whether the time is in use, and the number boxes are enabled only while it is checked.
    ''' </summary>
    Public Class UCtlDetailTimeSetting

#Region "Context, Class, Stractures, ..."

#Region "Event"
        ''' <summary>
        ''' Raised with Me as sender and the original EventArgs, from three places: a check box
        ''' toggle, an hour change and a minute change. Loads and programmatic changes raise it too,
        ''' not only user edits.
        ''' </summary>
        Public Event DataChanged(ByVal sender As Object, ByVal e As EventArgs)

#End Region

#Region "Property"

        ''' <summary>
        ''' The title is the check box's own caption, so clicking the title toggles the time on or
        ''' off.
        ''' </summary>
        Public Property TitleText() As String
            Get
                Return chkData_Acs.Text
            End Get
            Set(ByVal value As String)
                chkData_Acs.Text = value
            End Set
        End Property

        Public Property TitleTextSeparator() As String
            Get
                Return lblSep_Acs.Text
            End Get
            Set(ByVal value As String)
                lblSep_Acs.Text = value
            End Set
        End Property

        Public Property TitleTextDetail() As String
            Get
                Return lblTitleName_Acs.Text
            End Get
            Set(ByVal value As String)
                lblTitleName_Acs.Text = value
            End Set
        End Property

        Public Property HelpText() As String
            Get
                Return lblDetail.Text
            End Get
            Set(ByVal value As String)
                lblDetail.Text = value
            End Set
        End Property

        ''' <summary>
        ''' Passes straight through to the hour box. Lowering the maximum below the current value
        ''' makes the box clamp its value, which raises ValueChanged and therefore DataChanged.
        ''' </summary>
        Public Property HourMaximum() As Decimal
            Get
                Return numHour.Maximum
            End Get
            Set(ByVal value As Decimal)
                numHour.Maximum = value
            End Set
        End Property

        ''' <summary>
        ''' As with the maximum, raising the minimum above the current value clamps the hour and
        ''' raises DataChanged.
        ''' </summary>
        Public Property HourMinimum() As Decimal
            Get
                Return numHour.Minimum
            End Get
            Set(ByVal value As Decimal)
                numHour.Minimum = value
            End Set
        End Property

        Public Property MinutesMaximum() As Decimal
            Get
                Return numMinutes.Maximum
            End Get
            Set(ByVal value As Decimal)
                numMinutes.Maximum = value
            End Set
        End Property

        Public Property MinutesMinimum() As Decimal
            Get
                Return numMinutes.Minimum
            End Get
            Set(ByVal value As Decimal)
                numMinutes.Minimum = value
            End Set
        End Property
#End Region

#Region "Enum"
#End Region

#Region "Constant Value"
#End Region

#Region "Member Field"
#End Region


#End Region

#Region "Method"
        ''' <summary>
        ''' Checked is set before the numbers. CheckedChanged fires only when the state actually
        ''' changes, so a load can raise DataChanged once here and again for each number that
        ''' changes.
        ''' </summary>
        Public Sub SetData(ByVal _Checked As Boolean, ByVal _ValueHour As String, ByVal _ValueMinutes As String)
            ' When the state changes, this assignment runs chkData_Acs_CheckedChanged, which may
            ' move focus to the hour box during a load.
            chkData_Acs.Checked = _Checked
            CFormUtility.SetNumericData(_ValueHour, numHour)
            ' SetControlEnabled is called again after this step because the handler does not run
            ' when Checked keeps its old value, and the enabled state must still match _Checked.
            CFormUtility.SetNumericData(_ValueMinutes, numMinutes)

            ' Enable control
            SetControlEnabled(_Checked)
        End Sub

        ''' <summary>
        ''' When the box is unchecked the ByRef hour and minute arguments are left untouched, so the
        ''' caller keeps whatever values it passed in.
        ''' </summary>
        Public Sub GetData(ByRef _Checked As Boolean, ByRef _ValueHour As String, ByRef _ValueMinutes As String)
            ' _Checked is always written, unlike the hour and minute.
            _Checked = chkData_Acs.Checked
            If chkData_Acs.Checked Then
                _ValueHour = CStr(numHour.Value)
                _ValueMinutes = CStr(numMinutes.Value)
            End If
        End Sub

        ''' <summary>
        ''' A checked value gives "hour,minute" with no padding, e.g. 7 and 5 give "7,5". An
        ''' unchecked value gives CStr(False), which is "False".
        ''' </summary>
        Public Function CreateValueList(ByVal _FrameErase As Boolean, ByVal _ValueHour As String, ByVal _ValueMinutes As String) As String
            If _FrameErase Then
                ' The strings are joined exactly as given, with no check that they are numeric or
                ' within range.
                Return _ValueHour & "," & _ValueMinutes
            Else
                Return CStr(_FrameErase)
            End If
        End Function

        Public Function GetValue() As String
            ' Reads the live control values, so an unchecked box yields "False" whatever the
            ' numbers show, e.g. checked 9 and 0 give "9,0".
            Return CreateValueList(chkData_Acs.Checked, CStr(numHour.Value), CStr(numMinutes.Value))
        End Function

        ''' <summary>
        ''' _UnCheckedValue is returned unchanged, so the caller chooses the display text for an
        ''' unused time, including Nothing or an empty string.
        ''' </summary>
        Public Function GetText(ByVal _UnCheckedValue As String) As String
            If chkData_Acs.Checked Then
                ' Only the minutes are padded to two digits, e.g. 7 and 5 give "7:05" and 12 and
                ' 30 give "12:30".
                Return CStr(numHour.Value) & ":" & (CStr(numMinutes.Value).PadLeft(2, "0"c))
            End If
            Return _UnCheckedValue
        End Function
#End Region

#Region "Event"

        Private Sub chkData_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkData_Acs.CheckedChanged
            ' Enable -> Disable control
            SetControlEnabled(chkData_Acs.Checked, numHour)
            RaiseEvent DataChanged(Me, e)
        End Sub

        Private Sub numHour_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numHour.ValueChanged
            ' Fires for every value change, including those made by SetData and by clamping from
            ' the range properties.
            RaiseEvent DataChanged(Me, e)
        End Sub

        Private Sub numMinutes_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numMinutes.ValueChanged
            ' Same as the hour handler, so a caller that listens only to DataChanged cannot tell
            ' which part changed.
            RaiseEvent DataChanged(Me, e)
        End Sub
#End Region

#Region "Control Event"
#End Region

#Region "Sub Method"
        ''' <summary>
        ''' Both number boxes always share one enabled state; the check box itself is never disabled
        ''' here.
        ''' </summary>
        Private Sub SetControlEnabled(ByVal blnEnabled As Boolean, Optional ByVal objSetFocusControl As System.Windows.Forms.NumericUpDown = Nothing)
            Me.numHour.Enabled = blnEnabled
            Me.numMinutes.Enabled = blnEnabled
            ' Focus is skipped for a disabled control, which cannot take input.
            If Not (objSetFocusControl Is Nothing) AndAlso objSetFocusControl.Enabled Then
                objSetFocusControl.Focus()
            End If
        End Sub

        ''' <summary>
        ''' The hour and minute boxes take their setup from objDefineItem.TimeAccessValue's Hour and
        ''' Minute entries, with no tooltip passed to them; only the check box receives objToolTip.
        ''' </summary>
        Public Sub InitControl(ByVal objDefineItem As Global.DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Address.Parameter.ProgramKey.CTimer, ByRef objToolTip As System.Windows.Forms.ToolTip)
            CCheckBox.InitControl(chkData_Acs, objToolTip)

            numHour.InitControl(objDefineItem.TimeAccessValue.Hour, Nothing)
            numMinutes.InitControl(objDefineItem.TimeAccessValue.Minute, Nothing)
        End Sub


#End Region

    End Class
End Namespace
