' A wizard panel that shows a stored super restore setting for confirmation and records whether
' the user chooses to run the restore. Assigning SuperRestoreSetting copies the management info,
' the backup file header details and the current restore choice into labels and radio buttons.
' Reading SuperRestoreSetting first writes the radio button state back into the same object. The
' panel reports Back as disabled, reports Next and Cancel as enabled, and returns empty strings
' for both captions.
Imports DRADEVIO.bt.psa.v2.Backup
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.Main.SuperRestore
Public Class SuperRestoreConfirmPanel
    Inherits System.Windows.Forms.UserControl
    Implements IWizardPanel

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化処理はこの行の後で追加します。
        InitControl()
    End Sub
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' スーパーリストアの設定データ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SuperRestoreSetting() As CSuperRestoreSetting Implements IWizardPanel.SuperRestoreSetting
        Get
            ' The radio buttons are copied into the setting on every read, so the caller sees the
            ' choice as it is at that moment, not the value supplied when the property was
            ' assigned.
            updateToData()
            Return m_SuperRestoreSetting
        End Get
        Set(ByVal value As CSuperRestoreSetting)
            ' The property must be assigned before it is read, because the getter writes into this
            ' field through updateToData.
            m_SuperRestoreSetting = value
            updateToDisplay()
        End Set
    End Property
#End Region

#Region "プライベート変数"
    ''' <summary>
    ''' スーパーリストアの設定データ
    ''' </summary>
    ''' <remarks></remarks>
    Private m_SuperRestoreSetting As CSuperRestoreSetting
#End Region

#Region "UI更新処理"
    ''' <summary>
    ''' データの内容をUIに反映する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateToDisplay()
        ' Only the management info is read here, so the labels show its group, register name and
        ' host address exactly as stored.
        With m_SuperRestoreSetting.ManagementInfo
            lblGroup.Text = .GroupName
            lblRegistname.Text = .RegisterName
            lblMfpAddress.Text = .HostAddress
        End With

        ' Only the counter-change and mode-change function types set a name. Any other type leaves
        ' lblFunctionName with whatever text it already had.
        If m_SuperRestoreSetting.CommonBackupContainer.FileHeader.FunctionType = CBackupConst.EFunctionType.CHG_COUNTER Then
            lblFunctionName.Text = CSuperRestoreResource.Function_ChangeCounter
        ElseIf (m_SuperRestoreSetting.CommonBackupContainer.FileHeader.FunctionType = CBackupConst.EFunctionType.CHG_MODE) Then
            lblFunctionName.Text = CSuperRestoreResource.Function_ChangeMode
        End If

        lblBackupDate.Text = m_SuperRestoreSetting.CommonBackupContainer.FileHeader.BackupDate.ToString
        lblOperatorName.Text = m_SuperRestoreSetting.CommonBackupContainer.FileHeader.BackupUser

        ' Any value other than DoRestore selects the "won't restore" button. This way exactly one
        ' of the two options appears chosen whenever a setting is shown.
        If m_SuperRestoreSetting.RestoreProcess = CSuperRestoreSetting.ERestoreProcess.DoRestore Then
            rdoDoSuperRestore_Acs.Checked = True
        Else
            rdoWontSuperRestore_Acs.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' UIの内容をデータに反映する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateToData()
        ' This is the reverse of the mapping in updateToDisplay. If the do-restore button is not
        ' checked, the result is always WontRestore, so a displayed DoRestore round-trips
        ' unchanged unless the user switches buttons.
        If rdoDoSuperRestore_Acs.Checked() Then
            m_SuperRestoreSetting.RestoreProcess = CSuperRestoreSetting.ERestoreProcess.DoRestore
        Else
            m_SuperRestoreSetting.RestoreProcess = CSuperRestoreSetting.ERestoreProcess.WontRestore
        End If
    End Sub
#End Region

#Region "IWizardPanelメンバー"
    ''' <summary>
    ''' 戻るボタンの表示
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property EnableBack() As Boolean Implements IWizardPanel.EnableBack
        Get
            ' Back is always reported as unavailable from this panel, whatever the setting holds.
            Return False
        End Get
    End Property

    ''' <summary>
    ''' 次へボタンの表示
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
    ''' キャンセルボタンの表示
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CaptionCancel() As String Implements IWizardPanel.CaptionCancel
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' 次へボタンの表示
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CaptionNext() As String Implements IWizardPanel.CaptionNext
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' キャンセルボタンの表示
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
    ''' ボタンのナビゲート
    ''' </summary>
    ''' <remarks></remarks>
    Public Event OnNextEvent As IWizardPanel.OnNextEventEventHandler Implements IWizardPanel.OnNextEvent
#End Region

#Region "初期表示処理"
    ''' <summary>
    ''' コントロールの初期化を行います
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitControl()
        ' コントロールのスタイルを設定
        CFormUtility.SetControlStyle(Me, ToolTip1)
    End Sub
#End Region
End Class
End Namespace
