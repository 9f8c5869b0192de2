' Holds an ArraySize item next to exactly one CWorkingDay. There is no collection here, only this
' single element. Copy gives the element its own CWorkingDay through CWorkingDay.Copy and carries
' ArraySize over by plain assignment. Equals checks ArraySize first and then the element's Day and
' Enable.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.DevicePermanentSetting.Parameter.WorkingDayInf

    Public Class CWorkingDaySettingList

        '*****************************************************************
        '変数定義
        '*****************************************************************
        Private myArraySize As CDefineItem     'ArraySize情報
        ''' <summary>
        ''' Only one CWorkingDay is stored whatever ArraySize holds. Nothing here ties the two
        ''' together.
        ''' </summary>
        Private myWorkingDay As CWorkingDay     'WorkingDay情報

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
        ''' The setter stores its value unchecked. Setting Nothing makes Copy and Equals throw,
        ''' because both call members on the element.
        ''' </summary>
        Public Property WorkingDay() As CWorkingDay
            Get
                Return myWorkingDay
            End Get
            Set(value As CWorkingDay)
                myWorkingDay = value
            End Set
        End Property
#End Region

        '****************************************************************************
        'メソッド名：CWorkingDaySettingListのコンストラクタ
        '機能    　：クラスの初期処理
        '引数    　：N/A
        '戻り値    ：N/A
        'その他    ：N/A
        '****************************************************************************
        Public Sub New()
            myArraySize = New CDefineItem()        'ArraySize情報
            ' Both children are built up front, so a fresh list can be copied or compared at once.
            myWorkingDay = New CWorkingDay()        'WorkingDay情報
        End Sub

        '****************************************************************************
        'メソッド名：CWorkingDaySettingListのクローン作成メソッド
        '機能    　：クラスのディープコピーを作る
        '引数    　：N/A
        '戻り値    ：クローンを作成して返す
        'その他    ：N/A
        '****************************************************************************
        Public Function Copy() As CWorkingDaySettingList
            Dim objCopyData As New CWorkingDaySettingList()
            With objCopyData
                ' ArraySize is assigned directly, while the element on the next line is copied.
                .ArraySize = Me.ArraySize
                ' The new list gets its own CWorkingDay object, but that object's Day and Enable
                ' come from plain assignment inside CWorkingDay.Copy.
                .WorkingDay = Me.WorkingDay.Copy()
            End With

            Return objCopyData
        End Function

        '****************************************************************************
        'メソッド名：CWorkingDaySettingListの比較メソッド
        '機能    　：クラスの値を比較
        '引数    　：objInfo CWorkingDaySettingList クラス
        '戻り値    ：比較した結果
        'その他    ：N/A
        '****************************************************************************
        Public Overloads Function Equals(ByVal objInfo As CWorkingDaySettingList) As Boolean

            ' A mismatch in ArraySize returns False before Day and Enable inside WorkingDay are
            ' compared. objInfo must not be Nothing.
            If Not Me.ArraySize.Equals(objInfo.ArraySize) Then Return False
            If Not Me.WorkingDay.Equals(objInfo.WorkingDay) Then Return False

            Return True
        End Function
    End Class
End Namespace
