Option Strict On
Option Explicit On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main.SuperRestore.CSuperRestoreSetting

Namespace GUI.Main.SuperRestore
    Public Class FSuperRestoreWizard
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' This index is zero-based and stays from 0 to TOTAL_PAGE_COUNT - 1.
        ''' </summary>
        Private m_CurrentPageIndex As Integer   ' For indicating the current page index of the sheet.
        ''' <summary>
        ''' If this count changes, sTopComment and m_PanelNameList need matching entries.
        ''' </summary>
        Private Const TOTAL_PAGE_COUNT As Integer = 4 ' For indicating the total pages count of the sheet.
        Private m_SuperRestoreSetting As New CSuperRestoreSetting
        ''' <summary>
        ''' For example, index 1 is shown as "2 / 4".
        ''' </summary>
        Private sProcessLabel As String = "{0} / {1}" ' For indicating the page process.
        Private sTopComment() As String    ' For storing the top comment of the sheet.
        Private sCaptionBack As String      ' For storing the caption of the Back button.
        Private sCaptionNext As String      ' For storing the caption of the Next button.
        Private sCaptionCancel As String    ' For storing the caption of the Cancel button.
        Private m_PanelNameList() As String  ' Indicating panel classes' name list.

#Region " Sub New() "
        Public Sub New(ByVal _HelpFolderPath As String)
            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call
            myInit(_HelpFolderPath)
        End Sub
#End Region

#Region " Properties "
        ''' <summary>
        ''' Property responsible for getting and setting the value of super restore setting.
        ''' </summary>
        Public Property SuperRestoreSetting() As CSuperRestoreSetting
            Get
                ' This can be read after the dialog closes to learn what the user chose.
                Return m_SuperRestoreSetting
            End Get

            Set(ByVal value As CSuperRestoreSetting)
                ' The page loaded next receives this object.
                m_SuperRestoreSetting = value
            End Set
        End Property
#End Region

