' A modal dialog for editing a CResultCounterLimitSetting object that the caller passes in and
' reads back through ResultCounterLimitSetting. The constructor stores the inputs, styles the
' form, fills the total-limit combo and hands the limit controls to the setting object through
' SetControls. On Load, ObjectToGUI copies the setting into the radio buttons, check boxes and
' combo. OK runs the setting's Varidator; on error it focuses the reported control and keeps the
' dialog open, otherwise GUIToObject writes the controls back into the same object and closes with
' OK. Cancel closes without calling GUIToObject.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports BT = DRADEVIO.bt.psa.v2.DataObject
Imports DEV = DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth

Namespace GUI.Setting.Authentication.User
    Partial Public Class FCounterLimit

        Private myParameterInfo As CParameterInfo
        Private myDeviceInfo As DataObject.CDevice
        Private myMessageBox As CMessageBox
        Private myUserInfoCollection As DEV.CUserInfoCollection
        Private myResultCounterLimitSetting As CResultCounterLimitSetting

#Region "Constructor"

        Public Sub New(ByVal _ParameterInfo As CParameterInfo, _
              ByVal _DeviceInfo As DataObject.CDevice, _
              ByVal _ResultCounterLimitSetting As CResultCounterLimitSetting)
            ' この呼び出しは、Windows フォーム デザイナで必要です。
            Me.InitializeComponent()
            ' myInit has to run after InitializeComponent, because everything it does reads or
            ' configures designer-created controls.
            Me.myInit(_ParameterInfo, _DeviceInfo, _ResultCounterLimitSetting)
        End Sub

#End Region

#Region "Initialize"

        Private Sub myInit(ByVal _ParameterInfo As CParameterInfo, _
                    ByVal _DeviceInfo As DataObject.CDevice, _
                    ByVal _ResultCounterLimitSetting As CResultCounterLimitSetting)

            Me.myParameterInfo = _ParameterInfo
            Me.myDeviceInfo = _DeviceInfo
            Me.myResultCounterLimitSetting = _ResultCounterLimitSetting

            ' The message box takes its title from the parameter info; btnOK_Click uses it to show
            ' validation errors.
            Me.myMessageBox = New CMessageBox(Me.myParameterInfo.MessageBoxTitle)

            ' Applies the shared dialog style at the 480x360 size, and registers the OK and Cancel
            ' buttons, the tooltip and the help provider together with the help folder path.
            CFormUtility.SetFormStyle(Me, _
                                        CFormUtility.FormSizeType.Size_480_360, _
                                        Me.btnOK, _
                                        Me.btnCancel, _
                                        Nothing, _
                                        Me.ToolTip1, _
                                        Me.HelpProvider1, _
                                        Me.myParameterInfo.HelpFolderPath, _
                                        True, _
                                        False, _
                                        True)

            ' BeginUpdate and EndUpdate suspend redrawing while the item list is replaced. Clear
            ' keeps the presets from being added twice. These items are only suggestions:
            ' ObjectToGUI assigns Text directly, so a stored value such as 3000 still shows.
            With Me.cmbTotalLimit
                .BeginUpdate()
                With .Items
                    ' 選択肢を追加
                    .Clear()
                    .Add("1000")
                    .Add("2000")
                    .Add("5000")
                End With
                .EndUpdate()
            End With

            ' Runs after the combo is filled and before Load, so ObjectToGUI sees fully configured
            ' controls.
            Me.InitControl()

        End Sub

#End Region

        ''' <summary>
        ''' Returns the same instance the dialog edits, so after ShowDialog returns OK the caller
        ''' sees the updated values here.
        ''' </summary>
        Public Property ResultCounterLimitSetting() As CResultCounterLimitSetting
            Get
                Return Me.myResultCounterLimitSetting
            End Get
            Set(ByVal Value As CResultCounterLimitSetting)
                Me.myResultCounterLimitSetting = Value
            End Set
        End Property

#Region "Form Event"

#Region "Button"

        Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
            ' Check Value
            Dim strErrMsg As String = Me.myResultCounterLimitSetting.Varidator()
            ' An empty message from Varidator means every check passed.
            If strErrMsg <> "" Then
                ' Set Focus By Error Flag
                Select Case Me.myResultCounterLimitSetting.ErrorPosition
                    Case CResultCounterLimitSetting.ErrorPositionType.TotalChecked
                        Me.chkLimitTotal_Acs.Focus()
                    Case CResultCounterLimitSetting.ErrorPositionType.TotalLimit
                        Me.cmbTotalLimit.Focus()
                    Case Else

                End Select
                Me.myMessageBox.ShowErrorMsg(strErrMsg, "")
                ' Leaving without setting DialogResult keeps the modal dialog open so the user can
                ' correct the input.
                Exit Sub
            End If
            '値オブジェクトの更新
            Me.GUIToObject()
            ' Assigning DialogResult closes the modal dialog and returns OK to the caller of
            ' ShowDialog.
            Me.DialogResult = DialogResult.OK
        End Sub

        Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
            Me.DialogResult = DialogResult.Cancel
        End Sub

