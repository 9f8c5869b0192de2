' Holds a Day item and an Enable item for one working day, and serves as the single element held
' by CWorkingDaySettingList. The constructor creates both items, Copy moves them into a new
' instance by plain assignment, and Equals requires both to match, checking Day before Enable.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.DevicePermanentSetting.Parameter.WorkingDayInf

    Public Class CWorkingDay

        '*****************************************************************
        '変数定義
        '*****************************************************************
        Private myDay As CDefineItem     'Day情報
        Private myEnable As CDefineItem     'Enable情報

#Region "メンバー変数アクセサー設定"
        Public Property Day() As CDefineItem
            Get
                Return myDay
            End Get
            Set(value As CDefineItem)
                myDay = value
            End Set
        End Property
        ''' <summary>
        ''' Both setters store their values unchecked. A Nothing in either makes Equals throw.
        ''' </summary>
        Public Property Enable() As CDefineItem
            Get
                Return myEnable
            End Get
            Set(value As CDefineItem)
                myEnable = value
            End Set
        End Property
#End Region

        '****************************************************************************
        'メソッド名：CWorkingDayのコンストラクタ
        '機能    　：クラスの初期処理
        '引数    　：N/A
        '戻り値    ：N/A
        'その他    ：N/A
        '****************************************************************************
        Public Sub New()
            ' Creating both items here lets Copy and Equals run on a new instance, including the
            ' one built by CWorkingDaySettingList, without checking for Nothing.
            myDay = New CDefineItem()        'Day情報
            myEnable = New CDefineItem()        'Enable情報
        End Sub

        '****************************************************************************
        'メソッド名：CWorkingDayのクローン作成メソッド
        '機能    　：クラスのディープコピーを作る
        '引数    　：N/A
        '戻り値    ：クローンを作成して返す
        'その他    ：N/A
        '****************************************************************************
        Public Function Copy() As CWorkingDay
            Dim objCopyData As New CWorkingDay()
            With objCopyData
                ' Day and Enable are assigned as they are rather than through CDefineItem.Copy.
                ' They replace the items the constructor of objCopyData just made.
                .Day = Me.Day
                .Enable = Me.Enable
            End With

            Return objCopyData
        End Function

        '****************************************************************************
        'メソッド名：CWorkingDayの比較メソッド
        '機能    　：クラスの値を比較
        '引数    　：objInfo CWorkingDay クラス
        '戻り値    ：比較した結果
        'その他    ：N/A
        '****************************************************************************
        Public Overloads Function Equals(ByVal objInfo As CWorkingDay) As Boolean

            ' For example, when Day differs the method returns False at once and Enable is never
            ' compared. objInfo must not be Nothing.
            If Not Me.Day.Equals(objInfo.Day) Then Return False
            If Not Me.Enable.Equals(objInfo.Enable) Then Return False

            ' Reached only when both items compared equal.
            Return True
        End Function
    End Class
End Namespace
