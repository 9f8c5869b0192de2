' Holds the Hour and Minute items of an off time and is used by CLunchTime and
' CWeeklyTimerSetting. It is structurally identical to COnTime but a separate type, so its typed
' Equals takes only another COffTime. The class stores whatever items it is given and enforces no
' hour or minute range itself.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer

    Public Class COffTime

        '*****************************************************************
        '変数定義
        '*****************************************************************
        Private myHour As CDefineItem     'Hour情報
        Private myMinute As CDefineItem     'Minute情報

#Region "メンバー変数アクセサー設定"
        Public Property Hour() As CDefineItem
            Get
                Return myHour
            End Get
            Set(value As CDefineItem)
                myHour = value
            End Set
        End Property
        ''' <summary>
        ''' Both setters store their values unchecked. A Nothing in either makes Equals throw.
        ''' </summary>
        Public Property Minute() As CDefineItem
            Get
                Return myMinute
            End Get
            Set(value As CDefineItem)
                myMinute = value
            End Set
        End Property
#End Region

        '****************************************************************************
        'メソッド名：COffTimeのコンストラクタ
        '機能    　：クラスの初期処理
        '引数    　：N/A
        '戻り値    ：N/A
        'その他    ：N/A
        '****************************************************************************
        Public Sub New()
            ' Creating both items here means the COffTime built by CLunchTime and
            ' CWeeklyTimerSetting constructors is ready to compare.
            myHour = New CDefineItem()        'Hour情報
            myMinute = New CDefineItem()        'Minute情報
        End Sub

        '****************************************************************************
        'メソッド名：COffTimeのクローン作成メソッド
        '機能    　：クラスのディープコピーを作る
        '引数    　：N/A
        '戻り値    ：クローンを作成して返す
        'その他    ：N/A
        '****************************************************************************
        Public Function Copy() As COffTime
            Dim objCopyData As New COffTime()
            With objCopyData
                ' Hour and Minute are assigned as they are, not through CDefineItem.Copy. This is
                ' the step that CLunchTime.Copy and CWeeklyTimerSetting.Copy reach for their
                ' off-time child.
                .Hour = Me.Hour
                .Minute = Me.Minute
            End With

            Return objCopyData
        End Function

        '****************************************************************************
        'メソッド名：COffTimeの比較メソッド
        '機能    　：クラスの値を比較
        '引数    　：objInfo COffTime クラス
        '戻り値    ：比較した結果
        'その他    ：N/A
        '****************************************************************************
        Public Overloads Function Equals(ByVal objInfo As COffTime) As Boolean

            ' Hour is compared before Minute. For example, equal Hour items with different Minute
            ' items pass the first check and fail on the second. objInfo must not be Nothing.
            If Not Me.Hour.Equals(objInfo.Hour) Then Return False
            If Not Me.Minute.Equals(objInfo.Minute) Then Return False

            ' Reached only when both Hour and Minute compared equal.
            Return True
        End Function
    End Class
End Namespace