#End Region   'Form Button Event End

        Private Sub FCounterLimit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

            ' Load fires after the constructor, so this copy runs on controls that InitControl has
            ' already set up.
            Me.ObjectToGUI()
        End Sub

#Region "Object-Control Parameter Setting Method"

        Private Sub ObjectToGUI()
            With Me.myResultCounterLimitSetting
                ' With no selected items, the "selected" option is disabled. If Target is already
                ' SelectedItem, the next Select still checks it.
                If Me.myResultCounterLimitSetting.SelectedItemCount = 0 Then
                    Me.rdoSelectLimit_Acs.Enabled = False
                End If
                ' A Target outside these two cases leaves both radios unchecked, and GUIToObject
                ' then keeps the old Target.
                Select Case .Target
                    Case CResultCounterLimitSetting.TargetType.SelectedItem
                        Me.rdoSelectLimit_Acs.Checked = True
                    Case CResultCounterLimitSetting.TargetType.AllItem
                        Me.rdoAllLimit_Acs.Checked = True
                End Select
                Select Case .CalculationMethod
                    Case CResultCounterLimitSetting.CalculationMethodType.AddCounterValue
                        Me.rdoAddToCounter_Acs.Checked = True
                    Case CResultCounterLimitSetting.CalculationMethodType.AddOriginalLimitValue
                        Me.rdoAddToLimit_Acs.Checked = True
                End Select

                ' Only the total limit is loaded here; the color and black-and-white controls are
                ' not filled by this method.
                Me.SetCheckStatus(.SettingValueTotal, Me.chkLimitTotal_Acs, Me.cmbTotalLimit, .TotalSettingItemCount, .DataCount)

                Me.chkForceUpdateSetting_Acs.Checked = .SettingOffToOn
            End With
        End Sub

        ''' <summary>
        ''' The check box ends up checked whenever the item count is above zero, whether or not it
        ''' equals the data count. For example, 3 of 10 gives checked and 0 gives unchecked. The
        ''' combo is enabled only while the box is checked. A negative value means no limit and
        ''' shows empty text, so -1 gives "" and 2000 gives "2000".
        ''' </summary>
        Private Sub SetCheckStatus(ByVal intSettingValue As Integer, _
                                    ByVal objCheckBox As System.Windows.Forms.CheckBox, _
                                    ByVal objComboBox As System.Windows.Forms.ComboBox, _
                                    ByVal intSettingItemCount As Integer, _
                                    ByVal intAllDataCount As Integer)
            ' Select Check Status by Setting Item Count
            If intSettingItemCount <> intAllDataCount Then
                If intSettingItemCount > 0 Then
                    objCheckBox.CheckState = CheckState.Checked
                Else
                    objCheckBox.CheckState = CheckState.Unchecked
                End If
            Else
                If intSettingItemCount > 0 Then
                    objCheckBox.CheckState = CheckState.Checked
                Else
                    objCheckBox.CheckState = CheckState.Unchecked
                End If
            End If
            ' Set ComboBox Enabled
            objComboBox.Enabled = objCheckBox.Checked
            ' Set Data to ComboBox
            If intSettingValue < 0 Then
                objComboBox.Text = ""
            Else
                objComboBox.Text = intSettingValue.ToString()
            End If
        End Sub

        ''' <summary>
        ''' Each radio pair is written only if one of its buttons is checked; otherwise the stored
        ''' value stays unchanged.
        ''' </summary>
        Private Sub GUIToObject()
            ' Set Control Value to ObjectData
            With Me.myResultCounterLimitSetting
                ' 追加先限定
                If Me.rdoSelectLimit_Acs.Checked = True Then
                    .Target = CResultCounterLimitSetting.TargetType.SelectedItem
                ElseIf Me.rdoAllLimit_Acs.Checked = True Then
                    .Target = CResultCounterLimitSetting.TargetType.AllItem
                End If
                If Me.rdoAddToCounter_Acs.Checked = True Then
                    .CalculationMethod = CResultCounterLimitSetting.CalculationMethodType.AddCounterValue
                ElseIf Me.rdoAddToLimit_Acs.Checked = True Then
                    .CalculationMethod = CResultCounterLimitSetting.CalculationMethodType.AddOriginalLimitValue
                End If
                ' 設定値 Total
                .SettingValueTotal = GetCheckStatus(Me.chkLimitTotal_Acs, Me.cmbTotalLimit)
                ' Set Force Update Setting
                .SettingOffToOn = Me.chkForceUpdateSetting_Acs.Checked
            End With
        End Sub

        ''' <summary>
        ''' A checked box returns the combo text converted with CInt, so "5000" gives 5000.
        ''' Unchecked or Indeterminate returns -1, the same value that SetCheckStatus turns back
        ''' into empty text. btnOK_Click runs Varidator before this is reached.
        ''' </summary>
        Private Function GetCheckStatus(ByVal objCheckBox As System.Windows.Forms.CheckBox, _
                                        ByVal objComboBox As System.Windows.Forms.ComboBox) As Integer
            ' Get Value from Each Control
            With objCheckBox
                Select Case .CheckState
                    Case CheckState.Checked
                        Return CInt(objComboBox.Text)
                    Case Else
                        ' -1 : Not Selected
                        Return -1
                End Select
            End With
        End Function

#End Region

#End Region   'Form Event End

#Region "Methods"

        ''' <summary>
        ''' Sets the MaxLength entries of the user-setting definitions from Len of each matching
        ''' track-setting Max, as text. SetControls then receives all three limit combo/check
        ''' box/label triples together with those definitions.
        ''' </summary>
        Private Sub InitControl()

            ' Get Max Length
            Define.Validater.DefAuth_AuthUserSetting.TotalPrint.Limit.MaxLength = Len(Define.Validater.DefAuth_TrackSetting.TotalPrint.Limit.Max).ToString

            Define.Validater.DefAuth_AuthUserSetting.ColorPrint.Limit.MaxLength = Len(Define.Validater.DefAuth_TrackSetting.ColorPrint.Limit.Max).ToString

            Define.Validater.DefAuth_AuthUserSetting.BwPrint.Limit.MaxLength = Len(Define.Validater.DefAuth_TrackSetting.BwPrint.Limit.Max).ToString

            ' set Combo Items Counter Limit Setting Object
            Me.myResultCounterLimitSetting.SetControls( _
                                            Me.cmbTotalLimit, _
                                            Me.chkLimitTotal_Acs, _
                                            Me.lblLimitTotalMaxLength, _
                                            Me.cmbColorLimit, _
                                            Me.chkLimitColor_Acs, _
                                            Me.lblLimitColorMaxLength, _
                                            Me.cmbBwLimit, _
                                            Me.chkLimitBw_Acs, _
                                            Me.lblLimitBwMaxLength, _
                                            Define.Validater.DefAuth_AuthUserSetting)

            ' Init RadioButton
            CRadioButton.InitControl(Me.rdoSelectLimit_Acs, Me.ToolTip1)
            ' Each radio button and check box is passed to the shared initializer together with
            ' the form's tooltip.
            CRadioButton.InitControl(Me.rdoAllLimit_Acs, Me.ToolTip1)
            CRadioButton.InitControl(Me.rdoAddToCounter_Acs, Me.ToolTip1)
            CRadioButton.InitControl(Me.rdoAddToLimit_Acs, Me.ToolTip1)
            ' Init Check Box
            CCheckBox.InitControl(Me.chkLimitTotal_Acs, Me.ToolTip1)
            CCheckBox.InitControl(Me.chkForceUpdateSetting_Acs, Me.ToolTip1)

        End Sub

        ''' <summary>
        ''' All three limit check boxes share SetEnabledControl, so changing any one of them
        ''' refreshes the enabled state of all three combos.
        ''' </summary>
        Private Sub chkLimitTotal_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLimitTotal_Acs.CheckedChanged
            Me.SetEnabledControl()
        End Sub

        ''' <summary>上限値の数値は、そのチェックボックスがオンのときだけ入力できます</summary>
        Private Sub SetEnabledControl()
            Me.cmbTotalLimit.Enabled = Me.chkLimitTotal_Acs.Checked
            Me.cmbColorLimit.Enabled = Me.chkLimitColor_Acs.Checked
            Me.cmbBwLimit.Enabled = Me.chkLimitBw_Acs.Checked
        End Sub

        Private Sub chkLimitColor_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLimitColor_Acs.CheckedChanged
            Me.SetEnabledControl()
        End Sub

        Private Sub chkLimitBw_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLimitBw_Acs.CheckedChanged
            Me.SetEnabledControl()
        End Sub

        ''' <summary>
        ''' Alt+F4 is routed through the Cancel button so that the dialog closes with
        ''' DialogResult.Cancel, just like clicking Cancel.
        ''' </summary>
        Private Sub FCounterLimit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            If e.Alt = True AndAlso e.KeyCode = Keys.F4 Then
                Me.btnCancel.PerformClick()
            End If
        End Sub

        ''' <summary>
        ''' Opens help through the form's help provider, which SetFormStyle configured with the help
        ''' folder path.
        ''' </summary>
        Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
            CFormUtility.DoShowHelp(Me, Me.HelpProvider1)
        End Sub

#End Region

    End Class
End Namespace
