' Holds an ArraySize item next to exactly one CWeeklyTimerSetting. There is no collection here,
' only this single entry. Copy copies the entry through its own Copy and carries ArraySize over by
' plain assignment. Equals checks ArraySize and then defers to the entry's four-part comparison.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer

    Public Class CWeeklyTimerSettingList

        '*****************************************************************
        '変数定義
        '*****************************************************************
        Private myArraySize As CDefineItem     'ArraySize情報
        ''' <summary>
        ''' Only one entry is stored whatever ArraySize holds. Nothing here ties the two together.
        ''' </summary>
        Private myWeeklyTimerSetting As CWeeklyTimerSetting     'WeeklyTimerSetting情報

#Region "メンバー変数アクセサー設定"
        Public Property ArraySize() As CDefineItem
            Get
                Return myArraySize
            End Get
            Set(value As CDefineItem)
                myArraySize = value
            End Set
        End Property
        ''' <summary>
        ''' The setter stores its value unchecked. Setting Nothing makes Copy and Equals throw.
        ''' </summary>
        Public Property WeeklyTimerSetting() As CWeeklyTimerSetting
            Get
                Return myWeeklyTimerSetting
            End Get
            Set(value As CWeeklyTimerSetting)
                myWeeklyTimerSetting = value
            End Set
        End Property
#End Region

        '****************************************************************************
        'メソッド名：CWeeklyTimerSettingListのコンストラクタ
        '機能    　：クラスの初期処理
        '引数    　：N/A
        '戻り値    ：N/A
        'その他    ：N/A
        '****************************************************************************
        Public Sub New()
            myArraySize = New CDefineItem()        'ArraySize情報
            ' Creating the entry here also builds its COnTime and COffTime, so the whole tree
            ' exists from construction.
            myWeeklyTimerSetting = New CWeeklyTimerSetting()        'WeeklyTimerSetting情報
        End Sub

        '****************************************************************************
        'メソッド名：CWeeklyTimerSettingListのクローン作成メソッド
        '機能    　：クラスのディープコピーを作る
        '引数    　：N/A
        '戻り値    ：クローンを作成して返す
        'その他    ：N/A
        '****************************************************************************
        Public Function Copy() As CWeeklyTimerSettingList
            Dim objCopyData As New CWeeklyTimerSettingList()
            With objCopyData
                ' ArraySize is assigned directly, while the entry below is copied.
                .ArraySize = Me.ArraySize
                ' This copy reaches three levels: a new CWeeklyTimerSetting, then new COnTime and
                ' COffTime under it, and below those the Hour and Minute items by plain
                ' assignment.
                .WeeklyTimerSetting = Me.WeeklyTimerSetting.Copy()
            End With

            Return objCopyData
        End Function

        '****************************************************************************
        'メソッド名：CWeeklyTimerSettingListの比較メソッド
        '機能    　：クラスの値を比較
        '引数    　：objInfo CWeeklyTimerSettingList クラス
        '戻り値    ：比較した結果
        'その他    ：N/A
        '****************************************************************************
        Public Overloads Function Equals(ByVal objInfo As CWeeklyTimerSettingList) As Boolean

            ' A mismatch in ArraySize returns False before any part of the entry is compared.
            ' objInfo must not be Nothing.
            If Not Me.ArraySize.Equals(objInfo.ArraySize) Then Return False
            If Not Me.WeeklyTimerSetting.Equals(objInfo.WeeklyTimerSetting) Then Return False

            ' Reached only when ArraySize and every part of the entry compared equal.
            Return True
        End Function
    End Class
End Namespace
