' Holds an Enable item and a Password item. Both are created by the constructor and passed to a
' new instance by plain assignment in Copy. Both must match for Equals to return True. The class
' keeps no rule linking the two items; it only stores and compares them.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer

    Public Class COverTime

        '*****************************************************************
        '変数定義
        '*****************************************************************
        Private myEnable As CDefineItem     'Enable情報
        Private myPassword As CDefineItem     'Password情報

#Region "メンバー変数アクセサー設定"
        Public Property Enable() As CDefineItem
            Get
                Return myEnable
            End Get
            Set(value As CDefineItem)
                myEnable = value
            End Set
        End Property
        ''' <summary>
        ''' Like Enable, this setter stores its value with no check. A Nothing here makes Equals
        ''' throw when it calls Password.Equals.
        ''' </summary>
        Public Property Password() As CDefineItem
            Get
                Return myPassword
            End Get
            Set(value As CDefineItem)
                myPassword = value
            End Set
        End Property
#End Region

        '****************************************************************************
        'メソッド名：COverTimeのコンストラクタ
        '機能    　：クラスの初期処理
        '引数    　：N/A
        '戻り値    ：N/A
        'その他    ：N/A
        '****************************************************************************
        Public Sub New()
            ' Creating both items here lets Copy and Equals run on a new instance without checking
            ' for Nothing.
            myEnable = New CDefineItem()        'Enable情報
            myPassword = New CDefineItem()        'Password情報
        End Sub

        '****************************************************************************
        'メソッド名：COverTimeのクローン作成メソッド
        '機能    　：クラスのディープコピーを作る
        '引数    　：N/A
        '戻り値    ：クローンを作成して返す
        'その他    ：N/A
        '****************************************************************************
        Public Function Copy() As COverTime
            Dim objCopyData As New COverTime()
            With objCopyData
                ' Both items are assigned as they are rather than through CDefineItem.Copy, and
                ' they replace the ones the constructor of objCopyData just made.
                .Enable = Me.Enable
                .Password = Me.Password
            End With

            Return objCopyData
        End Function

        '****************************************************************************
        'メソッド名：COverTimeの比較メソッド
        '機能    　：クラスの値を比較
        '引数    　：objInfo COverTime クラス
        '戻り値    ：比較した結果
        'その他    ：N/A
        '****************************************************************************
        Public Overloads Function Equals(ByVal objInfo As COverTime) As Boolean

            ' Enable is checked first. Two objects whose Enable items differ return False without
            ' comparing Password. objInfo must not be Nothing.
            If Not Me.Enable.Equals(objInfo.Enable) Then Return False
            If Not Me.Password.Equals(objInfo.Password) Then Return False

            ' Reached only when both items compared equal.
            Return True
        End Function
    End Class
End Namespace
