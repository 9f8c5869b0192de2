' Runs a five-step wizard for changing a counter area, showing one page panel at a time inside
' pnlClient_No. Each page's panel is created by reflection from a type name in this form's
' namespace. It is given the shared CWizardSetting, and its captions and enabled flags are copied
' onto the form's Next, Back and Cancel buttons. Moving forward or back first reads the setting
' back from the current panel, then swaps in the panel for the new index and disposes the old one.
' Panels can advance the wizard or refresh button states through events, and finishing the last
' page sets DialogResult to OK.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.Main.ChangeCounterArea
Public Class FWizardMain
    Private m_CurrentPageIndex As Integer
    ''' <summary>
    ''' Sizes the comment and panel-name arrays and bounds the page index, so valid indexes run from
    ''' 0 to 4.
    ''' </summary>
    Private Const TOTAL_PAGE_COUNT As Integer = 5
    ''' <summary>
    ''' Handed to each new panel and read back before every move, so input entered on one page
    ''' carries to the next; the WizardSetting property exposes it.
    ''' </summary>
    Private m_WizardSetting As New CWizardSetting()
    ''' <summary>
    ''' Page counter format: index 2 is shown as "3 / 5".
    ''' </summary>
    Private sProcessLabel As String = "{0} / {1}"

    Private sTopComment() As String 'ステップごとのコメント
    Private sCaptionBack As String 'Backボタン名称
    Private sCaptionNext As String 'Nextボタン名称
    Private sCaptionCancel As String 'Cancelボタン名称
    ''' <summary>
    ''' Short type names of the page panels that getPanel resolves; the order must match
    ''' sTopComment, because both arrays are read with the same index.
    ''' </summary>
    Private m_PanelNameList() As String


    ''' <summary>
    ''' Kept so panel_OnButtonEnableChanged reads the panel currently on screen rather than a
    ''' discarded one.
    ''' </summary>
    Private m_CurrentPanel As IWizardPanel

    Public Sub New(ByVal _HelpFolderPath As String)
        MyBase.New()

        InitializeComponent()

        myInit(_HelpFolderPath)
    End Sub

    Public Property WizardSetting() As CWizardSetting
        Get
            Return m_WizardSetting
        End Get
        Set(ByVal Value As CWizardSetting)
            m_WizardSetting = Value
        End Set
    End Property

    ''' <summary>
    ''' Hands the three buttons, the tooltip, the help provider and the help folder to CFormUtility
    ''' for a fixed 600x440 layout; hiding the control box works with Form_KeyDown, which swallows
    ''' Alt+F4.
    ''' </summary>
    Private Sub myInit(ByVal _HelpFolderPath As String)
        'フォームサイズ設定
        CFormUtility.SetFormStyle(Me, CFormUtility.FormSizeType.Size_600_440, _
                                  btnNext_Acs, btnCancel, btnBack_Acs, _
                                  ttpWizardBase, hlpWizardBase, _HelpFolderPath, True, False, True)
        'xボタンは消す
        Me.ControlBox = False
    End Sub


    ''' <summary>
    ''' The arrays are filled before loadPanel(0) runs, because loadPanel indexes both of them.
    ''' </summary>
    Private Sub FSuperRestoreWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReDim sTopComment(TOTAL_PAGE_COUNT - 1)
        sTopComment(0) = CResource.GetResource("GUI.Main.ChangeCounterArea.Title_WizardStart", "", "") 'ウィザード開始コメント
        sTopComment(1) = CResource.GetResource("GUI.Main.ChangeCounterArea.Title_ChengeCounterValue", "", "") 'カウンタ値変更コメント
        sTopComment(2) = CResource.GetResource("GUI.Main.ChangeCounterArea.Title_WriteStart", "", "") '書き込み開始コメント
        sTopComment(3) = CResource.GetResource("GUI.Main.ChangeCounterArea.Title_Writting", "", "") '書き込み中コメント
        sTopComment(4) = CResource.GetResource("GUI.Main.ChangeCounterArea.Title_WizardComplete", "", "") 'ウィザード完了コメント

        sCaptionBack = CResource.GetResource("GUI.Main.ChangeCounterArea.btnBack_AcsD", "", "")
        sCaptionNext = CResource.GetResource("GUI.Main.ChangeCounterArea.btnNext_AcsD", "", "")
        sCaptionCancel = CResource.GetResource("GUI.Main.ChangeCounterArea.btnCancel_AcsD", "", "")

        '各パネル名称定義
        ReDim m_PanelNameList(TOTAL_PAGE_COUNT - 1)
        m_PanelNameList(0) = "ChangeCounterAreaStartPanel"
        m_PanelNameList(1) = "ChangeCounterAreaEditPanel"
        m_PanelNameList(2) = "ChangeCounterAreaWriteStartPanel"
        m_PanelNameList(3) = "ChangeCounterAreaWriteProgressPanel"
        m_PanelNameList(4) = "ChangeCounterAreaCompletePanel"

        m_CurrentPageIndex = 0
        loadPanel(m_CurrentPageIndex)

    End Sub


    ''' <summary>
    ''' 各パネルを読み込む
    ''' </summary>
    ''' <param name="index"></param>
    ''' <remarks></remarks>
    Private Sub loadPanel(ByVal index As Integer)
        'ページ番号欄
        lblProcess_No.Text = String.Format(sProcessLabel, index + 1, TOTAL_PAGE_COUNT)
        'タイトル欄
        lblTitle_No.Text = sTopComment(index).Replace("\n", vbNewLine)

        'パネルインスタンス取得

        Dim _panel As IWizardPanel = getPanel(index)
        ' The shared setting is assigned before the panel's captions and flags are read.
        _panel.WizardSetting = m_WizardSetting
        'ボタンのテキスト変更
        If (_panel.CaptionNext.Equals("")) Then
            ' An empty caption from the panel means the resource default is used; for example,
            ' CaptionNext "" shows sCaptionNext.
            btnNext_Acs.Text = sCaptionNext
        Else
            btnNext_Acs.Text = _panel.CaptionNext
        End If
        If (_panel.CaptionCancel.Equals("")) Then
            btnCancel.Text = sCaptionCancel
        Else
            btnCancel.Text = _panel.CaptionCancel
        End If


        'ボタン状態設定
        btnNext_Acs.Enabled = _panel.EnableNext
        btnBack_Acs.Enabled = _panel.EnableBack
        btnCancel.Enabled = _panel.EnableCancel

        'イベントハンドラー

        AddHandler _panel.OnNextEvent, AddressOf panel_onNext
        ' Handlers go on the new panel before the old one is removed; the client area holds one
        ' page, so the old panel is always Controls(0).
        AddHandler _panel.OnButtonEnableChanged, AddressOf panel_OnButtonEnableChanged

        'パネル表示
        If pnlClient_No.Controls.Count > 0 Then
            Dim p As IWizardPanel = CType(pnlClient_No.Controls(0), IWizardPanel)
            ' Detaching before Dispose stops the discarded panel from still calling gotoNext or
            ' changing the buttons.
            RemoveHandler p.OnNextEvent, AddressOf panel_onNext
            RemoveHandler p.OnButtonEnableChanged, AddressOf panel_OnButtonEnableChanged
            Dim oldPanel As Control = pnlClient_No.Controls(0)
            pnlClient_No.Controls.RemoveAt(0)
            oldPanel.Dispose()
        End If

        pnlClient_No.Controls.Add(CType(_panel, Control))
        m_CurrentPanel = _panel

        '「次へ」にフォーカス
        btnNext_Acs.Focus()

    End Sub

    Private Sub panel_onNext()
        gotoNext()
    End Sub

    Private Sub panel_OnButtonEnableChanged()
        ' Lets a panel change button states while it stays on screen, without a page change.
        btnNext_Acs.Enabled = m_CurrentPanel.EnableNext
        btnBack_Acs.Enabled = m_CurrentPanel.EnableBack
        btnCancel.Enabled = m_CurrentPanel.EnableCancel

    End Sub

    ''' <summary>
    ''' 各パネルを返す
    ''' </summary>
    ''' <param name="index"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getPanel(ByVal index As Integer) As IWizardPanel
        ' For index 1 this builds this form's namespace plus ".ChangeCounterAreaEditPanel";
        ' Type.GetType without an assembly name searches only the calling assembly and mscorlib,
        ' and returns Nothing for an unknown name.
        Dim sPanelNameST As String = Me.GetType.Namespace & "."
        Dim t1 As Type
        Dim sPanelName As String = sPanelNameST & m_PanelNameList(index)
        t1 = Type.GetType(sPanelName)
        If Not t1 Is Nothing Then
            ' Activator.CreateInstance needs a public parameterless constructor on each panel
            ' type.
            Return CType(System.Activator.CreateInstance(t1), IWizardPanel)
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' 「次へ」ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnNext_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext_Acs.Click
        gotoNext()
    End Sub

    ''' <summary>
    ''' 次ページに遷移する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub gotoNext()
        'wizardSetting更新
        Dim p As IWizardPanel = CType(pnlClient_No.Controls(0), IWizardPanel)
        ' Reads the panel's setting first, so edits made on this page reach the next page or the
        ' caller.
        m_WizardSetting = p.WizardSetting

        ' On index 4 no page is loaded; setting DialogResult closes a modal form with OK.
        If (m_CurrentPageIndex = TOTAL_PAGE_COUNT - 1) Then
            DialogResult = DialogResult.OK
            Return
        End If

        m_CurrentPageIndex += 1

        loadPanel(m_CurrentPageIndex)

    End Sub

    ''' <summary>
    ''' 「戻る」ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnBack_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack_Acs.Click
        'wizardSetting更新
        Dim p As IWizardPanel = CType(pnlClient_No.Controls(0), IWizardPanel)
        ' The setting is read back even on the first page, before the early return.
        m_WizardSetting = p.WizardSetting

        If (m_CurrentPageIndex = 0) Then
            Return
        End If

        m_CurrentPageIndex -= 1

        loadPanel(m_CurrentPageIndex)

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        CFormUtility.DoShowHelp(Me, hlpWizardBase)
    End Sub

    Private Sub Form_KeyDown(ByVal sender As Object, _
                             ByVal e As System.Windows.Forms.KeyEventArgs) _
                             Handles Me.KeyDown
        ' Marking Alt+F4 handled matches the hidden control box, so the keyboard does not close
        ' the wizard this way.
        If e.Alt AndAlso e.KeyCode = Keys.F4 Then
            e.Handled = True
        End If
    End Sub

End Class
End Namespace
