' Shows the final page of the change-counter-area wizard, reporting either the failure message or
' the device's authentication capacity, and offering the operation log. The host sets
' WizardSetting first, which fills the labels through updateToDisplay. Every read of
' WizardSetting, and the Load handler, then set the log button's visibility from the management
' mode. Both dereference m_WizardSetting, so the setting must be assigned before the panel loads
' or is read.
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports System.IO

Namespace GUI.Main.ChangeCounterArea
Public Class ChangeCounterAreaCompletePanel
    Inherits System.Windows.Forms.UserControl
    Implements IWizardPanel

    Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナーで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。
        InitControl()
    End Sub


#Region "Event Hander"

    ''' <summary>
    ''' 各コントロール設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitControl()
        'コマンドボタンスタイル
        CFormUtility.SetControlStyle(Me, ToolTip1)
    End Sub

#End Region

#Region "IWizardPanel"
    ''' <summary>
    ''' キャンセルボタンのキャプション
    ''' </summary>
    Public ReadOnly Property CaptionCancel() As String Implements IWizardPanel.CaptionCancel
        Get
            ' With no caption, Back and Cancel disabled and Next enabled, the only way out of this
            ' page is the completion button.
            CaptionCancel = ""
        End Get
    End Property

    ''' <summary>
    ''' 続けるボタンのキャプション
    ''' </summary>
    Public ReadOnly Property CaptionNext() As String Implements IWizardPanel.CaptionNext
        Get
            ' 続けるボタンの表示を"完了"にする
            CaptionNext = CResource.GetResource("btnComplete_AcsD", "", "")
        End Get
    End Property

    ''' <summary>
    ''' 戻るボタンの使用可否
    ''' </summary>
    Public ReadOnly Property EnableBack() As Boolean Implements IWizardPanel.EnableBack
        Get
            EnableBack = False
        End Get
    End Property

    ''' <summary>
    ''' キャンセルボタンの使用可否
    ''' </summary>
    Public ReadOnly Property EnableCancel() As Boolean Implements IWizardPanel.EnableCancel
        Get
            EnableCancel = False
        End Get
    End Property

    ''' <summary>
    ''' 続けるボタンの使用可否
    ''' </summary>
    Public ReadOnly Property EnableNext() As Boolean Implements IWizardPanel.EnableNext
        Get
            EnableNext = True
        End Get
    End Property

    ''' <summary>
    ''' 続ける、戻る、キャンセルボタン押下処理
    ''' </summary>
    Public Event OnNextEvent() Implements IWizardPanel.OnNextEvent

    ''' <summary>
    ''' 共通クラスデータ内容参照時・更新時
    ''' </summary>
    ''' <value></value>
    Public Property WizardSetting() As CWizardSetting Implements IWizardPanel.WizardSetting
        Get
            'コントロールの内容をデータ格納
            Me.updateToData()

            ' The same object the host assigned is returned; updateToData writes nothing into it
            ' and only changes the log button.
            Return Me.m_WizardSetting
        End Get
        Set(ByVal value As CWizardSetting)
            'セットされたデータを元に表示更新
            Me.m_WizardSetting = value

            'データの内容をもとに表示を更新する
            Me.updateToDisplay()
        End Set
    End Property

    ' データをダイアログに表示
    Private Sub updateToDisplay()

        If m_WizardSetting.EndWithSuccess Then
            'データ取得成功時
            Me.pnlResult.Visible = True
            'Authentication2を表示する
            Dim iUserCount As Integer
            ' Values read here stay valid only while EndWithSuccess holds, since the failure
            ' branch touches no device data.
            Dim iTrackCount As Integer
            Dim authInfo As CAuthentication
            Dim beforeAuthInfo As CAuthentication

            authInfo = m_WizardSetting.Device.DeviceDataB01.Authentication
            beforeAuthInfo = m_WizardSetting.Device.DeviceData.Authentication
            'Max数を取得する
            m_maxEntry = Convert.ToInt32(authInfo.AuthCapability.MaxEntry)

            '登録ユーザ数
            iUserCount = authInfo.UserCollection.GetEntryCount
            '登録アカウント数
            iTrackCount = authInfo.TrackCollection.GetEntryCount

            'Maxの容量を表示
            Me.lblMaxEntryCount_No.Text = m_maxEntry.ToString

            ' The "Before" labels read from DeviceDataB01 and the "After" labels from DeviceData.
            Me.lblUserBeforeCount_No.Text = authInfo.GetUserMaxEntryCount.ToString
            Me.lblTrackBeforeCount_No.Text = authInfo.GetTrackMaxEntryCount.ToString
            Me.lblUserAfterCount_No.Text = beforeAuthInfo.GetUserMaxEntryCount.ToString
            Me.lblTrackAfterCount_No.Text = beforeAuthInfo.GetTrackMaxEntryCount.ToString

            ' Users and tracks share MaxEntry slots, so each range runs from its current count to
            ' what the other leaves free: with MaxEntry 100, 30 users and 20 tracks, users show
            ' (30-80) and tracks (20-70).
            Me.lblUserCountRange_No.Text = String.Format("({0}-{1})", iUserCount, m_maxEntry - iTrackCount)
            Me.lblTrackCountRange_No.Text = String.Format("({0}-{1})", iTrackCount, m_maxEntry - iUserCount)

            ' m_Min and m_Max repeat the user range just shown and are the only place these fields
            ' are assigned.
            m_Min = iUserCount
            m_Max = m_maxEntry - iTrackCount
            Me.lblResult_No.Text = CWizardResource.SuccessMessage
        Else
            '取得失敗の場合は失敗文言だけ
            Me.lblResult_No.Text = CWizardResource.FailsMessage
            ' Hiding the panel keeps labels from any earlier successful display out of view, while
            ' m_Min and m_Max keep their old values.
            Me.pnlResult.Visible = False
        End If
    End Sub

    ' ダイアログの内容をデータに格納
    Private Sub updateToData()
        ' Local-file management hides the log button; any other mode shows it.
        If m_WizardSetting.ManagementInfo.IsLocalFileManagement Then
            btnLog_Acs.Visible = False
        Else
            btnLog_Acs.Visible = True
        End If

    End Sub

    'EnableCancel,EnableNext等の変更を通知する
    Public Event OnButtonEnableChanged() Implements IWizardPanel.OnButtonEnableChanged


    ''' <summary>
    ''' ログ表示する。ログファイル名は取得ファイル名のサフィックスをlogに変更したものとし、アソシエーションで開く
    ''' </summary>
    Private Sub btnLog_Acs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLog_Acs.Click
        'ログ確認する
        Dim filename As String = m_WizardSetting.LogFilename
        ' A null, empty or absent LogFilename makes File.Exists false, so the user gets the
        ' missing-log message instead of an exception from Process.Start.
        If File.Exists(filename) Then
            System.Diagnostics.Process.Start(filename)
        Else
            Dim msgboxUtil As CMessageBox = New CMessageBox("")
            msgboxUtil.ShowConfirmMsg("Error_MissingLogFile", MessageBoxButtons.OK, "")
        End If
    End Sub

    Private Sub ChangeCounterAreaCompletePanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Repeats updateToData's rule so the button is correct on first display, before any read
        ' of WizardSetting.
        btnLog_Acs.Visible = Not m_WizardSetting.ManagementInfo.IsLocalFileManagement
    End Sub

#End Region

#Region "Private Variable Area"

    ''' <summary>
    ''' Assigned only through the WizardSetting setter and read by every display, button and click
    ''' routine here.
    ''' </summary>
    Private m_WizardSetting As CWizardSetting

    '投入可能最小数(ユーザ数とトラック数の大きいほう)
    Private m_Min As Integer
    '投入可能最大数
    Private m_Max As Integer
    'Max容量
    Private m_maxEntry As Integer
#End Region

End Class
End Namespace
