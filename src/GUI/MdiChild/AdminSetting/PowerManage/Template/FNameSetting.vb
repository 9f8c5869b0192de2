' Modal dialog that asks the user for a template name and hands it back to the caller. The
' constructor builds the designer controls, then myInit stores the shared parameter and device
' objects, styles the form and prefills the text box. The TextChanged handler keeps OK enabled
' only while the trimmed text is non-blank. On OK the box's text is copied into
' mySettingTemplateName, and the caller reads it through SettingTemplateName after the dialog
' returns OK.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library


Namespace GUI.MdiChild.AdminSetting.PowerManage.Template
Public Class FNameSetting
    Inherits Form

    Private myParameterInfo As CParameterInfo
    Private myDeviceInfo As DataObject.CDevice
    Private myMessageBox As CMessageBox

    ''' <summary>
    ''' Only btnOK_Click sets this, so it stays Nothing when the dialog is cancelled or closed any
    ''' other way.
    ''' </summary>
    Private mySettingTemplateName As String

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="_ParameterInfo"></param>
    ''' <param name="_DeviceInfo"></param>
    ''' <history>
    ''' </history>
    Public Sub New(ByVal _ParameterInfo As CParameterInfo, _
                   ByVal _DeviceInfo As DataObject.CDevice)

        MyBase.New()

        InitializeComponent()

        ' Must run after InitializeComponent because myInit writes to controls that the designer
        ' creates.
        Me.myInit(_ParameterInfo, _DeviceInfo)

    End Sub

    ''' <summary>
    ''' 初期化処理
    ''' </summary>
    ''' <param name="_ParameterInfo"></param>
    ''' <param name="_DeviceInfo"></param>
    ''' <history>
    ''' </history>
    Private Sub myInit(ByVal _ParameterInfo As CParameterInfo, _
                       ByVal _DeviceInfo As DataObject.CDevice)

        Me.myParameterInfo = _ParameterInfo

        Me.myDeviceInfo = _DeviceInfo

        Me.myMessageBox = New CMessageBox(Me.myParameterInfo.MessageBoxTitle)

        CFormUtility.SetFormStyle(Me, _
                      CFormUtility.FormSizeType.Size_400_180, _
                      Me.btnOK, _
                      Me.btnCancel, _
                      Nothing, _
                      Me.ToolTip1, _
                      Me.HelpProvider1, _
                      Me.myParameterInfo.HelpFolderPath, _
                      True, _
                      False, _
                      True)

        '初期値は未設定時にファームに登録する値にしておく
        Me.txtTemplateName.Text = CResource.GetResource("NoSettingName", "", "")
        ' Appends to the label text the designer set, which is safe because myInit runs once per
        ' instance; calling it again would add the suffix twice.
        Me.lblQueryString_Acs.Text = Me.lblQueryString_Acs.Text & "*:"

    End Sub

    ''' <summary>
    ''' 設定されたテンプレート名を返す
    ''' </summary>
    ''' <history>
    ''' </history>
    Public ReadOnly Property SettingTemplateName() As String
        Get
            Return Me.mySettingTemplateName
        End Get
    End Property

    ''' <summary>
    ''' テンプレート名 変更時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <history>
    ''' </history>
    Private Sub txtTemplateName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTemplateName.TextChanged

        ' Trim keeps OK disabled for a name made only of spaces. Setting the prefilled text in
        ' myInit also raises this event, so OK's starting state follows that prefilled value.
        If Trim(Me.txtTemplateName.Text) = "" Then
            Me.btnOK.Enabled = False
        Else
            Me.btnOK.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' OKボタン押下時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <history>
    ''' </history>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click


        ' The untrimmed text is stored, so any leading or trailing spaces reach the caller as
        ' typed.
        Me.mySettingTemplateName = Me.txtTemplateName.Text

        ' Setting DialogResult on a modal form closes it and makes ShowDialog return OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' キャンセルボタン押下時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <history>
    ''' </history>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' ヘルプリンクよりヘルプを表示する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <history>
    ''' </history>
    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked

        ' Uses HelpProvider1, the same provider that SetFormStyle received along with the help
        ' folder path.
        Call CFormUtility.DoShowHelp(Me, HelpProvider1)

    End Sub

End Class
End Namespace
