' A dialog for editing two values at once: a search key picked from a combo box and a check box.
' The constructor stores the parameter and device info, applies the shared form style, sets up the
' controls, and fills the combo from the device's search key list. The caller sets or reads the
' values through the three properties. The OK and Cancel handlers set DialogResult so the caller
' can tell whether to apply them.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace GUI.Setting.Address.SpeedDial
Public Class FMultiEdit

    Private myParameterInfo As CParameterInfo
    Private myDeviceInfo As DRADEVIO.bt.psa.v2.DataObject.CDevice

    Public Sub New(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As DRADEVIO.bt.psa.v2.DataObject.CDevice)

        ' この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent must run first because myInit uses the controls that the designer
        ' creates.
        Call myInit(_ParameterInfo, _DeviceInfo)

    End Sub

    'myInit内でoverrideされるとおかしくなる
    Private Sub myInit(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As DRADEVIO.bt.psa.v2.DataObject.CDevice)
        Me.myParameterInfo = _ParameterInfo
        Me.myDeviceInfo = _DeviceInfo
        ' myParameterInfo must already be assigned here because its HelpFolderPath is read. The OK
        ' and Cancel buttons are also passed to the shared styling.
        Call CFormUtility.SetFormStyle(Me, CFormUtility.FormSizeType.Size_480_360, Me.btnOK, Me.btnCancel, Nothing, Me.ToolTip1, Me.HelpProvider1, Me.myParameterInfo.HelpFolderPath, True, False, True)
        Call Me.InitControl()
        ' Runs after InitControl, and depends on myDeviceInfo set above to choose which search
        ' keys the combo lists.
        Call Me.CreateCombo()
    End Sub

    'コントロール初期化
    Private Sub InitControl()

        'Search
        Call CComboBox.InitControl(DefAddress_Abbr.SearchKey, Me.cmbSearchKey, Me.lblSearchKey_Acs, Me.ToolTip1)

        'Well Use
        Call CCheckBox.InitControl(Me.chkWellUse_Acs, Me.ToolTip1)

    End Sub

    'プロパティ Checkbox
    Public Property WellUseValue() As Boolean
        Get
            Return Me.chkWellUse_Acs.Checked
        End Get
        Set(ByVal Value As Boolean)
            Me.chkWellUse_Acs.Checked = Value
        End Set
    End Property

    'プロパティ Checkboxの状態
    Public Property WellUseCheckState() As CheckState
        Get
            ' Unlike WellUseValue, this tells Indeterminate apart from Checked. Checked reports
            ' True for both states.
            Return Me.chkWellUse_Acs.CheckState
        End Get
        Set(ByVal Value As CheckState)
            Me.chkWellUse_Acs.CheckState = Value
        End Set
    End Property

    'プロパティ
    Public Property SearchKeyValue() As String
        Get
            Return CStr(Me.cmbSearchKey.SelectedValue)
        End Get
        Set(ByVal Value As String)
            Me.cmbSearchKey.SelectedValue = Value
        End Set
    End Property

    Private Sub CreateCombo()

        '検索キー
        Call CFormUtility.SetComboBoxItem(Me.cmbSearchKey, CDeviceInfo.GetSearchKeyItemList(Me.myDeviceInfo, True))

    End Sub

    'OKボタンClick
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' When the dialog was opened with ShowDialog, setting DialogResult closes it and returns
        ' this value to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    'Cancelボタンクリック
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    'ALT＋F4キー押下時にキャンセルボタンと同じ動作をさせる
    Private Sub FMultiEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If ((e.Alt = True) AndAlso (e.KeyCode = Windows.Forms.Keys.F4)) Then
            ' Alt+F4 goes through the Cancel button, so it gives the same Cancel result as
            ' clicking it.
            Me.btnCancel.PerformClick()
        End If

    End Sub

    '************************************************************************************************
    'ヘルプクリック
    '************************************************************************************************
    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        'カレント画面にViewを設定する
        Call CFormUtility.DoShowHelp(Me, Me.HelpProvider1)
    End Sub

End Class
End Namespace
