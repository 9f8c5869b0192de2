Option Explicit On 
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.DataObject

Namespace GUI.Main.ChangeCounterArea

''' <summary>
''' [ClassOverview]
''' 　確認パネルクラス
''' </summary>
''' <remarks>
''' [Notes]
''' 　なし
''' </remarks>
''' <history>
''' </history>
Public Class ChangeCounterAreaWriteStartPanel
    Inherits System.Windows.Forms.UserControl
    Implements IWizardPanel

    #Region " 変数 "

    ''' <summary>
    ''' Shared wizard state. Set only through the WizardSetting setter; reading the WizardSetting
    ''' property hands the same object back.
    ''' </summary>
    Private m_WizardSetting As CWizardSetting           '全体設定
    ''' <summary>
    ''' Set in updateToDisplay to the number of user entries already registered, so the user count
    ''' cannot go below it.
    ''' </summary>
    Private m_Min As Integer                            '最小値（現在の数）
    ''' <summary>
    ''' User slots left once the registered department entries are reserved: m_maxEntry minus the
    ''' department entry count.
    ''' </summary>
    Private m_Max As Integer                            '最大値（変更可能な数）
    Private m_maxEntry As Integer                      '最大登録可能数

    #End Region

#Region "コントロール初期設定"

    ''' <summary>
    ''' [Function Overview]
    ''' 　コンストラクタ
    ''' </summary>
    ''' <remarks>
    ''' [Notes]
    ''' 　なし
    ''' </remarks>
    ''' <history>
    ''' </history>
    '''********************************************************************************
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        InitControl()

    End Sub

    ''' <summary>
    ''' [Function Overview]
    ''' 　コントロールの初期化を行う
    ''' </summary>
    ''' <remarks>
    ''' [Notes]
    ''' 　なし
    ''' </remarks>
    ''' <history>
    ''' </history>
    '''********************************************************************************
    Private Sub InitControl()
        '共通使用コントロール設定
        Call CFormUtility.SetControlStyle(Me, ToolTip1)
    End Sub

#End Region

#Region " IWizard実装：ボタンの状態 "

    ''' <summary>
    ''' [Function Overview]
    ''' 　「キャンセルボタン」のキャプション
    ''' </summary>
    ''' <remarks>
    ''' [Notes]
    ''' </remarks>
    ''' <history>
    ''' </history>
    '''********************************************************************************
    Public ReadOnly Property CaptionCancel() As String Implements IWizardPanel.CaptionCancel
        Get
            ' Only the Cancel caption is empty; the Next caption is loaded from resources.
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' [Function Overview]
    ''' 　「次へボタン」のキャプション
    ''' </summary>
    ''' <remarks>
    ''' [Notes]
    ''' </remarks>
    ''' <history>
    ''' </history>
    '''********************************************************************************
    Public ReadOnly Property CaptionNext() As String Implements IWizardPanel.CaptionNext
        Get
            ' Next is labelled as the write-start action because this page is the last check
            ' before writing to the device.
            Return CResource.GetResource("btnWriteStart_AcsD", "", "")
        End Get
    End Property

    ''' <summary>
    ''' [Function Overview]
    ''' 　「戻るボタン」が使用可能かどうかを返す
    ''' </summary>
    ''' <remarks>
    ''' [Notes]
    ''' </remarks>
    ''' <history>
    ''' </history>
    '''********************************************************************************
    Public ReadOnly Property EnableBack() As Boolean Implements IWizardPanel.EnableBack
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' [Function Overview]
    ''' 　「キャンセルボタン」が使用可能かどうかを返す
    ''' </summary>
    ''' <remarks>
    ''' [Notes]
    ''' </remarks>
    ''' <history>
    ''' </history>
    '''********************************************************************************
    Public ReadOnly Property EnableCancel() As Boolean Implements IWizardPanel.EnableCancel
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' [Function Overview]
    ''' 　「次へボタン」が使用可能かどうかを返す
    ''' </summary>
    ''' <remarks>
    ''' [Notes]
    ''' </remarks>
    ''' <history>
    ''' </history>
    '''********************************************************************************
    Public ReadOnly Property EnableNext() As Boolean Implements IWizardPanel.EnableNext
        Get
            ' All four button states are constant, so this page has no reason to raise
            ' OnButtonEnableChanged.
            Return True
        End Get
    End Property

    ''' <summary>
    ''' [Function Overview]
    ''' 　パネルにて「次へボタン」が押された時に発生する
    ''' </summary>
    ''' <remarks>
    ''' [Notes]
    ''' </remarks>
    ''' <history>
    ''' </history>
    '''********************************************************************************
    Public Event OnNextEvent() Implements IWizardPanel.OnNextEvent

