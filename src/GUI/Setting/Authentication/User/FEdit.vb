' Edits the authentication settings of one user, or of several users at once, in a modal dialog,
' and checks them before closing. The constructor stores the GUI and device information and
' prepares the input controls. The caller then sets EditUserInfo, OriginalUserInfo, IsSingleEdit,
' TrackInfoCollection and ListIndex before the form loads, because Load reads them through
' ObjectToGUI. On OK, GUIToObject writes the controls back into the edited user, CUser.Validator
' checks it, and the dialog closes only when the check passes. One CUserEditState is passed to
' every control when loading and when saving.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Authentication.Parameter

Namespace GUI.Setting.Authentication.User
''' <summary>
''' *************************************************************************************
'''  機能：ユーザ情報を編集するフォーム画面
''' *************************************************************************************
''' </summary>
Public Class FEdit
    Inherits System.Windows.Forms.Form

#Region "コンストラクタ"

    ''' <summary>
    ''' InitializeComponent must run before myInit, because myInit configures the designer-created
    ''' buttons, tooltip, help provider and input controls.
    ''' </summary>
    Public Sub New(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As DRADEVIO.bt.psa.v2.DataObject.CDevice)
        MyBase.New()

        'このメソッドはデザイナーで必要です。
        InitializeComponent()

        ' 初期処理を行う
        myInit(_ParameterInfo, _DeviceInfo)
    End Sub

#End Region

#Region "変数定義"
    Private myParameterInfo As CParameterInfo                   'GUI全体の構成情報
    Private myDeviceInfo As DataObject.CDevice                  '更新デバイス
    Private myMessageBox As Library.CMessageBox                 'MessageBox
    Private myEditUserInfo As DataObject.Device.UserAuth.CUserInfo                     '編集後ユーザー情報
    Private myOriginalUserInfo As DataObject.Device.UserAuth.CUserInfo   '比較用編集前ユーザー情報
    ''' <summary>
    ''' True when a single user is edited. False hides the user-name field, and GUIToObject then
    ''' also calls ctlLimit.CheckIndeterminate on save.
    ''' </summary>
    Private mySingleEdit As Boolean
    Private myTrackInfoCollection As DataObject.Device.UserAuth.CTrackInfoCollection
    ''' <summary>
    ''' Created fresh in myInit, but a caller may replace it through EditState before Load.
    ''' ObjectToGUI and GUIToObject pass it to each control together with the data value.
    ''' </summary>
    Private myEditState As CUserEditState
    ''' <summary>
    ''' Stored only to be passed unchanged to CUser.Validator, together with the device's user
    ''' collection.
    ''' </summary>
    Private myListIndex As Integer
    Private Enum SelectType
        All = 0
        TotalPrint
        ColorPrint
        BwPrint
    End Enum
#End Region   

#Region "開始、終了処理(イベント)"
    '------------------------------------------------------------------------------------------
    '　機能：初期化処理を行う
    '　引数：_ParameterInfo  ：GUI全体の構成情報
    '　　　：_DeviceInfo     ：更新デバイス情報
    '　戻値：なし
    '------------------------------------------------------------------------------------------
    Private Sub myInit(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As DataObject.CDevice)
        myParameterInfo = _ParameterInfo
        myDeviceInfo = _DeviceInfo
        myMessageBox = New Library.CMessageBox(myParameterInfo.MessageBoxTitle)

        '定型処理
        Library.CFormUtility.SetFormStyle( _
            Me, _
            Library.CFormUtility.FormSizeType.Size_600_440, _
            btnOK, _
            btnCancel, _
            Nothing, _
            ttpUserEdit, _
            hlpUserEdit, _
            myParameterInfo.HelpFolderPath, _
            True, _
            False, _
            True)

        '初期化処理
        InitControl()

        ' Created after InitControl, so the control setup above does not depend on it. Any
        ' EditState assigned later replaces this instance.
        myEditState = New CUserEditState
    End Sub
#End Region

    ''' <summary>
    ''' InitControlInValueコントロールの初期化処理
    ''' </summary>
    Private Sub InitControl()
        '項目名称を設定
        txtName.InitControl(Define.Validater.DefAuth_AuthUserSetting.UserName, _
                            GUI.UserComponent.PsaInputText.ControlType.All, _
                            lblUserName_Acs, lblNecessary, _
                            ttpUserEdit)

        ' Unlike the name field, the password and mail address get no caption label argument.
        txtPassword.InitControl(Define.Validater.DefAuth_AuthUserSetting.Password, _
                                 GUI.UserComponent.PsaInputText.ControlType.Password, _
                                 lblNecessary, _
                                 ttpUserEdit)

        txtMailAddress.InitControl(Define.Validater.DefAuth_AuthUserSetting.Address, _
                                   GUI.UserComponent.PsaInputText.ControlType.All, _
                                   lblNecessary, _
                                   ttpUserEdit)

        ' The limit control receives the whole validation definition rather than one item, because
        ' it covers the total, colour and black-and-white limits.
        ctlLimit.InitControl(Define.Validater.DefAuth_AuthUserSetting, _
                          ttpUserEdit)

    End Sub

    ''' <summary>
    ''' The same object is filled on Load and written back on OK, so after the dialog closes the
    ''' caller sees the form's values in it.
    ''' </summary>
    Public Property EditUserInfo() As DataObject.Device.UserAuth.CUserInfo
        Set(ByVal value As DataObject.Device.UserAuth.CUserInfo)
            myEditUserInfo = value
        End Set
        Get
            Return myEditUserInfo
        End Get
    End Property

    ''' <summary>
    ''' Supplies the pre-edit settings that ObjectToGUI hands to ctlLimit. It must be set before
    ''' Load, because it is dereferenced there.
    ''' </summary>
    Public WriteOnly Property OriginalUserInfo() As DataObject.Device.UserAuth.CUserInfo
        Set(ByVal value As DataObject.Device.UserAuth.CUserInfo)
            myOriginalUserInfo = value
        End Set
    End Property

    Public WriteOnly Property IsSingleEdit() As Boolean
        Set(ByVal value As Boolean)
            mySingleEdit = value
        End Set
    End Property

    Public WriteOnly Property TrackInfoCollection() As DataObject.Device.UserAuth.CTrackInfoCollection
        Set(ByVal value As DataObject.Device.UserAuth.CTrackInfoCollection)
            myTrackInfoCollection = value
        End Set
    End Property

    Public Property EditState() As CUserEditState
        Get
            Return myEditState
        End Get
        Set(ByVal value As CUserEditState)
            myEditState = value
        End Set
    End Property

    Public WriteOnly Property ListIndex() As Integer
        Set(ByVal value As Integer)
            myListIndex = value
        End Set
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Filled by Validator with the message resource of the failing check. It starts empty and
        ' is only used when validation fails.
        Dim myErrControlName As String = ""

        ' The controls are copied into myEditUserInfo before validation. The object therefore
        ' keeps the entered values even when validation fails and the dialog stays open.
        GUIToObject(myEditUserInfo)
        If Utility.CUser.Validator(myEditUserInfo, _
            myDeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Security, _
            myDeviceInfo.DeviceData.Authentication.AuthSetting, _
            myListIndex, _
            myDeviceInfo.DeviceData.Authentication.UserCollection, _
            myDeviceInfo.DeviceData.Authentication.TrackCollection, _
            Utility.CUser.IsVisibleTrackSetting(myDeviceInfo), _
            myErrControlName) = False Then

            ' Returning without setting DialogResult leaves the modal dialog open, so the user can
            ' correct the focused field.
            SetFocusErrorControl(myErrControlName)
            Return
        End If
        ' Setting DialogResult on a modal form closes it and returns OK to the caller of
        ' ShowDialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Focuses the field named by Define.Validater.ErrorItem_AUTH_USER_SETTING from the check just
    ''' run, then shows the error message.
    ''' </summary>
    Private Sub SetFocusErrorControl(ByVal strErrorResource As String)
        ' The field to focus comes from Define.Validater.ErrorItem_AUTH_USER_SETTING, not from the
        ' argument, and both track items map to the one combo. An item with no matching case moves
        ' no focus, but the message below is still shown.
        Select Case Define.Validater.ErrorItem_AUTH_USER_SETTING
            Case Define.Constant.Fixed.AUTH_USER_SETTING.UserName
                txtName.Focus()
            Case Define.Constant.Fixed.AUTH_USER_SETTING.Password
                txtPassword.Focus()
            Case Define.Constant.Fixed.AUTH_USER_SETTING.Address
                txtMailAddress.Focus()
            Case Define.Constant.Fixed.AUTH_USER_SETTING.TrackID, Define.Constant.Fixed.AUTH_USER_SETTING.TrackName
                cmbTrackName.Focus()
            Case Define.Constant.Fixed.AUTH_USER_SETTING.TotalPrint_LimitOn
                ctlLimit.ControlTotalSetting.SetFocusDoSetting()
            Case Define.Constant.Fixed.AUTH_USER_SETTING.TotalPrint_Limit
                ctlLimit.ControlTotalSetting.SetFocusLimitValue()
            Case Define.Constant.Fixed.AUTH_USER_SETTING.ColorPrint_LimitOn
                ctlLimit.ControlColorSetting.SetFocusDoSetting()
            Case Define.Constant.Fixed.AUTH_USER_SETTING.ColorPrint_Limit
                ctlLimit.ControlColorSetting.SetFocusLimitValue()
            Case Define.Constant.Fixed.AUTH_USER_SETTING.BwPrint_LimitOn
                ctlLimit.ControlBwSetting.SetFocusDoSetting()
            Case Define.Constant.Fixed.AUTH_USER_SETTING.BwPrint_Limit
                ctlLimit.ControlBwSetting.SetFocusLimitValue()
        End Select

        'エラーメッセージ表示
        myMessageBox.ShowErrorMsgBackDetail(strErrorResource, Define.Validater.ErrorFormatPatternValue)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub FEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Controls are filled on Load rather than in the constructor, because the caller sets the
        ' user, state and track properties between construction and showing the form.
        ObjectToGUI()
    End Sub

    Private Sub ObjectToGUI()
        '部門プルダウン
        cmbTrackName.InitCombo(myTrackInfoCollection)
        ' Example: with three users selected, IsSingleEdit is False. The name label and box are
        ' hidden, and GUIToObject leaves every user name untouched.
        If mySingleEdit = True Then
            txtName.Text = myEditUserInfo.AuthUserSetting.UserName
        Else
            '複数行編集の場合、ユーザ名項目を表示しない
            lblUserName_Acs.Visible = False
            txtName.Visible = False
        End If

        ' Each SetData takes the stored value plus its matching edit-state entry. GetData in
        ' GUIToObject uses the same pairs.
        txtPassword.SetData(myEditUserInfo.AuthUserSetting.Password, myEditState.PasswordText)
        txtMailAddress.SetData(myEditUserInfo.AuthUserSetting.Address, myEditState.MailAddressText)

        '機能ごとの許可設定
        With clbEnabled
            ' BeginUpdate and EndUpdate wrap the five rows so the list redraws once. The column
            ' keys here must match the ones read back in GUIToObject.
            .BeginUpdate()
            .SetData("ListColumn_CopyEnabled", myEditUserInfo.AuthUserSetting.FunctionLimit.IsEnableCopy, myEditState.CopyEnabledCheck)
            .SetData("ListColumn_ScanEnabled", myEditUserInfo.AuthUserSetting.FunctionLimit.IsEnableScan, myEditState.ScanEnabledCheck)
            .SetData("ListColumn_FaxEnabled", myEditUserInfo.AuthUserSetting.FunctionLimit.IsEnableFaxSend, myEditState.FaxEnabledCheck)
            .SetData("ListColumn_BoxEnabled", myEditUserInfo.AuthUserSetting.FunctionLimit.IsEnableBox, myEditState.BoxEnabledCheck)
            .SetData("ListColumn_PrinterSendEnabled", myEditUserInfo.AuthUserSetting.FunctionLimit.IsEnablePrintSend, myEditState.PrintSendEnabledCheck)
            .EndUpdate()
        End With

        'カウンタ上限設定
        ctlLimit.SetData(myEditUserInfo.AuthUserSetting, myEditUserInfo.AuthCounter, myEditUserInfo.IsExecuteCounterClear, myOriginalUserInfo.AuthUserSetting, _
            myEditState.LimitSetting)

        '部門
        If Utility.CUser.IsVisibleTrackSetting(myDeviceInfo) = True Then
            ' The combo was already filled from the track collection at the top of this method, so
            ' the stored track name can be matched against its items here.
            cmbTrackName.SetData(myEditUserInfo.AuthUserSetting.TrackName, myEditState.TrackCombo)
        Else
            cmbTrackName.Visible = False
        End If

        'サーバー認証の場合、パスワードコントロールを使用不可とする
        If myParameterInfo.IsAuthTypeServer(myDeviceInfo) = True Then
            ' Hiding the password box does not skip it on save, because GUIToObject still calls
            ' txtPassword.GetData.
            txtPassword.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Mirrors ObjectToGUI: each field is read back in the same order with the same edit-state
    ''' entries. In this form the argument is always myEditUserInfo.
    ''' </summary>
    Private Sub GUIToObject(ByVal objUserInfo As DataObject.Device.UserAuth.CUserInfo)
        ' The name is written only in single-user mode, matching the field that is hidden in
        ' multi-user mode.
        If mySingleEdit = True Then
            objUserInfo.AuthUserSetting.UserName = txtName.Text
        End If

        txtPassword.GetData(objUserInfo.AuthUserSetting.Password, myEditState.PasswordText)
        txtMailAddress.GetData(objUserInfo.AuthUserSetting.Address, myEditState.MailAddressText)

        clbEnabled.GetData("ListColumn_CopyEnabled", objUserInfo.AuthUserSetting.FunctionLimit.IsEnableCopy, myEditState.CopyEnabledCheck)
        clbEnabled.GetData("ListColumn_ScanEnabled", objUserInfo.AuthUserSetting.FunctionLimit.IsEnableScan, myEditState.ScanEnabledCheck)
        clbEnabled.GetData("ListColumn_FaxEnabled", objUserInfo.AuthUserSetting.FunctionLimit.IsEnableFaxSend, myEditState.FaxEnabledCheck)
        clbEnabled.GetData("ListColumn_BoxEnabled", objUserInfo.AuthUserSetting.FunctionLimit.IsEnableBox, myEditState.BoxEnabledCheck)
        clbEnabled.GetData("ListColumn_PrinterSendEnabled", objUserInfo.AuthUserSetting.FunctionLimit.IsEnablePrintSend, myEditState.PrintSendEnabledCheck)

        'カウンタ上限設定
        ctlLimit.GetData(objUserInfo.AuthUserSetting, objUserInfo.IsExecuteCounterClear, myEditState.LimitSetting)

        ' Uses the same visibility test as ObjectToGUI, so a hidden combo never overwrites the
        ' stored track name.
        If Utility.CUser.IsVisibleTrackSetting(myDeviceInfo) = True Then
            cmbTrackName.GetData(objUserInfo.AuthUserSetting.TrackName, myEditState.TrackCombo)
        End If

        ' Runs after ctlLimit.GetData, so it acts on the limit values just written into the
        ' setting.
        If mySingleEdit = False Then
            ctlLimit.CheckIndeterminate(objUserInfo.AuthUserSetting)
        End If
    End Sub

    Private Sub FEdit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Alt+F4 is routed through the Cancel button, so closing by keyboard yields
        ' DialogResult.Cancel just like the button.
        If e.Alt AndAlso e.KeyCode = Keys.F4 Then
            btnCancel.PerformClick()
        End If
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        ' Opens help through the same help provider that SetFormStyle received in myInit.
        Library.CFormUtility.DoShowHelp(Me, hlpUserEdit)
    End Sub
End Class
End Namespace
