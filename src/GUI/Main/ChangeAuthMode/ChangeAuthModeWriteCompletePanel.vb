' Shows the last page of the authentication-mode change wizard. When the panel loads, it reads the
' shared wizard settings filled in by the write step. On success it shows a success message with
' the mode before and after; on failure it shows a failure message and hides the result panel.
' WizardSetting must be assigned before the form's Load event, because the load handler reads it
' without a check. Only the forward button is offered, captioned from the completion resource, and
' DoNext always accepts, so the wizard can finish here.
Imports System.IO
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Library.GUI.ListViewLibrary

Namespace GUI.Main.ChangeAuthMode

    ''' <summary>
    ''' ChangeAuthModeWriteCompletePanel の概要の説明です
    ''' 機能：ChangeAuthModeWriteCompletePanel画面表示クラス
    ''' </summary>
    Public Class ChangeAuthModeWriteCompletePanel
        Implements IWizardPanel

        Public Sub New()
            MyBase.New()
            'この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()
            ' Applies the shared control styling and tooltip. It must follow InitializeComponent,
            ' because the designer controls have to exist first.
            InitControl()
        End Sub

        'ボタン文字列
        Public ReadOnly Property CaptionCancel() As String Implements IWizardPanel.CaptionCancel
            Get
                Return ""
            End Get
        End Property
        Public ReadOnly Property CaptionNext() As String Implements IWizardPanel.CaptionNext
            Get
                Return CResource.GetResource("btnComplete_AcsD", "", "")
            End Get
        End Property
        '戻る ボタン  使用可否  (使用不可とする場合 False を設定)
        Public ReadOnly Property EnableBack() As Boolean Implements IWizardPanel.EnableBack
            Get
                ' Back and Cancel are both disabled and Cancel has an empty caption, so the result
                ' page can only be left forwards.
                Return False
            End Get
        End Property
        'キャンセル ボタン  使用可否  (使用不可とする場合 False を設定)
        Public ReadOnly Property EnableCancel() As Boolean Implements IWizardPanel.EnableCancel
            Get
                Return False
            End Get
        End Property
        '進む ボタン  使用可否  (使用不可とする場合 False を設定)
        Public ReadOnly Property EnableNext() As Boolean Implements IWizardPanel.EnableNext
            Get
                Return True
            End Get
        End Property
        '進む ボタン押下イベント (完了時に発行してください)
        Public Event OnNextEvent As IWizardPanel.OnNextEventEventHandler Implements IWizardPanel.OnNextEvent
        Private Sub InitControl()
            '共通コントロール属性設定
            CFormUtility.SetControlStyle(Me, Me.ToolTip1)
        End Sub
#Region " メンバー変数 "
        ''' -----------------------------------------------------------------------
        ''' <summary>
        '''     WizardSetting の Property 実装</summary>
        ''' -----------------------------------------------------------------------
        Public Property WizardSetting() As CWizardSetting Implements IWizardPanel.WizardSetting
            Get
                Return m_WizardSetting
            End Get
            Set(ByVal Value As CWizardSetting)
                m_WizardSetting = Value
            End Set
        End Property
        Private m_WizardSetting As CWizardSetting
        Public Event OnButtonEnableChanged As IWizardPanel.OnButtonEnableChangedEventHandler Implements IWizardPanel.OnButtonEnableChanged
        Private m_ListViewControl As CListViewControl
#End Region

        ''' -----------------------------------------------------------------------
        ''' <summary>
        '''     初期化処理</summary>
        ''' -----------------------------------------------------------------------
        Private Sub myInit()

            ' EndWithSuccess and both authentication records are set by the progress panel's
            ' TaskEnd. The before value comes from DeviceDataB01 and the after value from
            ' DeviceData, which that step fills from the sequence's B02 data.
            If m_WizardSetting.EndWithSuccess Then
                Me.pnlResult.Visible = True
                Me.lblResult_No.Text = CWizardResource.SuccessMessage
                '認証モード取得
                Me.txtAuthModeBefore.Text = CWizardResource.GetAuthModeDisplayExpression(m_WizardSetting.Device.DeviceDataB01.Authentication.AuthSetting)
                Me.txtAuthModeAfter.Text = CWizardResource.GetAuthModeDisplayExpression(m_WizardSetting.Device.DeviceData.Authentication.AuthSetting)
            Else
                Me.lblResult_No.Text = CWizardResource.FailsMessage
                Me.pnlResult.Visible = False
            End If

            ' The log button is shown only when the device is not managed through a local file.
            Me.btnLog_Acs.Visible = Not m_WizardSetting.ManagementInfo.IsLocalFileManagement

        End Sub

        Private Function isTargetTemplate(ByVal _AuthSettingTemplate As Template.CAuthSettingTemplate) As Boolean

        End Function

        ''' <summary>
        ''' フォームロード
        ''' </summary>
        Private Sub ChangeAuthModeSelectModePanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            'IFの処理

            Call Me.myInit()

        End Sub

        ''' <summary>
        ''' ログボタンクリック時
        ''' </summary>
        Private Sub btnLog_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLog_Acs.Click
            Dim tmplogFilename As String
            tmplogFilename = m_WizardSetting.LogFilename

            ' The path is the log file name reported by the write sequence. If the file exists, it
            ' is opened with the program the shell associates with its type; otherwise an error
            ' message, looked up by resource key, is shown with a single OK button.
            If System.IO.File.Exists(tmplogFilename) Then
                System.Diagnostics.Process.Start(tmplogFilename)
            Else
                Dim objMessageBox As CMessageBox = New CMessageBox("")
                objMessageBox.ShowConfirmMsg("Error_MissingLogFile", MessageBoxButtons.OK, "")
            End If

        End Sub

        ''' -----------------------------------------------------------------------
        ''' <summary>
        '''     [NextButton] Click 実装</summary>
        ''' -----------------------------------------------------------------------
        Public Function DoNext(ByVal strMessageBoxTitle As String) As Boolean Implements IWizardPanel.DoNext

            ' Nothing remains to validate on the result page, so moving on is always allowed.
            Return True

        End Function

    End Class
End Namespace
