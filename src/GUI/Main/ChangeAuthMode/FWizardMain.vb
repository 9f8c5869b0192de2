' Runs a six-page wizard inside pnlClient_No, showing one panel at a time and choosing the route
' by the simple authentication mode. The Load handler fills the page titles, the button captions
' and the panel class names, then loadPanel builds page 0 by reflection through getPanel. The form
' and the current panel share one CWizardSetting: loadPanel hands it to each new panel, and
' gotoNext and gotoBack read it back from the displayed panel before moving, so changes made on a
' page carry forward. Panels drive the buttons through their Enable flags and
' OnButtonEnableChanged, and can move the wizard on by raising OnNextEvent.
Imports DRADEVIO.bt.psa.v2.DataObject.Device

Namespace GUI.Main.ChangeAuthMode
Public Class FWizardMain
    ''' <summary>現在、表示しているページ番号</summary>
    Private m_CurrentPageIndex As Integer
    ''' <summary>総ページ数</summary>
    Private Const TOTAL_PAGE_COUNT As Integer = 6


    ''' <summary>ウィザード設定クラス</summary>
    Private m_WizardSetting As CWizardSetting

    ''' <summary>進捗状況を表示するラベル</summary>
    Private sProcessLabel As String = "{0} / {1}"

    ''' <summary>各ページのタイトル</summary>
    Private sTopComment As String()

    ''' <summary>戻るボタンのラベル</summary>
    Private sCaptionBack As String

    ''' <summary>次へボタンのラベル</summary>
    Private sCaptionNext As String

    ''' <summary>キャンセルボタンのラベル</summary>
    Private sCaptionCancel As String

    ''' <summary>パネル名リスト</summary>
    Private m_PanelNameList As String()

    ''' <summary>現在の表示パネル</summary>
    Private m_CurrentPanel As IWizardPanel

    Public Sub New(ByVal _HelpFolderPath As String)
        InitializeComponent()
        'ヘルプフォルダパスを設定
        Me.myInit(_HelpFolderPath)
    End Sub

    ''' <summary>ウィザード設定クラスを設定します</summary>
    Public Property WizardSetting() As CWizardSetting
        Get
            Return m_WizardSetting
        End Get
        Set(ByVal value As CWizardSetting)
            m_WizardSetting = value
        End Set
    End Property

    Private Sub myInit(ByVal _HelpFolderPath As String)
        'フォーム設定（デフォルト値）の設定
        Library.CFormUtility.SetFormStyle(Me, Library.CFormUtility.FormSizeType.Size_600_440, Me.btnNext_Acs, Me.btnCancel, Me.btnBack_Acs, Me.ttpWizardBase, Me.hlpWizardBase, _HelpFolderPath, True, False, True)
        ' With ControlBox off, the title bar has no close button.
        Me.ControlBox = False
    End Sub

    Private Sub FSuperRestoreWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each index here matches the page index and the same index in m_PanelNameList.
        ReDim sTopComment(6 - 1)
        sTopComment(0) = Library.CResource.GetResource("GUI.Main.ChangeAuthMode.Title_WizardStart", "", "")
        sTopComment(1) = Library.CResource.GetResource("GUI.Main.ChangeAuthMode.Title_SelectNewMode", "", "")
        sTopComment(2) = Library.CResource.GetResource("GUI.Main.ChangeAuthMode.Title_SettingValue", "", "")
        sTopComment(3) = Library.CResource.GetResource("GUI.Main.ChangeAuthMode.Title_WriteStart", "", "")
        sTopComment(4) = Library.CResource.GetResource("GUI.Main.ChangeAuthMode.Title_Writting", "", "")
        sTopComment(5) = Library.CResource.GetResource("GUI.Main.ChangeAuthMode.Title_WizardComplete", "", "")

        ''ボタン用文言を設定
        sCaptionBack = Library.CResource.GetResource("GUI.Main.ChangeAuthMode.btnBack_AcsD", "", "")
        sCaptionNext = Library.CResource.GetResource("GUI.Main.ChangeAuthMode.btnNext_AcsD", "", "")
        sCaptionCancel = Library.CResource.GetResource("GUI.Main.ChangeAuthMode.btnCancel_AcsD", "", "")

        ' Each name must be a class in this form's namespace that implements IWizardPanel, because
        ' getPanel resolves it by reflection; the array order is the page order.
        ReDim m_PanelNameList(5)
        m_PanelNameList(0) = "ChangeAuthModeStartPanel"
        m_PanelNameList(1) = "ChangeAuthModeSelectModePanel"
        m_PanelNameList(2) = "ChangeAuthModeUserAssignPanel"
        m_PanelNameList(3) = "ChangeAuthModeWriteStartPanel"
        m_PanelNameList(4) = "ChangeAuthModeWriteProgressPanel"
        m_PanelNameList(5) = "ChangeAuthModeWriteCompletePanel"

        'パネルを表示
        Me.m_CurrentPageIndex = 0
        Me.loadPanel(Me.m_CurrentPageIndex)
    End Sub

    ''' <summary>
    ''' Builds a fresh panel for the page, applies its captions and button states, and swaps it in
    ''' as the only child of pnlClient_No, disposing the previous panel.
    ''' </summary>
    Private Sub loadPanel(ByVal index As Integer)
        '進捗状況を表示
        Me.lblProcess_No.Text = String.Format(Me.sProcessLabel, index + 1, TOTAL_PAGE_COUNT)
        'タイトルを表示
        Me.lblTitle_No.Text = Me.sTopComment(index).Replace("\n", vbCrLf)

        Dim panel As IWizardPanel
        panel = Me.getPanel(index)
        ' The new panel gets the form's current setting object, so it sees what earlier pages
        ' changed.
        panel.WizardSetting = Me.m_WizardSetting

        'キャプションの取得
        If panel.CaptionNext.Equals("") Then
            Me.btnNext_Acs.Text = Me.sCaptionNext
        Else
            Me.btnNext_Acs.Text = panel.CaptionNext
        End If

        'キャプションの取得
        If panel.CaptionCancel.Equals("") Then
            Me.btnCancel.Text = Me.sCaptionCancel
        Else
            Me.btnCancel.Text = panel.CaptionCancel
        End If

        'ボタンの状態を設定
        Me.btnNext_Acs.Enabled = panel.EnableNext
        Me.btnBack_Acs.Enabled = panel.EnableBack
        Me.btnCancel.Enabled = panel.EnableCancel

        'イベントを登録
        AddHandler panel.OnNextEvent, AddressOf Me.panel_onNext
        AddHandler panel.OnButtonEnableChanged, AddressOf Me.panel_OnButtonEnableChanged

        ' The old panel is still Controls(0) here because the new one is added only afterwards;
        ' its handlers are removed before disposal so it no longer calls back into the form.
        If Me.pnlClient_No.Controls.Count > 0 Then
            Dim p As IWizardPanel = CType(Me.pnlClient_No.Controls(0), IWizardPanel)

            'イベントを削除
            RemoveHandler p.OnNextEvent, AddressOf Me.panel_onNext
            RemoveHandler p.OnButtonEnableChanged, AddressOf Me.panel_OnButtonEnableChanged

            '既存のパネルを削除
            Dim oldControl As Control = Me.pnlClient_No.Controls(0)
            Me.pnlClient_No.Controls.RemoveAt(0)
            oldControl.Dispose()
        End If

        Me.pnlClient_No.Controls.Add(panel)
        Me.m_CurrentPanel = panel

        'ボタンへフォーカスを設定
        btnNext_Acs.Focus()

    End Sub

    Private Sub panel_onNext()
        Me.gotoNext()
    End Sub

    ''' <summary>
    ''' Re-reads all three Enable flags from the shown panel whenever it signals a change.
    ''' </summary>
    Private Sub panel_OnButtonEnableChanged()
        Me.btnNext_Acs.Enabled = Me.m_CurrentPanel.EnableNext
        Me.btnBack_Acs.Enabled = Me.m_CurrentPanel.EnableBack
        Me.btnCancel.Enabled = Me.m_CurrentPanel.EnableCancel
    End Sub

    ''' <summary>
    ''' 指定されたインデックスのパネルを新規に生成します
    ''' </summary>
    ''' <param name="index">生成する</param>
    ''' <returns>生成したパネル</returns>
    Private Function getPanel(ByVal index As Integer) As IWizardPanel
        Dim panel As IWizardPanel
        Dim ns As String
        Dim className As String
        Dim typeHoge As Type

        ' Joins this form's namespace and the listed name, e.g. a name ending in
        ' ".ChangeAuthMode.ChangeAuthModeStartPanel"; Type.GetType with a name that is not
        ' assembly-qualified searches the calling assembly and mscorlib, and yields Nothing if no
        ' type matches.
        ns = Me.GetType().Namespace & "."
        className = ns & Me.m_PanelNameList(index)
        typeHoge = Type.GetType(className)
        If Not typeHoge Is Nothing Then
            ' A new instance is made on every visit, so a page reached again with Back starts from
            ' the shared setting rather than its earlier control state.
            panel = CType(Activator.CreateInstance(typeHoge), IWizardPanel)
            Return panel
        Else
            Return Nothing
        End If
    End Function

    Private Sub btnNext_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext_Acs.Click
        ' The panel handles Next first and gets the title to use for its message boxes; the wizard
        ' moves on only on a True result.
        If Me.m_CurrentPanel.DoNext(Me.m_WizardSetting.MessageBoxTitle) = True Then
            Me.gotoNext()
        End If
    End Sub

    Private Sub gotoNext()
        ' Takes the setting back from the displayed panel, which may have changed or replaced it.
        Dim uc As IWizardPanel = CType(pnlClient_No.Controls(0), IWizardPanel)
        Me.m_WizardSetting = uc.WizardSetting

        '完了の場合、OKを返す
        If Me.m_CurrentPageIndex = 5 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Return
        End If

        '次の表示場所を設定
        Me.m_CurrentPageIndex += 1
        ' Trace: from page 1 the index becomes 2; if the mode is not Both it jumps to 3, skipping
        ' the user assignment page.
        If Me.m_CurrentPageIndex = 2 Then
            If Me.m_WizardSetting.Device.DeviceData.Authentication.AuthSetting.SimpleAuthenticateMode <> UserAuth.CAuthSetting.EAuthModeSimple.Both Then
                Me.m_CurrentPageIndex = 3
            End If
        End If

        '次のページを表示
        Me.loadPanel(Me.m_CurrentPageIndex)
    End Sub

    Private Sub gotoBack()
        '次の表示場所を設定
        Dim uc As IWizardPanel = CType(pnlClient_No.Controls(0), IWizardPanel)
        Me.m_WizardSetting = uc.WizardSetting

        ' Back on the first page only refreshes the setting and stays put.
        If Me.m_CurrentPageIndex = 0 Then
            Return
        End If
        Me.m_CurrentPageIndex -= 1
        ' Mirror of gotoNext: from page 3, if the mode is not Both, index 2 is skipped and page 1
        ' is shown.
        If Me.m_CurrentPageIndex = 2 Then
            If Me.m_WizardSetting.Device.DeviceData.Authentication.AuthSetting.SimpleAuthenticateMode <> UserAuth.CAuthSetting.EAuthModeSimple.Both Then
                Me.m_CurrentPageIndex = 1
            End If
        End If

        '次のページを表示
        Me.loadPanel(Me.m_CurrentPageIndex)
    End Sub

    Private Sub btnBack_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack_Acs.Click
        Me.gotoBack()
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        'ヘルプ表示
        Library.CFormUtility.DoShowHelp(Me, Me.hlpWizardBase)
    End Sub

    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim bAltOn As Boolean = e.Alt
        Dim bF4On As Boolean = (e.KeyCode = Keys.F4)
        ' Only the Alt+F4 combination is marked handled; every other key passes through.
        If bAltOn = True AndAlso bF4On = True Then
            'ALT+F4が押されている場合
            e.Handled = True                            'イベントキャンセル
        End If
    End Sub
End Class
End Namespace
