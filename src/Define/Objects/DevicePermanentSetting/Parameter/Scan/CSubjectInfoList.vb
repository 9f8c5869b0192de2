' Holds an ArraySize item next to exactly one CSubjectInfo. There is no collection here, only this
' single element. Copy gives the element its own copy through CSubjectInfo.Copy, while ArraySize
' is carried over by plain assignment. Equals checks ArraySize first and then defers to the
' element's three-item comparison.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.DevicePermanentSetting.Parameter.Scan

    Public Class CSubjectInfoList

        '*****************************************************************
        '変数定義
        '*****************************************************************
        Private myArraySize As CDefineItem     'ArraySize情報
        ''' <summary>
        ''' Only one CSubjectInfo is stored whatever ArraySize holds. Nothing here ties the two
        ''' together.
        ''' </summary>
        Private mySubjectInfo As CSubjectInfo     'SubjectInfo情報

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
        Public Property SubjectInfo() As CSubjectInfo
            Get
                Return mySubjectInfo
            End Get
            Set(value As CSubjectInfo)
                mySubjectInfo = value
            End Set
        End Property
#End Region

        '****************************************************************************
        'メソッド名：CSubjectInfoListのコンストラクタ
        '機能    　：クラスの初期処理
        '引数    　：N/A
        '戻り値    ：N/A
        'その他    ：N/A
        '****************************************************************************
        Public Sub New()
            myArraySize = New CDefineItem()        'ArraySize情報
            ' Both children are created here, so a fresh list can be copied or compared at once.
            mySubjectInfo = New CSubjectInfo()        'SubjectInfo情報
        End Sub

        '****************************************************************************
        'メソッド名：CSubjectInfoListのクローン作成メソッド
        '機能    　：クラスのディープコピーを作る
        '引数    　：N/A
        '戻り値    ：クローンを作成して返す
        'その他    ：N/A
        '****************************************************************************
        Public Function Copy() As CSubjectInfoList
            Dim objCopyData As New CSubjectInfoList()
            With objCopyData
                ' ArraySize is assigned directly, even though CSubjectInfo copies its own items
                ' with CDefineItem.Copy. The two levels therefore handle CDefineItem values
                ' differently.
                .ArraySize = Me.ArraySize
                .SubjectInfo = Me.SubjectInfo.Copy()
            End With

            Return objCopyData
        End Function

        '****************************************************************************
        'メソッド名：CSubjectInfoListの比較メソッド
        '機能    　：クラスの値を比較
        '引数    　：objInfo CSubjectInfoList クラス
        '戻り値    ：比較した結果
        'その他    ：N/A
        '****************************************************************************
        Public Overloads Function Equals(ByVal objInfo As CSubjectInfoList) As Boolean

            ' A mismatch in ArraySize returns False before any of the three items inside
            ' SubjectInfo are compared. objInfo must not be Nothing.
            If Not Me.ArraySize.Equals(objInfo.ArraySize) Then Return False
            If Not Me.SubjectInfo.Equals(objInfo.SubjectInfo) Then Return False

            ' Reached only when ArraySize and all three element items compared equal.
            Return True
        End Function
    End Class
End Namespace
