' Provides a dialog for editing a track entry of a device's user authentication settings. The
' constructor stores the parameter and device objects, styles the form, binds the input controls
' and creates a default edit state. The caller then sets EditTrackInfo, OriginalTrackInfo,
' IsSingleEdit, EditState and ListIndex before showing the form. On Load, ObjectToGUI fills the
' controls from the track data. On OK, GUIToObject copies the control values back and
' CTrack.Validator checks them; the form then either closes with OK or focuses the failing control
' and shows an error. Whether the device uses password track mode decides which fields are
' visible, masked and marked as required.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.UserControl
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.Parameter

Namespace GUI.Setting.Authentication.Track

    Partial Public Class FEdit
        Inherits Form

#Region "変数宣言"

        Dim myParameterInfo As CParameterInfo
        Dim myDeviceInfo As CDevice

        Dim myMessageBox As CMessageBox

        ''' <summary>
        ''' 編集データ
        ''' </summary>
        ''' <remarks></remarks>
        Dim myEditTrackInfo As CTrackInfo
        ''' <summary>
        ''' Track data as it was before editing; only its TrackSetting is read, handed to ctlLimit
        ''' in ObjectToGUI, so it must be assigned before the form loads.
        ''' </summary>
        Dim myOriginalTrackInfo As CTrackInfo
        ''' <summary>
        ''' When False, the track name is neither shown nor written back, and in password mode the
        ''' password box is hidden and the password is replaced by a fixed value in GUIToObject.
        ''' </summary>
        Dim mySingleEdit As Boolean
        ''' <summary>
        ''' Per-control state passed to every SetData and GetData call; myInit creates a default
        ''' one, which the EditState property can replace before Load.
        ''' </summary>
        Dim myEditState As CTrackEditState
        ''' <summary>
        ''' Passed unchanged to CTrack.Validator together with the device's track collection.
        ''' </summary>
        Dim myListIndex As Integer

        Private Enum SelectType
            All
            TotalPrint
            ColorPrint
            BwPrint
        End Enum

#End Region

        ''' <summary>
        ''' InitializeComponent must run before myInit, because myInit styles and binds the controls
        ''' that the designer code creates.
        ''' </summary>
        Public Sub New(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As CDevice)
            MyBase.New()

            'フォームの デザイナ サポートに必要です。
            InitializeComponent()

            '初期処理
            myInit(_ParameterInfo, _DeviceInfo)

        End Sub

        ''' <summary>
        ''' Read by ObjectToGUI on Load and filled by GUIToObject on OK, so it must be assigned
        ''' before the form is shown.
        ''' </summary>
        Public Property EditTrackInfo() As CTrackInfo
            Get
                Return myEditTrackInfo
            End Get
            Set(ByVal Value As CTrackInfo)
                myEditTrackInfo = Value
            End Set
        End Property

        Public WriteOnly Property OriginalTrackInfo() As CTrackInfo
            Set(ByVal Value As CTrackInfo)
                myOriginalTrackInfo = Value
            End Set
        End Property

        Public WriteOnly Property IsSingleEdit() As Boolean
            Set(ByVal Value As Boolean)
                mySingleEdit = Value
            End Set
        End Property

        Public Property EditState() As CTrackEditState
            Get
                Return myEditState
            End Get
            Set(ByVal Value As CTrackEditState)
                myEditState = Value
            End Set
        End Property

        Public WriteOnly Property ListIndex() As Integer
            Set(ByVal Value As Integer)
                myListIndex = Value
            End Set
        End Property

        ''' <summary>
        ''' 初期処理
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub myInit(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As CDevice)
            myParameterInfo = _ParameterInfo
            myDeviceInfo = _DeviceInfo

            'メッセージボックス生成
            myMessageBox = New CMessageBox(myParameterInfo.MessageBoxTitle)

            'フォーム一般設定
            ' コントロールサイズタイプ Size_600_440
            CFormUtility.SetFormStyle(Me, _
                                    CFormUtility.FormSizeType.Size_600_440, _
                                    btnOK, _
                                    btnCancel, _
                                    Nothing, _
                                    ttpTrackEdit, _
                                    hlpTrackEdit, _
                                    myParameterInfo.HelpFolderPath, _
                                    True, _
                                    False, _
                                    True)

            '基本情報の初期表示
            InitControl()

            'state
            myEditState = New CTrackEditState()
        End Sub

        ''' <summary>
        ''' Binds each input to its definition in Validater.DefAuth_TrackSetting and to the shared
        ''' tooltip; the name box also gets its own label. SetNeccesary runs last, after every
        ''' control is bound.
        ''' </summary>
        Private Sub InitControl()

            '部門名
            txtTrackName.InitControl(Validater.DefAuth_TrackSetting.TrackName, _
                                     UserComponent.PsaInputText.ControlType.AlphabetAndNumeric, _
                                     lblTrackName_Acs, _
                                     lblNecessary, _
                                     ttpTrackEdit)

            '部門パスワード
            txtPassword.InitControl(Validater.DefAuth_TrackSetting.TrackPassword, _
                                      UserComponent.PsaInputText.ControlType.AlphabetAndNumeric, _
                                      lblNecessary, _
                                      ttpTrackEdit)


            '部門情報
            txtTrackInfo.InitControl(Validater.DefAuth_TrackSetting.TrackInfo, _
                                      UserComponent.PsaInputText.ControlType.All, _
                                      lblNecessary, _
                                      ttpTrackEdit)

            '上限値設定'
            ctlLimit.InitControl(Validater.DefAuth_TrackSetting, ttpTrackEdit)

            SetNeccesary()
        End Sub

        Private Sub SetNeccesary()
            Dim strNecessary As String = CResource.GetResource("ToolTipDefault_TextBox", "", "")

            ' The tooltips are built before the required marker is appended below, so they show
            ' the plain title text.
            GUI.UserComponent.CTitle.DispToolTip(txtTrackName, ttpTrackEdit, lblTrackName_Acs.Text, strNecessary)
            GUI.UserComponent.CTitle.DispToolTip(txtPassword, ttpTrackEdit, txtPassword.lblTitle_Acs.Text, strNecessary)
            GUI.UserComponent.CTitle.DispToolTip(txtTrackInfo, ttpTrackEdit, txtTrackInfo.lblTitle_Acs.Text, strNecessary)

            ' In password mode, the password and info fields are marked required; otherwise the
            ' name is. Replace strips every colon before "*:" is added, so a title "Name:" becomes
            ' "Name*:".
            If myDeviceInfo.DeviceData.Authentication.AuthSetting.TrackMode.TrackType = "Password" Then
                txtPassword.lblTitle_Acs.Text = txtPassword.lblTitle_Acs.Text.Replace(":", "") & "*:"
                txtTrackInfo.lblTitle_Acs.Text = txtTrackInfo.lblTitle_Acs.Text.Replace(":", "") & "*:"
            Else
                lblTrackName_Acs.Text = lblTrackName_Acs.Text.Replace(":", "") & "*:"
            End If

        End Sub