#Region " Private function "

        ''' <summary>
        ''' This method is used to initialize parameter for the form.
        ''' </summary>
        Private Sub myInit(ByVal _HelpFolderPath As String)

            '// Acsレイアウト対応
            Library.CFormUtility.SetFormStyle(Me, Library.CFormUtility.FormSizeType.Size_600_440, Me.btnNext_Acs, Me.btnCancel, Me.btnBack_Acs, Me.ttpWizardBase, Me.hlpWizardBase, _HelpFolderPath, True, False, True)
            ' Set after SetFormStyle so this value overrides any ControlBox value it applies,
            ' which hides the title-bar close box.
            Me.ControlBox = False
        End Sub

        ''' <summary>
        ''' Method handling Load event of the parent form.
        ''' </summary>
        Private Sub FSuperRestoreWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' For storing the top comment of the sheet.
            ReDim sTopComment(TOTAL_PAGE_COUNT - 1)
            sTopComment(0) = Library.CResource.GetResource("GUI.Main.SuperRestore.Title_ErrorPosition", "", "")
            sTopComment(1) = Library.CResource.GetResource("GUI.Main.SuperRestore.Title_Restore", "", "")
            sTopComment(2) = Library.CResource.GetResource("GUI.Main.SuperRestore.Title_Restoring", "", "")
            sTopComment(3) = Library.CResource.GetResource("GUI.Main.SuperRestore.Title_WizardComplete", "", "")

            ' For storing the caption of the Back button.
            sCaptionBack = Library.CResource.GetResource("GUI.Main.SuperRestore.btnBack_AcsD", "", "")

            ' For storing the caption of the Next button.
            sCaptionNext = Library.CResource.GetResource("GUI.Main.SuperRestore.btnNext_AcsD", "", "")

            ' For storing the caption of the Cancel button.
            sCaptionCancel = Library.CResource.GetResource("GUI.Main.SuperRestore.btnCancel_AcsD", "", "")

            ' The array order is the page order, and each name must match the title at the same
            ' index in sTopComment.
            ReDim m_PanelNameList(TOTAL_PAGE_COUNT - 1)
            m_PanelNameList(0) = "SuperRestoreConfirmPanel"
            m_PanelNameList(1) = "SuperRestoreStartPanel"
            m_PanelNameList(2) = "SuperRestoreProgressPanel"
            m_PanelNameList(3) = "SuperRestoreCompletePanel"

            ' Load the first panel.
            m_CurrentPageIndex = 0
            loadPanel(m_CurrentPageIndex)

        End Sub

        ''' <summary>
        ''' This method is used to load the panel with corresponding index.
        ''' </summary>
        ''' <param name="index">The page index of the panel.</param>
        Private Sub loadPanel(ByVal index As Integer)

            ' Set the page process.
            lblProcess_No.Text = String.Format(sProcessLabel, index + 1, TOTAL_PAGE_COUNT)

            ' Set the top comment.
            lblTitle_No.Text = sTopComment(index).Replace("\n", vbNewLine)

            ' Create and add new panel to the client area of the Form
            Dim panel As IWizardPanel = getPanel(index)

            ' Set the super restore configurations to the Panel.
            panel.SuperRestoreSetting = m_SuperRestoreSetting

            ' Set the buttons's caption and enable status.
            If panel.CaptionNext.Equals("") Then
                ' An empty caption from the page means the default resource caption is used.
                btnNext_Acs.Text = sCaptionNext
            Else
                btnNext_Acs.Text = panel.CaptionNext
            End If
            ' An empty caption from the page means the default resource caption is used.
            If panel.CaptionCancel.Equals("") Then
                btnCancel.Text = sCaptionCancel
            Else
                btnCancel.Text = panel.CaptionCancel
            End If
            ' Each page decides which buttons are usable while it is shown.
            btnNext_Acs.Enabled = panel.EnableNext
            btnBack_Acs.Enabled = panel.EnableBack
            btnCancel.Enabled = panel.EnableCancel

            ' Add event handler for the newly loaded panel
            AddHandler panel.OnNextEvent, AddressOf panel_onNext

            ' Remove the handler for the previous panel
            If pnlClient_No.Controls.Count > 0 Then
                ' Only one page is ever hosted, so the outgoing page is always Controls(0). It is
                ' removed after the new page is wired, and its handler is detached so it can no
                ' longer advance the wizard.
                Dim oldPanel As IWizardPanel = CType(pnlClient_No.Controls(0), IWizardPanel)
                RemoveHandler oldPanel.OnNextEvent, AddressOf panel_onNext
                pnlClient_No.Controls.RemoveAt(0)
                CType(oldPanel, System.Windows.Forms.Control).Dispose()
            End If

            ' Add the panel to Sheet's client area.
            pnlClient_No.Controls.Add(CType(panel, System.Windows.Forms.Control))
            ' Focus is put back on Next after the page swap, because the focused control may have
            ' been removed.
            btnNext_Acs.Focus()
        End Sub

        ''' <summary>
        ''' Event handler for OnNextEvent of IWizardPanel.
        ''' </summary>
        Private Sub panel_onNext()
            ' A page can advance the wizard itself through the same path as the Next button.
            gotoNext()
        End Sub

        ''' <summary>
        ''' Get an IWizardPanel object to display at the given index.
        ''' </summary>
        ''' <param name="index">The page index of the panel.</param>
        Private Function getPanel(ByVal index As Integer) As IWizardPanel
            ' Use reflection to instantiate the IWizardPanel
            Dim prefix As String = Me.GetType.Namespace & "."
            ' Type.GetType with a name that is not assembly-qualified searches only the calling
            ' assembly and mscorlib, so each page class must live in this assembly under the
            ' form's namespace.
            Dim t As Type = Type.GetType(prefix & m_PanelNameList(index))
            If Not (t Is Nothing) Then
                ' Each page class needs a public parameterless constructor for
                ' Activator.CreateInstance.
                Return CType(System.Activator.CreateInstance(t), IWizardPanel)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Process when clicking the next page button on wizard.
        ''' </summary>
        Private Sub btnNext_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext_Acs.Click
            gotoNext()
        End Sub

        ''' <summary>
        ''' Go to the next page.
        ''' </summary>
        Private Sub gotoNext()
            ' Obtain the super restore setting.
            Dim panel As IWizardPanel = CType(pnlClient_No.Controls(0), IWizardPanel)
            ' Take the setting back from the page before deciding anything, because the page may
            ' have replaced or changed it.
            m_SuperRestoreSetting = panel.SuperRestoreSetting

            ' If user select "Won't restore", we will close wizard.
            If (m_SuperRestoreSetting.RestoreProcess = CSuperRestoreSetting.ERestoreProcess.WontRestore) Then
                ' Setting DialogResult closes the modal dialog at once, and no later page is
                ' loaded.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK ' This is same as click Cancel button.
                Exit Sub
            End If

            ' Index 3 is the last page, so Next there ends the wizard instead of loading a page.
            If m_CurrentPageIndex = TOTAL_PAGE_COUNT - 1 Then     ' in case of last page: the button is Finished
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Else
                ' Process
                m_CurrentPageIndex += 1
                loadPanel(m_CurrentPageIndex)
            End If
        End Sub

        ''' <summary>
        ''' Process when clicking the previous page button of wizard.
        ''' </summary>
        Private Sub btnBack_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack_Acs.Click
            ' Obtain the super restore setting.
            Dim panel As IWizardPanel = CType(pnlClient_No.Controls(0), IWizardPanel)
            ' The page's setting is kept even on the first page, where Back then does nothing
            ' more.
            m_SuperRestoreSetting = panel.SuperRestoreSetting

            ' This stops the index from going below 0, which would fall outside sTopComment and
            ' m_PanelNameList.
            If m_CurrentPageIndex = 0 Then
                Exit Sub
            End If

            ' Go to the previous page.
            m_CurrentPageIndex -= 1
            loadPanel(m_CurrentPageIndex)
        End Sub

        ''' <summary>
        ''' Clicking on the help link should open the associated help context.
        ''' </summary>
        Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
            Library.CFormUtility.DoShowHelp(Me, Me.hlpWizardBase)
        End Sub

        ''' <summary>
        ''' Disable ALT+F4 to close the wizard.
        ''' </summary>
        ''' <remarks>
        ''' KeyDownハンドラ
        ''' </remarks>
        Private Sub Form_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
            ' Alt+F4 is swallowed so the wizard is not closed part-way through a page.
            If e.Alt AndAlso e.KeyCode = Keys.F4 Then
                e.Handled = True
            End If
        End Sub

#End Region

    End Class
End Namespace
