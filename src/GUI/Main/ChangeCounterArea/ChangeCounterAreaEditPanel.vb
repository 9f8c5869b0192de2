' Lets a wizard user split the device's total authentication entry capacity between users and
' tracks with one trackbar. The trackbar value is the user count, and whatever is left of the
' total goes to tracks. Assigning WizardSetting fills the labels and trackbar bounds from the
' device values and the pending setting values. Reading it writes the trackbar value back into the
' setting. The setter must run before the getter, because the getter dereferences the stored
' setting.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.PluginApp.Wizard

Namespace GUI.Main.ChangeCounterArea

    Public Class ChangeCounterAreaEditPanel
        Implements IWizardPanel

#Region " コーディング規約付属クラスのインスタンス宣言 "

#End Region

#Region " イベントハンドラ定義 "

        ' ********************************************************
        '   定数領域
        ' ********************************************************

        ' ********************************************************
        '   フィールド
        ' ********************************************************
#Region "イベントハンドラフィールド定義"
#End Region
#Region "フィールド定義"

        ' ********************************************************
        '   プロパティ定義
        ' ********************************************************
#Region "プロパティ定義"

        ' ********************************************************
        '   メンバー（一般）
        ' ********************************************************
#Region "イベント実装:OnNextEvent"
        Public Event OnNextEvent() Implements IWizardPanel.OnNextEvent
#End Region

#Region "イベント実装:OnButtonEnableChanged"
        Public Event OnButtonEnableChanged() Implements IWizardPanel.OnButtonEnableChanged
#End Region
#End Region
#End Region
#End Region

#Region " メソッド定義 "

        ' ********************************************************
        '   メンバー（一般）
        ' ********************************************************
#Region "フォームの初期設定"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            MyBase.New()

            'この呼び出しは Windows フォーム デザイナで必要です。
            InitializeComponent()

            '画面を初期化します。
            Call InitControl()
        End Sub
#End Region ' "フォームの初期設定"

#Region "画面初期化"
        ''' <summary>
        ''' 画面を初期化します。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub InitControl()

            'デザイン用プロパティを設定します。
            CFormUtility.SetControlStyle(Me, ToolTip1)

        End Sub
#End Region
#End Region

#Region "メンバー（IWizard実装）"

#Region "プロパティ実装"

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
                Return True
            End Get
        End Property
        Public ReadOnly Property EnableCancel() As Boolean Implements IWizardPanel.EnableCancel
            Get
                Return True
            End Get
        End Property
        ''' <summary>
        ''' Starts False, so Next stays disabled until the trackbar handler finds a user count that
        ''' differs from the device value.
        ''' </summary>
        Private m_NextButtonEnable As Boolean = False
        Public ReadOnly Property EnableNext() As Boolean Implements IWizardPanel.EnableNext
            Get
                Return m_NextButtonEnable
            End Get
        End Property

        Dim m_WizardSetting As CWizardSetting
        ''' <summary>
        ''' The getter copies the trackbar into the setting before returning it, so a reader always
        ''' gets the current slider choice. The setter redraws the whole panel from the new setting.
        ''' </summary>
        Public Property WizardSetting() As CWizardSetting Implements IWizardPanel.WizardSetting
            Get
                ' updateToData stores the trackbar value as text in AssignedAuthUser, so the
                ' setting carries the user count chosen on this panel.
                Call updateToData()
                Return m_WizardSetting
            End Get
            Set(ByVal value As CWizardSetting)
                m_WizardSetting = value
                Call updateToDisplay()
            End Set
        End Property
#End Region

#End Region

