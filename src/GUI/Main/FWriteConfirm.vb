' A confirmation dialog that shows the group name, register name and host address of one
' device-management record and lets the user confirm or cancel the write. The caller assigns
' ManagementInfo, shows the form modally and reads DialogResult back. The Load handler fills the
' labels from that stored record, so the property must be set before the form is shown.
Option Strict On
Option Explicit On 

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement

Namespace GUI.Main

''' <summary>
''' 書き出し確認画面
''' @since 2007/07/16
''' </summary>
''' <remarks>
''' </remarks>
Public Class FWriteConfirm

#Region "メンバー変数"

    ''' <summary>
    ''' デバイス管理情報
    ''' </summary>
    ''' <remarks></remarks>
    Private m_DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo

#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal _HelpFolderPath As String)
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' Runs after InitializeComponent because it hands btnWrite, btnCancel, ToolTip1 and
        ' HelpProvider1 to the style helper, and these exist only once the designer code has built
        ' them.
        myInit(_HelpFolderPath)

        'InitializeComponent() 呼び出しの後で初期化処理を追加します。
    End Sub

#End Region

#Region "デバイス管理情報"

    Public Property ManagementInfo() As CDeviceManagementInfo
        Get
            ' The getter returns the result of Copy rather than the stored field itself.
            Return Me.m_DeviceManagementInfo.Copy()
        End Get
        Set(ByVal Value As CDeviceManagementInfo)
            ' Value is dereferenced here, so assigning Nothing throws rather than clearing the
            ' record.
            Me.m_DeviceManagementInfo = Value.Copy
        End Set
    End Property

#End Region

#Region "初期化処理"
    Private Sub myInit(ByVal _HelpFolderPath As String)

        'フォームスタイル設定
        CFormUtility.SetFormStyle(Me, CFormUtility.FormSizeType.Size_480_360, _
                btnWrite, btnCancel, Nothing, ToolTip1, HelpProvider1, _HelpFolderPath, True, False, True)

    End Sub

#End Region

#Region "画面に表示"

    Private Sub updateDisplay()
        ' If ManagementInfo was never set, the field is Nothing and this With block fails.
        With m_DeviceManagementInfo
            lblGroup.Text = .GroupName
            lblRegistname.Text = .RegisterName
            lblMfpAddress.Text = .HostAddress
        End With
    End Sub

#End Region

#Region "フォームロード時"
    ''' <summary>
    ''' Load fires when the form is first shown, so the labels reflect whatever record was assigned
    ''' before ShowDialog.
    ''' </summary>
    Private Sub LoadConfirm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'コントロールに値を表示
        updateDisplay()

    End Sub
#End Region

#Region "書きこみボタンを押した時"
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        ' Setting DialogResult on a modal form closes it and makes ShowDialog return OK.
        Me.DialogResult = DialogResult.OK

    End Sub
#End Region

#Region "キャンセルボタンを押した時"
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes the modal form, and ShowDialog returns Cancel.
        Me.DialogResult = DialogResult.Cancel

    End Sub
#End Region

#Region "Helpボタンを押した時"
    '名前  ：lnkHelp_LinkClicked
    '機能  ：Helpボタンを押した時
    '入力  ：なし
    '返り値：なし
    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked

        '2009.10.23 PSA担当分　メニュー/コンテキストメニューのHELPコマンドが全ての機能で無効になるため
        'PSAタスクトレイメニューのHelpに変更　Start
        CFormUtility.DoShowHelp(Me, HelpProvider1)
        'PSAタスクトレイメニューのHelpに変更　End

    End Sub
#End Region

End Class
End Namespace