#Region "内部処理"

        ''' <summary>
        ''' OKボタン押下時
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
            'GUI -> 追加オブジェクト
            Dim strErrorResource As String = ""
            ' Control values are copied into the edit object before validation so the validator
            ' sees what was just entered; this copy happens even when validation then fails.
            GUIToObject(myEditTrackInfo)

            'チェック処理
            Dim result As Boolean = CTrack.Validator(myDeviceInfo.DeviceData.Authentication.AuthSetting, _
                                                     myDeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Security, _
                                                     myEditTrackInfo, myListIndex, _
                                                     myDeviceInfo.DeviceData.Authentication.TrackCollection, _
                                                     strErrorResource)
            ' On failure DialogResult stays unset, so the dialog stays open for correction.
            ' Setting OK closes a modally shown form.
            If result = False Then
                SetFocusErrorControl(strErrorResource)
            Else
                Me.DialogResult = DialogResult.OK
            End If
        End Sub

        ''' <summary>
        ''' Cancelボタン押下時
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
            Me.DialogResult = DialogResult.Cancel
        End Sub

        ''' <summary>
        ''' Load fires after the caller has assigned the edit properties, so ObjectToGUI sees the
        ''' data and state meant for this edit.
        ''' </summary>
        Private Sub FEdit_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
            ObjectToGUI()
        End Sub

        Private Sub ObjectToGUI()
            '全般
            If myParameterInfo.IsTrackTypePassword(myDeviceInfo) Then
                ' Chr(0) shows the password as plain text in password mode; Chr(42) masks each
                ' typed character with an asterisk in the other mode.
                txtPassword.PasswordChar = Chr(0)
                txtTrackInfo.Visible = True
            Else
                txtPassword.PasswordChar = Chr(42)
                txtTrackInfo.Visible = False
            End If
            ' The name row is shown only outside password mode, when the info box is hidden.
            lblTrackName_Acs.Visible = Not myParameterInfo.IsTrackTypePassword(myDeviceInfo)
            txtTrackName.Visible = Not myParameterInfo.IsTrackTypePassword(myDeviceInfo)

            ' Outside single edit, the name row is hidden again regardless of mode, and in
            ' password mode the password box is hidden too, leaving the info and limit settings.
            If mySingleEdit Then
                txtTrackName.Text = myEditTrackInfo.TrackSetting.TrackName
            Else
                lblTrackName_Acs.Visible = False
                txtTrackName.Visible = False
                If myParameterInfo.IsTrackTypePassword(myDeviceInfo) Then
                    txtPassword.Visible = False
                End If
            End If

            ' Each SetData receives the stored value plus the edit state for that control; the
            ' matching GetData calls in GUIToObject use the same state objects.
            txtPassword.SetData(myEditTrackInfo.TrackSetting.TrackPassword, myEditState.PasswordText)
            txtTrackInfo.SetData(myEditTrackInfo.TrackSetting.TrackInfo, myEditState.TrackInfoText)
            ' BeginUpdate and EndUpdate bracket the fill so the list redraws once.
            With (clbEnabled)
                .BeginUpdate()
                .SetData("ListColumn_BwEnabled", myEditTrackInfo.TrackSetting.BwPrint.IsPrint, myEditState.BwEnabledCheck)
                .EndUpdate()
            End With

            '上限値設定'
            ctlLimit.SetData(myEditTrackInfo.TrackSetting, myEditTrackInfo.TrackCounter, myEditTrackInfo.IsExecuteCounterClear, myOriginalTrackInfo.TrackSetting, myEditState.LimitSetting)

        End Sub

        Private Sub SetFocusErrorControl(ByVal strErrorResource As String)

            ' The control to focus is chosen from Validater.ErrorItem_TRACK_SETTING, not from
            ' strErrorResource. An item that matches no case leaves focus where it is, but the
            ' error message below is still shown.
            Select Case Validater.ErrorItem_TRACK_SETTING
                Case Fixed.TRACK_SETTING.TrackName
                    'Focus設定
                    txtTrackName.Focus()

                Case Fixed.TRACK_SETTING.TrackPassword
                    'Focus設定
                    txtPassword.Focus()

                Case Fixed.TRACK_SETTING.TrackInfo
                    'Focus設定
                    txtTrackInfo.Focus()

                Case Fixed.TRACK_SETTING.TotalPrint_LimitOn
                    'Focus設定
                    ctlLimit.ControlTotalSetting.SetFocusDoSetting()

                Case Fixed.TRACK_SETTING.TotalPrint_Limit
                    'Focus設定
                    ctlLimit.ControlTotalSetting.SetFocusLimitValue()

                Case Fixed.TRACK_SETTING.BwPrint_LimitOn
                    'Focus設定
                    ctlLimit.ControlBwSetting.SetFocusDoSetting()

                Case Fixed.TRACK_SETTING.BwPrint_Limit
                    'Focus設定
                    ctlLimit.ControlBwSetting.SetFocusLimitValue()

            End Select

            'エラーメッセージ表示
            myMessageBox.ShowErrorMsgBackDetail(strErrorResource, Validater.ErrorFormatPatternValue)

        End Sub

        ''' <summary>
        ''' コントロール制御
        ''' </summary>
        ''' <param name="objTrackInfo"></param>
        ''' <remarks></remarks>
        Private Sub GUIToObject(ByVal objTrackInfo As CTrackInfo)
            ' The name is written back only in single edit, matching ObjectToGUI, which shows the
            ' name box only then.
            If mySingleEdit Then
                objTrackInfo.TrackSetting.TrackName = txtTrackName.Text
            End If

            '部門パスワード
            txtPassword.GetData(objTrackInfo.TrackSetting.TrackPassword, myEditState.PasswordText)
            '部門情報
            txtTrackInfo.GetData(objTrackInfo.TrackSetting.TrackInfo, myEditState.TrackInfoText)
            With (clbEnabled)
                .GetData("ListColumn_BwEnabled", objTrackInfo.TrackSetting.BwPrint.IsPrint, myEditState.BwEnabledCheck)
            End With

            '上限値設定'
            ctlLimit.GetData(objTrackInfo.TrackSetting, objTrackInfo.IsExecuteCounterClear, myEditState.LimitSetting)

            ' In multi-edit the password box is hidden in password mode, so a fixed literal is
            ' stored in its place; CheckIndeterminate is applied to the limit settings only in
            ' this mode.
            If Not mySingleEdit Then
                '部門パスワード
                If myParameterInfo.IsTrackTypePassword(myDeviceInfo) Then
                    objTrackInfo.TrackSetting.TrackPassword = "12345678"
                End If
                'チェック制御
                ctlLimit.CheckIndeterminate(objTrackInfo.TrackSetting)
            End If
        End Sub

        ''' <summary>
        ''' Alt+F4 is routed through the Cancel button so that closing this way gives the same
        ''' Cancel result.
        ''' </summary>
        Private Sub FEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
            'ALT+F4が押された時はキャンセル扱いにする
            If e.Alt AndAlso e.KeyCode = Keys.F4 Then
                btnCancel.PerformClick()
            End If
        End Sub

        Private Sub lnkHelp_LinkClicked(ByVal sender As Object, _
                                  ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
            ' Opens help through CFormUtility using the help provider that myInit set up with the
            ' help folder path.
            CFormUtility.DoShowHelp(Me, hlpTrackEdit)
        End Sub

#End Region

    End Class

End Namespace
'*** EOF ****
