' A modal dialog asks whether a user's counters are cleared for the selected items only or for all
' items, and records the answer in the CResultCounterLimitSetting handed to the constructor. The
' constructor builds the designer controls, then keeps the inputs in fields and applies the shared
' dialog style and help setup. On Load, ObjectToGUI copies the setting's Target into the two radio
' buttons. OK copies the radio choice back into that same setting object and closes with
' DialogResult.OK. Cancel, or Alt+F4 routed through it, closes with Cancel and leaves Target as it
' was.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.DataObject

Namespace GUI.Setting.Authentication.User
Public Class FCounterClear

#Region "Form Member"

    Private myParameterInfo As CParameterInfo
    Private myDeviceInfo As CDevice
    Private myMessageBox As CMessageBox
    ''' <summary>
    ''' Setting edited by this dialog: Target is read when the form loads and written only when OK
    ''' is clicked.
    ''' </summary>
    Private myResultCounterLimitSetting As CResultCounterLimitSetting

#End Region

#Region "Constructor"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="_ParameterInfo">パラメータ情報</param>
    ''' <param name="_DeviceInfo">機器情報</param>
    ''' <param name="_ResultCounterLimitSetting">ユーザのカウンタのクリア設定</param>
    Public Sub New(ByVal _ParameterInfo As CParameterInfo, _
                   ByVal _DeviceInfo As CDevice, _
                   ByVal _ResultCounterLimitSetting As CResultCounterLimitSetting)
        ' Must run before myInit, because myInit passes btnOK, btnCancel, ttpCounterClear and
        ' HelpProvider1 to SetFormStyle, and the designer creates those controls here.
        Me.InitializeComponent()
        myInit(_ParameterInfo, _DeviceInfo, _ResultCounterLimitSetting)
    End Sub

#End Region

#Region "Initialize"

    ''' <summary>
    ''' 初期化
    ''' </summary>
    ''' <param name="_ParameterInfo">パラメータ情報</param>
    ''' <param name="_DeviceInfo">登録元デバイス情報</param>
    ''' <param name="_ResultCounterLimitSetting">設定結果</param>
    Private Sub myInit(ByVal _ParameterInfo As CParameterInfo, _
                       ByVal _DeviceInfo As CDevice, _
                       ByVal _ResultCounterLimitSetting As CResultCounterLimitSetting)
        '------------------------------------------------------------
        ' 初期化
        '------------------------------------------------------------
        myParameterInfo = _ParameterInfo
        myDeviceInfo = _DeviceInfo
        myResultCounterLimitSetting = _ResultCounterLimitSetting

        '------------------------------------------------------------
        ' メッセージボックス初期化
        '------------------------------------------------------------
        Me.myMessageBox = New CMessageBox(myParameterInfo.MessageBoxTitle)

        '------------------------------------------------------------
        ' Dialog共通設定
        '------------------------------------------------------------
        CFormUtility.SetFormStyle(Me, CFormUtility.FormSizeType.Size_400_240, _
                                  Me.btnOK, Me.btnCancel, Nothing, Me.ttpCounterClear, Me.HelpProvider1, myParameterInfo.HelpFolderPath, True, False, True)
    End Sub

#End Region

#Region "Object To GUI"

    ''' <summary>
    ''' Object -> GUI変換
    ''' </summary>
    Private Sub ObjectToGUI()

        With Me.myResultCounterLimitSetting

            ' With zero selected items the selected-items choice is greyed out, so all-items is
            ' the only option the user can pick.
            If Me.myResultCounterLimitSetting.SelectedItemCount = 0 Then
                Me.rdoSelectClear_Acs.Enabled = False
            End If

            ' Each known Target value checks one radio button. Any other value leaves both buttons
            ' as the designer set them.
            Select Case .Target
                Case CResultCounterLimitSetting.TargetType.SelectedItem
                    Me.rdoSelectClear_Acs.Checked = True
                Case CResultCounterLimitSetting.TargetType.AllItem
                    Me.rdoAllClear_Acs.Checked = True
            End Select

        End With

    End Sub

#End Region

#Region "GUI = > Object 変換"

    ''' <summary>
    ''' GUI -> Object変換
    ''' </summary>
    Private Sub GUIToObject()

        With Me.myResultCounterLimitSetting

            ' If neither button is checked, Target keeps whatever value it had before the dialog
            ' opened.
            If Me.rdoSelectClear_Acs.Checked Then
                .Target = CResultCounterLimitSetting.TargetType.SelectedItem
            ElseIf Me.rdoAllClear_Acs.Checked Then
                .Target = CResultCounterLimitSetting.TargetType.AllItem
            End If

        End With

    End Sub

#End Region

#Region "OKボタン"

    ''' <summary>
    ''' OKボタンClick 
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        '------------------------------------------------------------
        ' フォームのデータをオブジェクトに設定
        '------------------------------------------------------------
        Me.GUIToObject()
        ' GUIToObject runs first, so Target is already updated when setting DialogResult closes
        ' the modal dialog and ShowDialog returns OK to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

#End Region

#Region "キャンセルボタン"

    ''' <summary>
    ''' キャンセルボタンClick
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' GUIToObject is skipped here, so a cancelled dialog leaves Target exactly as it was
        ' passed in.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

#End Region

#Region "Form Controls"

    ''' <summary>
    ''' ダイアログロード完了
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub FCounterClear_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '------------------------------------------------------------
        ' Object -> GUI 変換
        '------------------------------------------------------------
        ObjectToGUI()

    End Sub

    Private Sub FCounterClear_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Alt+F4 is sent through the Cancel button, so closing from the keyboard also returns
        ' Cancel and goes through the same handler.
        If e.Alt AndAlso e.KeyCode = Keys.F4 Then
            Me.btnCancel.PerformClick()
        End If
    End Sub

#End Region

#Region "Event"

    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked

        ' Shows help through HelpProvider1, which SetFormStyle set up in myInit using
        ' myParameterInfo.HelpFolderPath.
        Library.CFormUtility.DoShowHelp(Me, Me.HelpProvider1)

    End Sub

#End Region
End Class
End Namespace
