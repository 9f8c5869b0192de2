' Describes one weekly timer entry: Enable and Week items plus an on time and an off time. It is
' the single element held by CWeeklyTimerSettingList and shares COnTime and COffTime with
' CLunchTime. Copy assigns the two items directly and copies the two time objects with their own
' Copy. Equals checks Enable, Week, OnTime and OffTime in that order and returns False at the
' first mismatch.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer

    Public Class CWeeklyTimerSetting

        '*****************************************************************
        '変数定義
        '*****************************************************************
        Private myEnable As CDefineItem     'Enable情報
        Private myWeek As CDefineItem     'Week情報
        ''' <summary>
        ''' The time fields use separate COnTime and COffTime types, so each can hold only its own
        ''' kind of time.
        ''' </summary>
        Private myOnTime As COnTime     'OnTime情報
        Private myOffTime As COffTime     'OffTime情報

#Region "メンバー変数アクセサー設定"
        Public Property Enable() As CDefineItem
            Get
                Return myEnable
            End Get
            Set(value As CDefineItem)
                myEnable = value
            End Set
        End Property
        Public Property Week() As CDefineItem
            Get
                Return myWeek
            End Get
            Set(value As CDefineItem)
                myWeek = value
            End Set
        End Property
        Public Property OnTime() As COnTime
            Get
                Return myOnTime
            End Get
            Set(value As COnTime)
                myOnTime = value
            End Set
        End Property
        ''' <summary>
        ''' Every setter here stores its value unchecked. A Nothing in any field makes Equals throw,
        ''' and a Nothing in OnTime or OffTime also makes Copy throw.
        ''' </summary>
        Public Property OffTime() As COffTime
            Get
                Return myOffTime
            End Get
            Set(value As COffTime)
                myOffTime = value
            End Set
        End Property
#End Region

        '****************************************************************************
        'メソッド名：CWeeklyTimerSettingのコンストラクタ
        '機能    　：クラスの初期処理
        '引数    　：N/A
        '戻り値    ：N/A
        'その他    ：N/A
        '****************************************************************************
        Public Sub New()
            ' All four children are created here, so a fresh entry, including the one built inside
            ' CWeeklyTimerSettingList, can be copied or compared at once.
            myEnable = New CDefineItem()        'Enable情報
            myWeek = New CDefineItem()        'Week情報
            myOnTime = New COnTime()        'OnTime情報
            myOffTime = New COffTime()        'OffTime情報
        End Sub

        '****************************************************************************
        'メソッド名：CWeeklyTimerSettingのクローン作成メソッド
        '機能    　：クラスのディープコピーを作る
        '引数    　：N/A
        '戻り値    ：クローンを作成して返す
        'その他    ：N/A
        '****************************************************************************
        Public Function Copy() As CWeeklyTimerSetting
            Dim objCopyData As New CWeeklyTimerSetting()
            With objCopyData
                ' Enable and Week are assigned directly, not through CDefineItem.Copy.
                .Enable = Me.Enable
                .Week = Me.Week
                ' The time copies are new COnTime and COffTime objects. Assigning OnTime.Hour on
                ' the copy therefore leaves the source's OnTime untouched, unlike Enable and Week
                ' above, which come from plain assignment.
                .OnTime = Me.OnTime.Copy()
                .OffTime = Me.OffTime.Copy()
            End With

            Return objCopyData
        End Function

        '****************************************************************************
        'メソッド名：CWeeklyTimerSettingの比較メソッド
        '機能    　：クラスの値を比較
        '引数    　：objInfo CWeeklyTimerSetting クラス
        '戻り値    ：比較した結果
        'その他    ：N/A
        '****************************************************************************
        Public Overloads Function Equals(ByVal objInfo As CWeeklyTimerSetting) As Boolean

            ' For example, two entries that differ only in OffTime pass the Enable, Week and
            ' OnTime checks, and COffTime.Equals then decides the result. objInfo must not be
            ' Nothing.
            If Not Me.Enable.Equals(objInfo.Enable) Then Return False
            If Not Me.Week.Equals(objInfo.Week) Then Return False
            If Not Me.OnTime.Equals(objInfo.OnTime) Then Return False
            If Not Me.OffTime.Equals(objInfo.OffTime) Then Return False

            ' Reached only when all four parts compared equal.
            Return True
        End Function
    End Class
End Namespace
