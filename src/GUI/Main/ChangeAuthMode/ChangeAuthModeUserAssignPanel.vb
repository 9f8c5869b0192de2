' A wizard step lets the user divide the device's total registration capacity between users and
' tracks with a trackbar. Assigning WizardSetting runs updateToDisplay, which reads capacity and
' existing entry counts from DeviceDataB02 and works out the allowed user range. It passes that
' range to DeviceData and fills the before/after labels and the trackbar. Moving the trackbar
' clamps the value, refreshes the after labels and raises OnButtonEnableChanged. Reading
' WizardSetting writes the trackbar value back as AssignedAuthUser.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Data
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.Main.ChangeAuthMode

    ''' <summary>
    ''' 認証モード変更ユーザ数割り当てパネル
    ''' </summary>
    Public Class ChangeAuthModeUserAssignPanel
        Implements IWizardPanel

        ''************************************************************************************
        ''                          Decralations
        ''************************************************************************************
        ''' <summary>
        ''' 次へボタンが押された時に発生するイベント
        ''' </summary>
        Public Event OnNextEvent() Implements IWizardPanel.OnNextEvent
        ''' <summary>
        ''' ウィザードの設定データ
        ''' </summary>
        Private m_WizardSetting As CWizardSetting
        ''' <summary>
        ''' ユーザの最小数
        ''' </summary>
        Private m_Min As Integer
        ''' <summary>
        ''' ユーザの最大数
        ''' </summary>
        Private m_Max As Integer
        ''' <summary>
        ''' 本体の全登録可能数
        ''' </summary>
        Private m_maxEntry As Integer
        ''' <summary>
        ''' 次ボタンEnable
        ''' </summary>
        Private m_NextButtonEnable As Boolean = False

        ''' <summary>
        ''' ボタンのEnableステータスが変わった時に発生するイベント
        ''' </summary>
        Public Event OnButtonEnableChanged() Implements IWizardPanel.OnButtonEnableChanged


        ''************************************************************************************
        ''                          Functions
        ''************************************************************************************
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
            MyBase.New()

            '''' この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

            ' Runs after InitializeComponent so that the designer-created controls and ToolTip1
            ' already exist when the style is applied.
            InitControl()

        End Sub

        ''' <summary>
        ''' コントロールの初期化処理
        ''' </summary>
        Private Sub InitControl()

            CFormUtility.SetControlStyle(Me, ToolTip1)

        End Sub

        ''************************************************************************************
        ''                          Properties
        ''************************************************************************************

        ''' <summary>
        ''' キャンセルボタンのテキストを取得します。
        ''' </summary>
        Public ReadOnly Property CaptionCancel() As String Implements IWizardPanel.CaptionCancel
            Get
                Return ""
            End Get
        End Property

        ''' <summary>
        ''' 次へボタンのテキストを取得します。
        ''' </summary>
        Public ReadOnly Property CaptionNext() As String Implements IWizardPanel.CaptionNext
            Get
                Return ""
            End Get
        End Property

        ''' <summary>
        ''' 戻るボタンが押せるかどうかを取得します。
        ''' </summary>
        Public ReadOnly Property EnableBack() As Boolean Implements IWizardPanel.EnableBack
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' キャンセルボタンが押せるかどうかを取得します。
        ''' </summary>
        Public ReadOnly Property EnableCancel() As Boolean Implements IWizardPanel.EnableCancel
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' 次へボタンが押せるかどうかを取得します。
        ''' </summary>
        Public ReadOnly Property EnableNext() As Boolean Implements IWizardPanel.EnableNext
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' ウィザードの設定データを取得または設定します。
        ''' </summary>
        Public Property WizardSetting() As CWizardSetting Implements IWizardPanel.WizardSetting
            Get
                ' Reading the property writes the current trackbar value into
                ' AuthMode.AssignedAuthUser first, so every read also updates the data.
                updateToData()
                Return m_WizardSetting
            End Get
            Set(ByVal value As CWizardSetting)
                ' The field must be stored before updateToDisplay runs, because that method reads
                ' m_WizardSetting throughout; assigning the property is what fills the panel.
                m_WizardSetting = value
                updateToDisplay()
            End Set

        End Property

        ''' <summary>
        ''' リストア設定データを取得または設定します。
        ''' </summary>
        Public Property SuperRestoreSetting() As SuperRestore.CSuperRestoreSetting


        ''************************************************************************************
        ''                          Methods
        ''************************************************************************************

        ''' <summary>
        ''' データからフォームへデータ転送
        ''' </summary>
        Private Sub updateToDisplay()

            ' Capacity comes from DeviceDataB02, the data on the "before" side of the labels
            ' below; a value of 0 is treated as not obtained.
            m_maxEntry = Convert.ToInt32(m_WizardSetting.Device.DeviceDataB02.Authentication.AuthCapability.MaxEntry)

            '本体の全登録可能数が取得されなかった場合の処理
            If m_maxEntry = 0 Then
                m_maxEntry = 1000
            End If

            Dim updateUserDecreasCount As Integer
            Dim updateTrackDecreasCount As Integer

            ' The counts of existing user and track entries bound the slider, so the new split
            ' cannot drop entries that are already registered.
            updateUserDecreasCount = m_WizardSetting.Device.DeviceDataB02.Authentication.UserCollection.GetEntryCount
            updateTrackDecreasCount = m_WizardSetting.Device.DeviceDataB02.Authentication.TrackCollection.GetEntryCount

            ' The user minimum is the number of existing users, or 1 when there are none, so at
            ' least one user slot always remains.
            If updateUserDecreasCount > 0 Then
                m_Min = updateUserDecreasCount
            Else
                m_Min = 1
            End If

            ' The user maximum is whatever capacity is left after the existing tracks; with no
            ' tracks, one slot is held back for a track. For example, capacity 1000 with 30 users
            ' and 50 tracks gives a user range of 30-950.
            If updateTrackDecreasCount > 0 Then
                m_Max = m_maxEntry - updateTrackDecreasCount
            Else
                m_Max = m_maxEntry - 1 '少なくとも１部門は残しておく
            End If

            ' Passes the computed bounds to the "after" data (DeviceData); the after labels and
            ' the trackbar's starting Value below are read back from it.
            m_WizardSetting.Device.DeviceData.Authentication.UpdateAssignedAuthUserCount(m_Min, m_Max)

            lblMaxEntryCount_No.Text = m_maxEntry.ToString
            lblUserBeforeCount_No.Text = m_WizardSetting.Device.DeviceDataB02.Authentication.GetUserMaxEntryCount.ToString()
            lblTrackBeforeCount_No.Text = m_WizardSetting.Device.DeviceDataB02.Authentication.GetTrackMaxEntryCount().ToString()
            lblUserAfterCount_No.Text = m_WizardSetting.Device.DeviceData.Authentication.GetUserMaxEntryCount.ToString()
            lblTrackAfterCount_No.Text = m_WizardSetting.Device.DeviceData.Authentication.GetTrackMaxEntryCount().ToString()

            lblUserCountRange_No.Text = String.Format("({0}-{1})", m_Min, m_Max)
            ' The track range mirrors the user range, because tracks get the capacity left after
            ' users; the example above gives (50-970).
            lblTrackCountRange_No.Text = String.Format("({0}-{1})", m_maxEntry - m_Max, m_maxEntry - m_Min)

            lblUserMinValue_No.Text = m_Min.ToString
            lblUserMaxValue_No.Text = m_Max.ToString

            ' Minimum and Maximum are set before Value so that the starting user count can fall
            ' inside the new range; a Value outside the range makes TrackBar throw.
            trbChangeArea.Minimum = m_Min
            trbChangeArea.Maximum = m_Max
            trbChangeArea.Value = Me.m_WizardSetting.Device.DeviceData.Authentication.GetUserMaxEntryCount

        End Sub

        ''' <summary>
        ''' フォームからデータへデータ転送
        ''' </summary>
        Private Sub updateToData()

            '再度iniファイルから最大人数は取得すると、ポップアップメッセージ「全登録可能数以上のユーザは登録できません。」が出るの問題を解決する
            m_WizardSetting.Device.DeviceData.Authentication.AuthSetting.AuthMode.AssignedAuthUser = trbChangeArea.Value.ToString
        End Sub

        ''' <summary>
        ''' トラックバーの値が変わった時に発生するイベント
        ''' </summary>
        Private Sub trbChangeArea_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbChangeArea.ValueChanged
            Dim i As Integer
            ' The sender is trbChangeArea, because this handler is attached only to that control.
            i = CType(sender, System.Windows.Forms.TrackBar).Value

            '******************
            'イベント登録解除
            '******************
            RemoveHandler trbChangeArea.ValueChanged, AddressOf Me.trbChangeArea_ValueChanged

            ' The handler was detached just above, so writing the clamped Value back to the
            ' trackbar does not re-enter this method.
            If i < m_Min Then
                i = m_Min
                CType(sender, System.Windows.Forms.TrackBar).Value = i
            ElseIf i > m_Max Then
                i = m_Max
                CType(sender, System.Windows.Forms.TrackBar).Value = i
            End If

            lblUserAfterCount_No.Text = trbChangeArea.Value.ToString
            ' Tracks receive the remaining capacity; choosing 400 users out of 1000 shows 600
            ' tracks.
            lblTrackAfterCount_No.Text = (m_maxEntry - trbChangeArea.Value).ToString

            '******************
            'イベント登録
            '******************
            AddHandler trbChangeArea.ValueChanged, AddressOf Me.trbChangeArea_ValueChanged

            'ユーザ数が変更されたかチェック
            m_NextButtonEnable = Not lblUserBeforeCount_No.Text.Equals(lblUserAfterCount_No.Text)

            ' Raised on every value change, after m_NextButtonEnable has been set True only when
            ' the after-user label text differs from the before-user label text.
            RaiseEvent OnButtonEnableChanged()
        End Sub

        ''' <summary>
        ''' 次へで呼ばれます。
        ''' </summary>
        ''' <param name="strMessageBoxTitle">メッセージボックスのタイトル</param>
        ''' <returns>
        ''' False（つぎのパネルへ移らない）
        ''' True（つぎのパネルへ移る）
        ''' </returns>
        Public Function DoNext(ByVal strMessageBoxTitle As String) As Boolean Implements IWizardPanel.DoNext
            ' Returns True without checking anything, so the wizard always moves on; the chosen
            ' count reaches the data only when the host reads WizardSetting.
            Return True
        End Function

    End Class
End Namespace
