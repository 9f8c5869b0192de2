' Dialog for setting counter upper limits in bulk, returning the user's choices through a result
' object passed in by the caller. The constructor builds the designer controls, then myInit stores
' the parameters, styles the form, fills the total-limit combo with preset values and has the
' result object bind the limit controls. On Load, ObjectToGUI copies the result object into the
' controls. On OK, the object's Varidator runs first; only when it passes does GUIToObject copy
' the controls back and the dialog close with OK. Cancel, and Alt+F4 routed to it, close with
' Cancel.
Option Strict Off
Option Explicit On
Imports DataObject = DRADEVIO.bt.psa.v2.DataObject

Namespace GUI.Setting.Authentication.Track

    ''' <summary>カウンタ上限値一括設定フォーム</summary>
    ''' <remarks></remarks>
    Partial Public Class FCounterLimit
        Inherits System.Windows.Forms.Form


#Region "Member variables declaration"
        Private myParameterInfo As CParameterInfo
        Private myDeviceInfo As DataObject.CDevice
        Private myMessageBox As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library.CMessageBox
        Private myTrackInfoCollection As DataObject.Device.UserAuth.CTrackInfoCollection
        ''' <summary>
        ''' Result object shared with the caller. The form reads it on Load, writes into it on a
        ''' successful OK, and exposes it through ResultCounterLimitSetting.
        ''' </summary>
        Private myResultCounterLimitSetting As CResultCounterLimitSetting
#End Region


#Region "constructor & part of Windows Form Designer generated code"

        ''' <summary>
        ''' Constructor
        ''' </summary>
        ''' <param name="_ParameterInfo"></param>
        ''' <param name="_DeviceInfo"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal _ParameterInfo As CParameterInfo, _
                       ByVal _DeviceInfo As DataObject.CDevice, _
                       ByVal _ResultCounterLimitSetting As CResultCounterLimitSetting)

            ' Call by the Windows Form Designer.
            MyBase.New()

            ' Add any initialization after the InitializeComponent() call.
            Me.InitializeComponent()
            ' Must run after InitializeComponent, because myInit and InitControl use the
            ' designer's controls (combo, buttons, tooltip, help provider), which would not exist
            ' yet.
            Me.myInit(_ParameterInfo, _DeviceInfo, _ResultCounterLimitSetting)
        End Sub

#End Region


#Region "MyInit"

        ''' <summary>ダイアログを初期化します</summary>
        ''' <param name="_ParameterInfo">初期化パラメータ</param>
        ''' <remarks></remarks>
        Private Sub myInit(ByVal _ParameterInfo As CParameterInfo, _
                           ByVal _DeviceInfo As DataObject.CDevice, _
                           ByVal _ResultCounterLimitSetting As CResultCounterLimitSetting)

            ' The parameter object is used right away for the message box title and the help
            ' folder path, so it must be stored before those calls.
            myParameterInfo = _ParameterInfo
            myDeviceInfo = _DeviceInfo
            myResultCounterLimitSetting = _ResultCounterLimitSetting

            myMessageBox = New Library.CMessageBox(myParameterInfo.MessageBoxTitle)
            ' Applies the shared form layout and registers btnOK and btnCancel, the tooltip and
            ' the help provider with the help folder from the parameters; the trailing flags are
            ' passed through as given.
            Library.CFormUtility.SetFormStyle( _
                Me, Library.CFormUtility.FormSizeType.Size_480_360, _
                btnOK, btnCancel, Nothing, ToolTip1, HelpProvider1, myParameterInfo.HelpFolderPath, _
                True, False, True)

            ' BeginUpdate and EndUpdate suppress repainting while the preset list is rebuilt.
            ' Clear first means a second initialisation does not duplicate the three entries.
            With cmbTotalLimit
                .BeginUpdate()
                With .Items
                    .Clear()
                    .Add("1000")
                    .Add("2000")
                    .Add("5000")
                End With
                .EndUpdate()
            End With

            'パラメータオブジェクト初期化、コンボボックス初期化
            Call InitControl()
        End Sub

#End Region

