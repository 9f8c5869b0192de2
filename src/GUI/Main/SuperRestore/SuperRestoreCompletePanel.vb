' Shows the closing page of a restore wizard. When the host assigns SuperRestoreSetting, the
' setter stores it and fills the labels from it: the device's management info, the backup header's
' function type, date and user, and a success or failure message chosen by EndWithSuccess. The
' IWizardPanel members fix the wizard buttons: Back and Cancel are disabled, the Cancel caption is
' empty, and Next is enabled with a caption loaded from resources. The log button opens a log file
' whose path comes from the stored setting, so the setting must be assigned before that button is
' clicked.
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Backup

Namespace GUI.Main.SuperRestore
''' <summary>
''' パネルクラス
''' </summary>
Public Class SuperRestoreCompletePanel
    Inherits UserControl
    Implements IWizardPanel
    '---------------------------------------------------------------------------
    ' メンバー変数
    '---------------------------------------------------------------------------
    Private m_SuperRestoreSetting As CSuperRestoreSetting

    '---------------------------------------------------------------------------
    ' コンストラクタ
    '---------------------------------------------------------------------------
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        ' コントロール初期化
        Me.InitControl()
    End Sub

    '---------------------------------------------------------------------------
    ''' <summary> パネルの設定値プロパティ </summary>
    ''' <value>復元設定</value>
    ''' <returns>復元設定</returns>
    ''' <remarks>SuperRestoreSettingからコントロールへ表示変換を行う</remarks>
    '---------------------------------------------------------------------------
    Public Property SuperRestoreSetting() As CSuperRestoreSetting Implements IWizardPanel.SuperRestoreSetting
        Get
            Call updateToData()
            Return Me.m_SuperRestoreSetting
        End Get
        Set(ByVal value As CSuperRestoreSetting)
            ' The field must be set first because updateToDisplay reads it. Assigning Nothing
            ' makes updateToDisplay throw NullReferenceException when it reaches ManagementInfo.
            Me.m_SuperRestoreSetting = value
            Call updateToDisplay()
        End Set
    End Property

    '---------------------------------------------------------------------------
    ''' <summary> SuperRestoreSettingからコントロールへ表示変換を行う </summary>
    '---------------------------------------------------------------------------
    Private Sub updateToDisplay()
        ' These labels are overwritten on every assignment, so they always show the latest
        ' setting's device.
        With m_SuperRestoreSetting.ManagementInfo
            lblGroup.Text = .GroupName
            lblRegistname.Text = .RegisterName
            lblMfpAddress.Text = .HostAddress
        End With

        'バックアップファイルの機能種別から処理名に名称を表示
        With m_SuperRestoreSetting.CommonBackupContainer.FileHeader
            ' Only ChangeCounter and ChangeMode map to a display name. For any other function
            ' type, lblFunctionName keeps whatever text it already had: the designer text, or the
            ' name from an earlier assignment.
            If .FunctionType = CBackupConst.EFunctionType.ChangeCounter Then
                lblFunctionName.Text = CSuperRestoreResource.Function_ChangeCounter
            ElseIf .FunctionType = CBackupConst.EFunctionType.ChangeMode Then
                lblFunctionName.Text = CSuperRestoreResource.Function_ChangeMode
            End If
            ' The date is shown with its type's default ToString formatting; no format string is
            ' applied here.
            lblBackupDate.Text = .BackupDate.ToString
            lblOperatorName.Text = .BackupUser
        End With
        ' Exactly one of the two message labels is visible after each assignment, so reassigning
        ' with a different outcome switches the message correctly.
        If m_SuperRestoreSetting.EndWithSuccess = True Then
            lblSuccessMessage.Visible = True
            lblFailsMessage.Visible = False
        Else
            lblSuccessMessage.Visible = False
            lblFailsMessage.Visible = True
            ' The failure label is moved onto the success label's position, so either message
            ' appears in the same spot. Nothing moves it back, but that does not matter because it
            ' is hidden on success.
            lblFailsMessage.Location = lblSuccessMessage.Location
        End If
    End Sub

    '---------------------------------------------------------------------------
    ''' <summary> コントロールからSuperRestoreSettingへパラメータを設定する </summary>
    '---------------------------------------------------------------------------
    Private Sub updateToData()
    End Sub

#Region "IWizardPanel"
    '---------------------------------------------------------------------------
    ''' <summary>
    ''' 前へボタンの活性状態を示す値を取得します。
    ''' </summary>
    ''' <value>常にFalseが返ります。</value>
    ''' <returns>常にFalseが返ります。</returns>
    ''' <remarks>前へボタンを常に非活性にするため</remarks>
    '---------------------------------------------------------------------------
    Public ReadOnly Property EnableBack() As Boolean Implements IWizardPanel.EnableBack
        Get
            ' A fixed False, so the Back button is never enabled on this page.
            Return False
        End Get
    End Property

    '---------------------------------------------------------------------------
    ''' <summary>
    ''' 次へボタンの活性状態を示す値を取得します。
    ''' </summary>
    ''' <value>次へボタンの活性状態</value>
    ''' <returns>Trueの場合、ボタンは有効になります。</returns>
    '---------------------------------------------------------------------------
    Public ReadOnly Property EnableNext() As Boolean Implements IWizardPanel.EnableNext
        Get
            ' A fixed True, so Next, which carries the completion caption, is always available to
            ' close the wizard.
            Return True
        End Get
    End Property

    '---------------------------------------------------------------------------
    ''' <summary>
    ''' キャンセルボタンに表示するキャプションを取得します。
    ''' </summary>
    ''' <value>空文字固定</value>
    ''' <returns>キャンセルボタンキャプション</returns>
    '---------------------------------------------------------------------------
    Public ReadOnly Property CaptionCancel() As String Implements IWizardPanel.CaptionCancel
        Get
            ' An empty caption goes with EnableCancel returning False, because the Cancel button
            ' is not used on this page.
            Return ""
        End Get
    End Property

    '---------------------------------------------------------------------------
    ''' <summary>
    ''' 次へボタンに表示するキャプションを取得します。
    ''' </summary>
    ''' <value>次へボタンのキャプション</value>
    ''' <returns>次へボタンのキャプション</returns>
    '---------------------------------------------------------------------------
    Public ReadOnly Property CaptionNext() As String Implements IWizardPanel.CaptionNext
        Get
            ' The caption is looked up by resource key. The two empty strings are passed to
            ' CResource.GetResource as they stand.
            Return CResource.GetResource("btnComplete_AcsD", "", "")
        End Get
    End Property

    '---------------------------------------------------------------------------
    ''' <summary>
    '''  キャンセルボタンの活性状態を示す値を取得します。
    ''' </summary>
    ''' <value>常にFalseが返ります。</value>
    ''' <returns>常にFalseが返ります。</returns>
    ''' <remarks>キャンセルボタンは利用しないため</remarks>
    '---------------------------------------------------------------------------
    Public ReadOnly Property EnableCancel() As Boolean Implements IWizardPanel.EnableCancel
        Get
            ' A fixed False, matching the empty Cancel caption.
            Return False
        End Get
    End Property

    '---------------------------------------------------------------------------
    ''' <summary>
    ''' 次へイベントを発生させます。
    ''' </summary>
    ''' <remarks>宣言のみ(IWizardPanel)</remarks>
    '---------------------------------------------------------------------------
    Public Event OnNextEvent() Implements IWizardPanel.OnNextEvent
#End Region

    '---------------------------------------------------------------------------
    ''' <summary>
    ''' [ログ表示(&amp;L)]ボタンクリック時の処理
    ''' </summary>
    '---------------------------------------------------------------------------
    Private Sub btnLog_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLog_Acs.Click
        ' The folder and file name are joined with a single backslash. If LogFolderPath already
        ' ends with a separator, the path contains a doubled separator.
        Dim sLogFilePath As String = m_SuperRestoreSetting.LogFolderPath & "\" & m_SuperRestoreSetting.LogFilename
        ' If the file is missing, the click does nothing and shows no message.
        If IO.File.Exists(sLogFilePath) = True Then
            ' Process.Start is called with only the file path, so the file itself is opened rather
            ' than a specific program.
            Process.Start(sLogFilePath)
        End If
    End Sub

    '----------------------------------------------------------------------
    ''' <summary>コントロール初期化</summary>
    '----------------------------------------------------------------------
    Private Sub InitControl()
        'UIクラスの初期化(子パネル呼び出し時にフォーム初期サイズを設定)
        CFormUtility.SetControlStyle(Me, ToolTip1)
    End Sub

End Class
End Namespace