#Region "画面更新"
        ''' <summary>
        ''' Bounds for the user count are computed in updateToDisplay and reused by the trackbar
        ''' handler for clamping; m_maxEntry is the total capacity that users and tracks share.
        ''' </summary>
        Dim m_Min As Int32
        Dim m_Max As Int32
        Dim m_maxEntry As Int32
        ''' <summary>
        ''' 画面の更新（設定値→画面）<br/>
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub updateToDisplay()
            Dim userEntryCount As Int32
            Dim trackEntryCount As Int32
            '全登録可能数を取得する
            m_maxEntry = Convert.ToInt32(m_WizardSetting.Device.DeviceDataB02.Authentication.AuthCapability.MaxEntry)

            ' Counts of users and tracks already registered; they fix the range so that neither
            ' side can shrink below its existing entries.
            userEntryCount = m_WizardSetting.Device.DeviceDataB02.Authentication.UserCollection.GetEntryCount()
            trackEntryCount = m_WizardSetting.Device.DeviceDataB02.Authentication.TrackCollection.GetEntryCount()

            '全登録可能数表示
            lblMaxEntryCount_No.Text = m_maxEntry.ToString()

            '実機値
            lblUserBeforeCount_No.Text = m_WizardSetting.Device.DeviceDataB02.Authentication.GetUserMaxEntryCount().ToString
            ' The "before" labels show device-side counts from DeviceDataB02, and the "after"
            ' labels show the pending setting from DeviceData. The handler compares the user pair
            ' to decide whether Next is enabled.
            lblTrackBeforeCount_No.Text = m_WizardSetting.Device.DeviceDataB02.Authentication.GetTrackMaxEntryCount().ToString

            '設定値
            lblUserAfterCount_No.Text = m_WizardSetting.Device.DeviceData.Authentication.GetUserMaxEntryCount().ToString
            lblTrackAfterCount_No.Text = m_WizardSetting.Device.DeviceData.Authentication.GetTrackMaxEntryCount().ToString

            'ユーザ数が登録されていない場合、
            '範囲の最小値は1を初期値とする。
            If userEntryCount > 0 Then
                ' Users cannot drop below the number already registered; if none are registered
                ' the floor is 1.
                m_Min = userEntryCount
            Else
                m_Min = 1
            End If

            'グループ数が登録されていない場合、
            '初期値(全登録可能数－１)とする。
            If trackEntryCount > 0 Then
                ' Leaves room for every registered track: with a total of 100 and 5 tracks, users
                ' can go up to 95. With no tracks the ceiling is 99, so at least one entry remains
                ' for tracks.
                m_Max = m_maxEntry - trackEntryCount
            Else
                m_Max = m_maxEntry - 1
            End If

            'カウント数範囲設定
            lblUserCountRange_No.Text = String.Format("({0}-{1})", m_Min, m_Max)


            ' The track range mirrors the user range: a total of 100 with 10 users and 5 tracks
            ' gives users (10-95) and tracks (5-90).
            lblTrackCountRange_No.Text = String.Format("({0}-{1})", m_maxEntry - m_Max, m_maxEntry - m_Min)

            lblUserMinValue_No.Text = m_Min.ToString
            lblUserMaxValue_No.Text = m_Max.ToString

            trbChangeArea.Minimum = m_Min
            trbChangeArea.Maximum = m_Max

            ' Assigning Value can raise ValueChanged, so the handler may already run here and
            ' update the "after" labels and the Next state.
            trbChangeArea.Value = m_WizardSetting.Device.DeviceData.Authentication.GetUserMaxEntryCount()

        End Sub

#End Region ' "画面更新"

#Region "データ更新"
        ''' <summary>
        ''' データの更新（設定値→データ）<br/>
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub updateToData()
            'ユーザー数の値をモデルに設定
            m_WizardSetting.Device.DeviceData.Authentication.AuthSetting.AuthMode.AssignedAuthUser = trbChangeArea.Value.ToString
        End Sub
#End Region ' "データ更新"

#Region "イベントハンドラ"

        ''' <summary>
        ''' トラックバー［ValueChanged］イベントハンドラ
        ''' </summary>
        ''' <param name="sender">イベント発生元。呼び出し元の人</param>
        ''' <param name="e">イベント発生時に渡された情報</param>
        ''' <remarks></remarks>
        Private Sub trbChangeArea_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbChangeArea.ValueChanged
            'ユーザ数カウント値取得
            Dim iValue As Int32 = DirectCast(sender, TrackBar).Value

            ' Detached while the value is corrected below, so assigning Value does not re-enter
            ' this handler; it is reattached once the labels are updated.
            RemoveHandler trbChangeArea.ValueChanged, AddressOf trbChangeArea_ValueChanged
            '最大最小を超えたときは最大最小に戻す
            If iValue < m_Min Then
                iValue = m_Min
                DirectCast(sender, TrackBar).Value = iValue
            ElseIf iValue > m_Max Then
                iValue = m_Max
                DirectCast(sender, TrackBar).Value = iValue
            End If

            'ユーザ数カウント変更後値
            lblUserAfterCount_No.Text = trbChangeArea.Value.ToString
            ' Tracks receive whatever capacity users do not take; for example, a total of 100 and
            ' 60 users leaves 40.
            lblTrackAfterCount_No.Text = (m_maxEntry - trbChangeArea.Value).ToString
            AddHandler trbChangeArea.ValueChanged, AddressOf trbChangeArea_ValueChanged

            '次へボタン状態変更
            m_NextButtonEnable = Not (lblUserBeforeCount_No.Text.Equals(lblUserAfterCount_No.Text))

            ' Next is enabled only when the user count text differs from the device's; 40 before
            ' and 40 after disables it. This event lets the host re-read EnableNext.
            RaiseEvent OnButtonEnableChanged()

        End Sub
#End Region ' "イベントハンドラ"

    End Class
End Namespace