#Region "CounterLimit"

        ''' <summary>カウンタ上限値一括設定結果</summary>
        Public Property ResultCounterLimitSetting() As CResultCounterLimitSetting
            Get
                ' Callers read this after the dialog closes with OK to get the values GUIToObject
                ' wrote.
                Return myResultCounterLimitSetting
            End Get
            Set(ByVal Value As CResultCounterLimitSetting)
                myResultCounterLimitSetting = Value
            End Set
        End Property

#End Region

#Region "use only this form"

        ''' <summary>OK押下時</summary>
        ''' <param name="sender">イベントソース</param>
        ''' <param name="e">イベントパラメータ</param>
        ''' <remarks></remarks>
        Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
            Dim strMsgID As String
            'パラメータチェック
            strMsgID = myResultCounterLimitSetting.Varidator()
            If strMsgID <> "" Then
                ' ErrorPosition selects the control to focus so the user lands on the faulty
                ' field. Any other position value leaves focus where it was, but the error is
                ' still shown.
                Select Case myResultCounterLimitSetting.ErrorPosition
                    Case CResultCounterLimitSetting.ErrorPositionType.TotalChecked
                        Me.chkLimitTotal_Acs.Focus()
                    Case CResultCounterLimitSetting.ErrorPositionType.TotalLimit
                        Me.cmbTotalLimit.Focus()
                End Select

                ' Exiting without setting DialogResult keeps the modal dialog open, so the user
                ' can correct the value and press OK again.
                myMessageBox.ShowErrorMsg(strMsgID, "")
                Exit Sub
            End If

            '情報の取得
            GUIToObject()

            ' Setting DialogResult on a form shown with ShowDialog closes it and returns OK to the
            ' caller. This runs only after GUIToObject has written the controls back.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End Sub

        ''' <summary>Cancel押下時</summary>
        ''' <param name="sender">イベントソース</param>
        ''' <param name="e">イベントパラメータ</param>
        ''' <remarks></remarks>
        Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
            ' Closes a modal dialog with Cancel; GUIToObject is not called on this path.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End Sub

        ''' <summary>フォームロード時</summary>
        ''' <param name="sender">イベントソース</param>
        ''' <param name="e">イベントパラメータ</param>
        ''' <remarks></remarks>
        Private Sub FCounterLimit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            '情報取得
            ObjectToGUI()
        End Sub

        ''' <summary>パラメータオブジェクトの内容をコントロールに反映します</summary>
        ''' <remarks></remarks>
        Private Sub ObjectToGUI()

            With myResultCounterLimitSetting
                '設定対象なし対策
                If myResultCounterLimitSetting.SelectedItemCount = 0 Then
                    Me.rdoSelectLimit_Acs.Enabled = False
                End If

                '設定対象
                Select Case .Target
                    Case CResultCounterLimitSetting.TargetType.SelectedItem
                        Me.rdoSelectLimit_Acs.Checked = True
                    Case CResultCounterLimitSetting.TargetType.AllItem
                        Me.rdoAllLimit_Acs.Checked = True
                End Select

                '設定方法
                Select Case .CalculationMethod
                    Case CResultCounterLimitSetting.CalculationMethodType.AddCounterValue
                        Me.rdoAddToCounter_Acs.Checked = True
                    Case CResultCounterLimitSetting.CalculationMethodType.AddOriginalLimitValue
                        Me.rdoAddToLimit_Acs.Checked = True
                End Select

                '追加する値
                SetCheckStatus(.SettingValueTotal, Me.chkLimitTotal_Acs, Me.cmbTotalLimit, .TotalSettingItemCount, .DataCount)

                'Off→On強制設定
                chkForceUpdateSetting_Acs.Checked = .SettingOffToOn
            End With
        End Sub

        ''' <summary>指定した上限値の状態に応じてチェックボックスの値を変更します</summary>
        ''' <param name="intSettingValue">ユーザ設定リスト内の、指定上限値設定値。（同一の上限値設定値が存在する場合は１つを指定します）</param>
        ''' <param name="objCheckBox">上限値チェックボックス</param>
        ''' <param name="objComboBox">上限値数値</param>
        ''' <param name="intSettingItemCount">上限値設定数</param>
        ''' <param name="intAllDataCount">全件取得時のレコード件数</param>
        ''' <remarks></remarks>
        Private Sub SetCheckStatus(ByVal intSettingValue As Integer, _
                                   ByVal objCheckBox As System.Windows.Forms.CheckBox, _
                                   ByVal objComboBox As System.Windows.Forms.ComboBox, _
                                   ByVal intSettingItemCount As Integer, _
                                   ByVal intAllDataCount As Integer)

            ' Both branches end the same way: the box is checked exactly when intSettingItemCount
            ' is above zero. For example, 3 of 10 records gives Checked, and 0 gives Unchecked,
            ' whatever intAllDataCount is.
            If intSettingItemCount <> intAllDataCount Then
                If intSettingItemCount > 0 Then
                    ' Changing CheckState raises CheckedChanged, which runs SetEnabledControl and
                    ' also refreshes the color and monochrome combos.
                    objCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    objCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
            Else
                If intSettingItemCount > 0 Then
                    objCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    objCheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
            End If

            ' A negative value, such as the -1 that GetCheckStatus stores for an unchecked box, is
            ' shown as an empty combo rather than as a number.
            If intSettingValue < 0 Then
                objComboBox.Text = ""
            Else
                objComboBox.Text = intSettingValue.ToString
            End If
            ' Keeps the combo usable only while its check box is on, matching what
            ' SetEnabledControl does on later changes.
            objComboBox.Enabled = objCheckBox.Checked
        End Sub

        ''' <summary>コントロールの値をパラメータオブジェクトに反映します</summary>
        ''' <remarks></remarks>
        Private Sub GUIToObject()
            With myResultCounterLimitSetting
                '設定対象
                If Me.rdoSelectLimit_Acs.Checked = True Then
                    .Target = CResultCounterLimitSetting.TargetType.SelectedItem
                ElseIf Me.rdoAllLimit_Acs.Checked = True Then
                    .Target = CResultCounterLimitSetting.TargetType.AllItem
                End If

                '設定方法
                If Me.rdoAddToCounter_Acs.Checked = True Then
                    .CalculationMethod = CResultCounterLimitSetting.CalculationMethodType.AddCounterValue
                ElseIf Me.rdoAddToLimit_Acs.Checked = True Then
                    .CalculationMethod = CResultCounterLimitSetting.CalculationMethodType.AddOriginalLimitValue
                End If

                '追加する値
                .SettingValueTotal = GetCheckStatus(Me.chkLimitTotal_Acs, Me.cmbTotalLimit)

                'Off→On強制設定
                .SettingOffToOn = Me.chkForceUpdateSetting_Acs.Checked
            End With

        End Sub

        ''' <summary>複数選択されたチェックボックスの、チェック状態を取得します</summary>
        ''' <param name="objCheckBox">上限値チェックボックス</param>
        ''' <param name="objComboBox">上限値数値</param>
        ''' <returns>選択されていれば上限値。選択されていなければ、-1。</returns>
        ''' <remarks></remarks>
        Private Function GetCheckStatus(ByVal objCheckBox As System.Windows.Forms.CheckBox, _
                                        ByVal objComboBox As System.Windows.Forms.ComboBox) As Integer
            ' Only CheckState.Checked yields a number; Unchecked and Indeterminate both give -1.
            ' CInt on non-numeric text raises an exception; btnOK_Click calls GUIToObject only
            ' after Varidator returned an empty ID.
            Select Case objCheckBox.CheckState
                Case CheckState.Checked
                    Return CInt(objComboBox.Text)
                Case Else
                    Return -1
            End Select
        End Function

        ''' <summary>パラメータオブジェクトの内容をコントロールに反映します</summary>
        ''' <remarks></remarks>
        Private Sub InitControl()

            ' Each MaxLength is set from Len of the matching Max value, converted to a string.
            ' These definitions are handed to SetControls below with the combo, check box and
            ' max-length label for total, color and monochrome.
            DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater.DefAuth_TrackSetting.TotalPrint.Limit.MaxLength = Len(DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater.DefAuth_TrackSetting.TotalPrint.Limit.Max).ToString
            DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater.DefAuth_TrackSetting.ColorPrint.Limit.MaxLength = Len(DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater.DefAuth_TrackSetting.ColorPrint.Limit.Max).ToString
            DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater.DefAuth_TrackSetting.BwPrint.Limit.MaxLength = Len(DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater.DefAuth_TrackSetting.BwPrint.Limit.Max).ToString

            'コントロール初期化
            Me.myResultCounterLimitSetting.SetControls(Me.cmbTotalLimit, Me.chkLimitTotal_Acs, Me.lblLimitTotalMaxLength, _
                                                       Me.cmbColorLimit, Me.chkLimitColor_Acs, Me.lblLimitColorMaxLength, _
                                                       Me.cmbBwLimit, Me.chkLimitBw_Acs, Me.lblLimitBwMaxLength, _
                                                       DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater.DefAuth_TrackSetting)

            ' The shared component helpers set up each radio and check box with the form's
            ' tooltip; the color and monochrome check boxes are not passed here.
            Call DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.CRadioButton.InitControl(Me.rdoSelectLimit_Acs, Me.ToolTip1)
            Call DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.CRadioButton.InitControl(Me.rdoAllLimit_Acs, Me.ToolTip1)

            Call DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.CRadioButton.InitControl(Me.rdoAddToCounter_Acs, Me.ToolTip1)
            Call DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.CRadioButton.InitControl(Me.rdoAddToLimit_Acs, Me.ToolTip1)

            Call DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.CCheckBox.InitControl(Me.chkLimitTotal_Acs, Me.ToolTip1)
            Call DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.CCheckBox.InitControl(Me.chkForceUpdateSetting_Acs, Me.ToolTip1)
        End Sub

        ''' <summary>トータル上限値チェックボックスアクティブ時</summary>
        ''' <param name="sender">イベントソース</param>
        ''' <param name="e">イベントパラメータ</param>
        ''' <remarks></remarks>
        Private Sub chkLimitTotal_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLimitTotal_Acs.CheckedChanged
            SetEnabledControl()
        End Sub

        ''' <summary>上限値の数値は、そのチェックボックスがオンのときだけ入力できます</summary>
        Private Sub SetEnabledControl()
            ' Shared by all three limit check boxes' CheckedChanged handlers, so toggling any one
            ' of them re-evaluates all three combos.
            Me.cmbTotalLimit.Enabled = Me.chkLimitTotal_Acs.Checked
            Me.cmbColorLimit.Enabled = Me.chkLimitColor_Acs.Checked
            Me.cmbBwLimit.Enabled = Me.chkLimitBw_Acs.Checked
        End Sub

        ''' <summary>カラー上限値チェックボックスアクティブ時</summary>
        ''' <param name="sender">イベントソース</param>
        ''' <param name="e">イベントパラメータ</param>
        ''' <remarks></remarks>
        Private Sub chkLimitColor_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLimitColor_Acs.CheckedChanged
            SetEnabledControl()
        End Sub

        ''' <summary>モノクロ上限値チェックボックスアクティブ時</summary>
        ''' <param name="sender">イベントソース</param>
        ''' <param name="e">イベントパラメータ</param>
        ''' <remarks></remarks>
        Private Sub chkLimitBw_Acs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLimitBw_Acs.CheckedChanged
            SetEnabledControl()
        End Sub

        ''' <summary>フォームキーダウン時</summary>
        ''' <param name="sender">イベントソース</param>
        ''' <param name="e">イベントパラメータ</param>
        ''' <remarks></remarks>
        Private Sub FCounterLimit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
            'Altキー + F4キーが押下された場合はキャンセルボタン実行
            If e.Alt = True AndAlso e.KeyCode = System.Windows.Forms.Keys.F4 Then
                ' PerformClick routes through btnCancel_Click, so Alt+F4 closes the dialog with
                ' Cancel.
                btnCancel.PerformClick()
            End If
        End Sub

        ''' <summary>Helpリンククリック</summary>
        ''' <param name="sender">イベントソース</param>
        ''' <param name="e">イベントパラメータ</param>
        ''' <remarks>encoding=Japanese(Shift_JIS)</remarks>
        Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
            ' Opens help for this form through the shared utility, using the help provider set up
            ' in SetFormStyle.
            DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library.CFormUtility.DoShowHelp(Me, Me.HelpProvider1)
        End Sub

        Private Sub cmbTotalLimit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTotalLimit.SelectedIndexChanged

        End Sub
#End Region

    End Class

End Namespace
