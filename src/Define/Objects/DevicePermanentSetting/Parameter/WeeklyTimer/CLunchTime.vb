' Groups an Enable item with an on time and an off time. Each time is a COnTime or COffTime
' holding Hour and Minute items. Copy uses plain assignment for Enable and the child types' own
' Copy for the two times. Equals compares Enable, then OnTime, then OffTime, returning False at
' the first mismatch. Apart from Week, it has the same shape as CWeeklyTimerSetting.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer

    Public Class CLunchTime

        '*****************************************************************
        '変数定義
        '*****************************************************************
        Private myEnable As CDefineItem     'Enable情報
        Private myOnTime As COnTime     'OnTime情報
        ''' <summary>
        ''' OnTime and OffTime have distinct types, so an off time cannot be stored in the OnTime
        ''' field by mistake.
        ''' </summary>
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
        Public Property OnTime() As COnTime
            Get
                Return myOnTime
            End Get
            Set(value As COnTime)
                myOnTime = value
            End Set
        End Property
        ''' <summary>
        ''' Like the other setters, this one stores its value unchecked. A Nothing here makes Copy
        ''' and Equals throw when they call into OffTime.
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
        'メソッド名：CLunchTimeのコンストラクタ
        '機能    　：クラスの初期処理
        '引数    　：N/A
        '戻り値    ：N/A
        'その他    ：N/A
        '****************************************************************************
        Public Sub New()
            ' Every child is created here, so a new instance can go straight into Copy or Equals.
            myEnable = New CDefineItem()        'Enable情報
            myOnTime = New COnTime()        'OnTime情報
            myOffTime = New COffTime()        'OffTime情報
        End Sub

        '****************************************************************************
        'メソッド名：CLunchTimeのクローン作成メソッド
        '機能    　：クラスのディープコピーを作る
        '引数    　：N/A
        '戻り値    ：クローンを作成して返す
        'その他    ：N/A
        '****************************************************************************
        Public Function Copy() As CLunchTime
            Dim objCopyData As New CLunchTime()
            With objCopyData
                ' Enable is assigned as it is. The two time objects below are replaced by fresh
                ' copies, although those copies in turn take Hour and Minute by plain assignment.
                .Enable = Me.Enable
                .OnTime = Me.OnTime.Copy()
                .OffTime = Me.OffTime.Copy()
            End With

            Return objCopyData
        End Function

        '****************************************************************************
        'メソッド名：CLunchTimeの比較メソッド
        '機能    　：クラスの値を比較
        '引数    　：objInfo CLunchTime クラス
        '戻り値    ：比較した結果
        'その他    ：N/A
        '****************************************************************************
        Public Overloads Function Equals(ByVal objInfo As CLunchTime) As Boolean

            ' For example, if Enable matches and OnTime differs only in Minute, COnTime.Equals
            ' returns False after comparing Hour and Minute, and OffTime is never examined.
            ' objInfo must not be Nothing.
            If Not Me.Enable.Equals(objInfo.Enable) Then Return False
            If Not Me.OnTime.Equals(objInfo.OnTime) Then Return False
            If Not Me.OffTime.Equals(objInfo.OffTime) Then Return False

            ' Reached only when Enable and both times compared equal.
            Return True
        End Function
    End Class
End Namespace
