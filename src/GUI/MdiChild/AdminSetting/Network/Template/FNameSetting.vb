' Dialog that asks for a template name and hands it back through SettingTemplateName. myInit
' prefills the box with the "NoSettingName" resource text and adds "*:" to the label to mark the
' field as required. The TextChanged handler enables OK only while the text holds something other
' than spaces. OK stores the text as typed, without trimming, and closes with DialogResult.OK;
' Cancel leaves the name as Nothing.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.Template.CParameterInfo

Namespace GUI.MdiChild.AdminSetting.Network.Template
''' <summary>
''' 名称設定ダイアログ
''' </summary>
Public Class FNameSetting

    Public Sub New(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As DataObject.CDevice)
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナーで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。
        myInit(_ParameterInfo, _DeviceInfo)
    End Sub

#Region "変数定義"

    ''' <summary>パラメータ</summary>
    Private myParameterInfo As CParameterInfo
    ''' <summary>デバイス情報</summary>
    Private myDeviceInfo As DataObject.CDevice
    ''' <summary>共通メッセージボックス</summary>
    Private myMessageBox As Library.CMessageBox
    ''' <summary>設定されたテンプレート名</summary>
    Private mySettingTemplateName As String

#End Region


#Region "プロパティ定義"

    ''' <summary>
    ''' Holds the name only after OK. It keeps the untrimmed text, so "  abc " comes back with its
    ''' spaces.
    ''' </summary>
    Public ReadOnly Property SettingTemplateName() As String
        Get
            Return mySettingTemplateName
        End Get
    End Property

#End Region

#Region "イベント処理"

    ''' <summary>画面の初期化を行う。</summary>
    ''' <param name="_ParameterInfo">共通パラメータ</param>
    ''' <param name="_DeviceInfo">デバイス情報</param>
    Private Sub myInit(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As DataObject.CDevice)

        'パラメータの設定
        myParameterInfo = _ParameterInfo
        myDeviceInfo = _DeviceInfo

        '共通メッセージボックスの作成
        myMessageBox = New Library.CMessageBox(myParameterInfo.MessageBoxTitle)

        'フォームのスタイルを設定する
        Library.CFormUtility.SetFormStyle(Me, Library.CFormUtility.FormSizeType.Size_400_180, btnOK, btnCancel, Nothing, ToolTip1, HelpProvider1, myParameterInfo.HelpFolderPath, True, False, True)

        'デフォルトの保存名称は"設定なし"とする。
        Me.txtTemplateName.Text = Library.CResource.GetResource("NoSettingName", "", "")

        '必須項目マーク追加
        Me.lblQueryString_Acs.Text &= "*:"

    End Sub

    ''' <summary>
    ''' Setting the default text in myInit already raises this handler, so OK starts enabled unless
    ''' that resource text is blank. Trim turns whitespace-only input such as "   " into "", which
    ''' keeps OK disabled.
    ''' </summary>
    Private Sub txtTemplateName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTemplateName.TextChanged
        If Trim(txtTemplateName.Text) = "" Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If
    End Sub

    ''' <summary>OK押下時</summary>
    ''' <remarks>設定された保存名称を保持する。</remarks>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        '保存名称を設定
        mySettingTemplateName = txtTemplateName.Text

        '親フォームプロパティを設定
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>キャンセル押下時の処理</summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        '親フォームプロパティを設定
        DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    ''' <summary>ヘルプリンク押下時の処理</summary>
    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked

        '中央ヘルプ処理を呼び出し
        Library.CFormUtility.DoShowHelp(Me, HelpProvider1)

    End Sub

#End Region

End Class
End Namespace
