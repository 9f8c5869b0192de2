' The first panel of the super restore wizard shows the backup's source device and its file header
' (function type, date, operator) before processing starts. Assigning SuperRestoreSetting fills
' the labels, and reading it returns the stored object after calling updateToData. Back, Next and
' Cancel are all enabled.
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.Backup
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.Main.SuperRestore
''' <summary> スーパーリストア開始パネル </summary>
Public Class SuperRestoreStartPanel
    Implements IWizardPanel

    ''' <summary>スーパーリストア設定情報</summary>
    Private m_SuperRestoreSetting As CSuperRestoreSetting

    ''' <summary>次パネルへの切り替えを通知するイベント</summary>
    Public Event OnNextEvent As IWizardPanel.OnNextEventEventHandler Implements IWizardPanel.OnNextEvent

    ''' <summary>初期表示処理を行うコンストラクタです。</summary>
    Public Sub New()

        Me.InitializeComponent()

        'コントロール初期化処理
        Call InitControl()

    End Sub

    ''' <summary>スーパーリストア設定情報</summary>
    Public Property SuperRestoreSetting() As CSuperRestoreSetting Implements IWizardPanel.SuperRestoreSetting
        Get
            updateToData()
            Return Me.m_SuperRestoreSetting
        End Get
        Set(ByVal value As CSuperRestoreSetting)
            Me.m_SuperRestoreSetting = value
            ' The labels are refreshed on every assignment, so the value must carry ManagementInfo
            ' and CommonBackupContainer.FileHeader, or updateToDisplay throws.
            updateToDisplay()
        End Set
    End Property

    ''' <summary>
    ''' データから表示へ反映する
    ''' </summary>
    Private Sub updateToDisplay()
        'バックアップ元装置情報
        Dim info As CDeviceManagementInfo = Me.m_SuperRestoreSetting.ManagementInfo
        Me.lblGroup.Text = info.GroupName
        Me.lblRegistname.Text = info.RegisterName
        Me.lblMfpAddress.Text = info.HostAddress
        info = Nothing

        ' Only the ChangeCounter and ChangeMode types set a function name; for any other type
        ' lblFunctionName keeps whatever text it already had.
        If Me.m_SuperRestoreSetting.CommonBackupContainer.FileHeader.FunctionType = CBackupConst.EFunctionType.ChangeCounter Then
            Me.lblFunctionName.Text = CSuperRestoreResource.Function_ChangeCounter
        ElseIf Me.m_SuperRestoreSetting.CommonBackupContainer.FileHeader.FunctionType = CBackupConst.EFunctionType.ChangeMode Then
            Me.lblFunctionName.Text = CSuperRestoreResource.Function_ChangeMode
        End If
        ' The date is shown with its value's default ToString format and the operator as stored in
        ' the header.
        Me.lblBackupDate.Text = Me.m_SuperRestoreSetting.CommonBackupContainer.FileHeader.BackupDate.ToString
        Me.lblOperatorName.Text = Me.m_SuperRestoreSetting.CommonBackupContainer.FileHeader.BackupUser
    End Sub

    ''' <summary>
    ''' 表示からデータへ反映する
    ''' </summary>
    Private Sub updateToData()

    End Sub

    ''' <summary>前へボタンの有効・無効を設定します。</summary>
    ''' <returns>動作</returns>
    Public ReadOnly Property EnableBack() As Boolean Implements IWizardPanel.EnableBack
        Get
            Return True
        End Get
    End Property

    ''' <summary>次へボタンの有効・無効を設定します。</summary>
    ''' <returns>動作</returns>
    Public ReadOnly Property EnableNext() As Boolean Implements IWizardPanel.EnableNext
        Get
            Return True
        End Get
    End Property

    ''' <summary>キャンセルボタン表示制御を設定します。</summary>
    ''' <returns>動作</returns>
    Public ReadOnly Property CaptionCancel() As String Implements IWizardPanel.CaptionCancel
        Get
            Return ""
        End Get
    End Property

    ''' <summary>次へボタン表示制御を設定します。</summary>
    ''' <returns>動作</returns>
    Public ReadOnly Property CaptionNext() As String Implements IWizardPanel.CaptionNext
        Get
            ' Uses the same resource key as the progress panel's Next caption.
            Return CResource.GetResource("btnProcessStart_AcsD", "", "")
        End Get
    End Property

    ''' <summary>キャンセルボタンの有効・無効を設定します。</summary>
    ''' <returns>動作</returns>
    Public ReadOnly Property EnableCancel() As Boolean Implements IWizardPanel.EnableCancel
        Get
            ' Cancel is allowed here, unlike on the progress panel, because processing has not
            ' started yet.
            Return True
        End Get
    End Property

    ''' <summary>コントロールの初期化を行います。</summary>
    Private Sub InitControl()

        'ボタンやコンボボックス等はフラットスタイルにする。
        CFormUtility.SetControlStyle(Me, Me.ToolTip1)

    End Sub

End Class
End Namespace
