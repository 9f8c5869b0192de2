' A wizard page that shows the authentication mode before and after the change and offers a
' write-start button as its Next action. On load it reads two auth settings from the shared
' CWizardSetting: the one under Device.DeviceDataB02 as the current mode and the one under
' Device.DeviceData as the new mode. It turns each into text through
' CWizardResource.GetAuthModeDisplayExpression. Its IWizardPanel members report fixed button
' states, with Back, Cancel and Next all enabled. DoNext always returns True. WizardSetting must
' be assigned before the control loads, since the load handler reads it.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.Template
Imports DRADEVIO.bt.psa.v2.Library.AppSetting
Imports DRADEVIO.bt.psa.v2.Library.Interface
Imports DRADEVIO.bt.psa.v2.Library.GUI.ListViewLibrary
Imports DRADEVIO.bt.psa.v2.Library.Logging.API

Namespace GUI.Main.ChangeAuthMode
    Public Class ChangeAuthModeWriteStartPanel
        Inherits System.Windows.Forms.UserControl
        Implements IWizardPanel

#Region " Windows フォーム デザイナで生成されたコード "


        Public Sub New()
            ' InitControl is called after InitializeComponent because it passes ToolTip1, which
            ' must already exist by then.
            MyBase.New()

            'この呼び出しは Windows フォーム デザイナで必要です。
            InitializeComponent()

            '初期化を InitializeComponent() 呼び出しの後で追加します。
            Me.InitControl()

        End Sub

#End Region

#Region "IWizardPanel"

        ''' <summary>
        ''' キャンセルボタンの表示文字列
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property CaptionCancel() As String Implements IWizardPanel.CaptionCancel
            Get
                ' The empty caption is returned as is; unlike CaptionNext, no resource lookup is
                ' made for the Cancel button.
                Return ""
            End Get
        End Property

        ''' <summary>
        ''' Next/Finishボタンの表示文字列
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property CaptionNext() As String Implements IWizardPanel.CaptionNext
            Get
                ' Looked up on every read, so the Next button text always comes from resource key
                ' btnWriteStart_AcsD.
                Return Library.CResource.GetResource("btnWriteStart_AcsD", "", "")
            End Get
        End Property

        ''' <summary>
        ''' Backボタンの有効/無効
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property EnableBack() As Boolean Implements IWizardPanel.EnableBack
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Cancelボタンの有効/無効
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property EnableCancel() As Boolean Implements IWizardPanel.EnableCancel
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Next/Finishボタンの有効/無効
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property EnableNext() As Boolean Implements IWizardPanel.EnableNext
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Nextボタンが押された際に発生するイベント
        ''' </summary>
        ''' <remarks></remarks>
        Public Event OnNextEvent As IWizardPanel.OnNextEventEventHandler Implements IWizardPanel.OnNextEvent

        Private m_WizardSetting As CWizardSetting
        ''' <summary>
        ''' その他の設定値
        ''' </summary>
        ''' <value></value>
        ''' <remarks></remarks>
        Public Property WizardSetting() As CWizardSetting Implements IWizardPanel.WizardSetting
            Get
                Return m_WizardSetting
            End Get
            Set(ByVal Value As CWizardSetting)
                m_WizardSetting = Value
            End Set
        End Property

        ''' <summary>
        ''' Next/Backボタンの有効・無効が変更された際に発生するイベント
        ''' </summary>
        ''' <remarks></remarks>
        Public Event OnButtonEnableChanged As IWizardPanel.OnButtonEnableChangedEventHandler Implements IWizardPanel.OnButtonEnableChanged

        ''' <summary>
        ''' コントロール描画（初期処理）
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub myInit()

            ' Both lines dereference the whole chain from WizardSetting down to AuthSetting, so a
            ' Nothing at any step throws during Load. For example, if DeviceDataB02 holds a
            ' user-auth setting and DeviceData a track-account one, the boxes show the texts for
            ' keys AuthModeSimple_UserAuth and AuthModeSimple_TrackAccount.
            Me.txtAuthModeBefore.Text = CWizardResource.GetAuthModeDisplayExpression(Me.m_WizardSetting.Device.DeviceDataB02.Authentication.AuthSetting)
            Me.txtAuthModeAfter.Text = CWizardResource.GetAuthModeDisplayExpression(Me.m_WizardSetting.Device.DeviceData.Authentication.AuthSetting)

        End Sub

        ''' <summary>
        ''' 有効なテンプレートかを判定する
        ''' </summary>
        ''' <param name="_AuthSettingTemplate"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function isTargetTemplate(ByVal _AuthSettingTemplate As CAuthSettingTemplate) As Boolean
        End Function

        Private m_ListViewControl As CListViewControl

        ''' <summary>
        ''' Despite its name, this handles this panel's own Load event, so myInit runs once when the
        ''' control first loads, not each time WizardSetting is set.
        ''' </summary>
        Private Sub ChangeAuthModeSelectModePanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

            myInit()

        End Sub

#End Region

        ''' <summary>
        ''' コントロールのスタイルを設定
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub InitControl()
            Library.CFormUtility.SetControlStyle(Me, Me.ToolTip1)
        End Sub

        ''' <summary>
        ''' 次の画面へ遷移する処理（チェック処理を含む）を行う
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function DoNext(ByVal strMessageBoxTitle As String) As Boolean Implements IWizardPanel.DoNext

            ' Returns True without any check and without using strMessageBoxTitle, so this page
            ' never blocks the move forward.
            Return True

        End Function

    End Class
End Namespace
