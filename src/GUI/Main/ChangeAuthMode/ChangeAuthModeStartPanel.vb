' Wizard page that only presents itself: it applies the shared control style at construction,
' disables Back, leaves Cancel and Next enabled and always lets the wizard continue. The wizard
' setting is stored and returned untouched, so nothing on this page changes the data the mode
' selection panel reads.
Namespace GUI.Main.ChangeAuthMode
Public Class ChangeAuthModeStartPanel
    Implements IWizardPanel

#Region "初期化・パラメータ処理 "
    Private m_WizardSetting As CWizardSetting

    Public Sub New()
        InitializeComponent()
        InitControl()
    End Sub


#End Region


#Region "パネル・プロパティの操作 "

    Public ReadOnly Property CaptionCancel() As String Implements IWizardPanel.CaptionCancel
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property CaptionNext() As String Implements IWizardPanel.CaptionNext
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property EnableBack() As Boolean Implements IWizardPanel.EnableBack
        Get
            ' Back stays disabled on this panel.
            Return False
        End Get
    End Property

    Public ReadOnly Property EnableCancel() As Boolean Implements IWizardPanel.EnableCancel
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property EnableNext() As Boolean Implements IWizardPanel.EnableNext
        Get
            Return True
        End Get
    End Property

    Public Event OnNextEvent() Implements IWizardPanel.OnNextEvent

    Public Property WizardSetting() As CWizardSetting Implements IWizardPanel.WizardSetting
        Get
            ' Returned exactly as given, with no update step, unlike the mode selection panel's
            ' getter.
            Return m_WizardSetting
        End Get
        Set(ByVal Value As CWizardSetting)
            m_WizardSetting = Value
        End Set
    End Property

    Public Event OnButtonEnableChanged() Implements IWizardPanel.OnButtonEnableChanged


#End Region

#Region "初期化"

    Private Sub InitControl()
        Library.CFormUtility.SetControlStyle(Me, Me.ToolTip1)
    End Sub

#End Region

#Region "次へ "

    ''' <summary>
    ''' 次へ可能かの確認
    ''' </summary>
    ''' <param name="strMessageBoxTitle"></param>
    ''' <returns>True:問題なし False:次へ不可</returns>
    ''' <remarks>
    '''     </remarks>
    Public Function DoNext(ByVal strMessageBoxTitle As String) As Boolean Implements IWizardPanel.DoNext
        ' There is no condition to check, so Next always proceeds from this panel.
        Return True
    End Function
#End Region

End Class

End Namespace