#End Region

#Region " IWizard実装：ウィザード設定 "

    ''' <summary>
    ''' [Function Overview]
    ''' 　ウィザード設定
    ''' </summary>
    ''' <remarks>
    ''' 　なし
    ''' </remarks>
    ''' <history>
    ''' </history>
    '''********************************************************************************
    Public Property WizardSetting() As CWizardSetting Implements IWizardPanel.WizardSetting
        Get
            ' updateToData has an empty body because this page only displays values, so the getter
            ' returns the setting unchanged.
            Call updateToData()

            WizardSetting = m_WizardSetting
        End Get
        Set(ByVal Value As CWizardSetting)

            ' Must be stored before updateToDisplay runs, because that method reads every value
            ' from m_WizardSetting; assigning Nothing makes it throw.
            m_WizardSetting = Value

            Call updateToDisplay()
        End Set
    End Property

    ''' <summary>
    ''' [Function Overview]
    ''' 　パラメータをコントロールへ転送
    ''' </summary>
    ''' <remarks>
    ''' 　なし
    ''' </remarks>
    ''' <history>
    ''' </history>
    '''********************************************************************************
    Private Sub updateToDisplay()

        ' Convert.ToInt32 throws if MaxEntry cannot be converted or does not fit in an Int32.
        m_maxEntry = Convert.ToInt32(m_WizardSetting.Device.DeviceDataB02.Authentication.AuthCapability.MaxEntry)

        ' The before labels read DeviceDataB02 and the after labels read DeviceData. If both
        ' referred to the same data, the two columns would show the same numbers.
        Dim trackCount As Integer
        Dim userCount As Integer = m_WizardSetting.Device.DeviceDataB02.Authentication.UserCollection.GetEntryCount
        trackCount = m_WizardSetting.Device.DeviceDataB02.Authentication.TrackCollection.GetEntryCount

        '最大登録可能数
        Me.lblMaxEntryCount_No.Text = m_maxEntry.ToString

        '変更前のユーザ数
        Me.lblUserBeforeCount_No.Text = m_WizardSetting.Device.DeviceDataB02.Authentication.GetUserMaxEntryCount.ToString

        '変更前の部門数
        Me.lblTrackBeforeCount_No.Text = m_WizardSetting.Device.DeviceDataB02.Authentication.GetTrackMaxEntryCount.ToString

        '変更後のユーザ数
        Me.lblUserAfterCount_No.Text = m_WizardSetting.Device.DeviceData.Authentication.GetUserMaxEntryCount.ToString

        '変更後の部門数
        Me.lblTrackAfterCount_No.Text = m_WizardSetting.Device.DeviceData.Authentication.GetTrackMaxEntryCount.ToString

        '現在の登録可能なユーザ数の範囲（最大値）
        Me.lblUserCountRange_No.Text = String.Format("({0}-{1})", userCount, m_maxEntry - trackCount)

        '現在の登録可能な部門数の範囲（最大値）
        Me.lblTrackCountRange_No.Text = String.Format("({0}-{1})", trackCount, m_maxEntry - userCount)

        ' The range upper bound is not clamped. Example: maxEntry 1000, 130 users and 110
        ' departments give a user range of (130-890) and a department range of (110-870). If users
        ' plus departments exceed maxEntry, the upper bound falls below the lower bound.
        m_Min = userCount
        m_Max = m_maxEntry - trackCount

    End Sub

    ''' <summary>
    ''' [Function Overview]
    ''' 　コントロールの値をパラメータへ転送
    ''' </summary>
    ''' <remarks>
    ''' 　なし
    ''' </remarks>
    ''' <history>
    ''' </history>
    '''********************************************************************************
    Private Sub updateToData()
    End Sub

    ''' <summary>
    ''' [Function Overview]
    ''' 　submit以外でボタン状態が変わった時、そのイベントによってenable状態を問い合わせる
    ''' </summary>
    ''' <remarks>
    ''' 　submitの問い合わせをなくす
    ''' </remarks>
    ''' <history>
    ''' </history>
    '''********************************************************************************
    Public Event OnButtonEnableChanged() Implements IWizardPanel.OnButtonEnableChanged
#End Region

End Class
End Namespace
