' A wizard opening page with nothing to fill in. It keeps Back disabled and Cancel and Next
' enabled, and returns empty captions for the Cancel and Next buttons. It holds the shared wizard
' settings object that the host assigns, so later pages in the same wizard can use it. Its
' constructor applies the common button styling after the designer controls exist.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.Main.ChangeCounterArea
Public Class ChangeCounterAreaStartPanel
    Implements IWizardPanel

#Region "初期化処理"

    ''' <summary>
    ''' コントロールの初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitControl()
        ' ボタン色及びマウスオーバーアクションの設定
        CFormUtility.SetControlStyle(Me, ToolTip1)
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Call InitControl()

    End Sub

#End Region

#Region "IWizardPanel"

    ''' <summary>
    ''' An empty string is returned for both captions, so whatever the host does with an empty
    ''' caption applies to this page.
    ''' </summary>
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

    ''' <summary>
    ''' Back is always disabled, and Cancel and Next are always enabled, because the properties
    ''' return constants and nothing else changes them.
    ''' </summary>
    Public ReadOnly Property EnableBack() As Boolean Implements IWizardPanel.EnableBack
        Get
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

    Private m_WizardSetting As CWizardSetting
    ''' <summary>
    ''' The host must assign this before it uses the page; the page only stores the object and reads
    ''' nothing from it.
    ''' </summary>
    Public Property WizardSetting() As CWizardSetting Implements IWizardPanel.WizardSetting
        Get
            Return m_WizardSetting
        End Get
        Set(ByVal value As CWizardSetting)
            m_WizardSetting = value
        End Set
    End Property

    Public Event OnButtonEnableChanged() Implements IWizardPanel.OnButtonEnableChanged
#End Region

End Class
End Namespace
