' Holds two CDefineItem values, SubjectNo and ContentNo, and is the leaf reached from CScanDefault
' through CSendDetailMode. The constructor fills both fields, so Copy and Equals can call members
' on them without a null check. Copy builds a fresh instance and fills it from this one. Equals
' compares field by field and stops at the first difference.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.DevicePermanentSetting.Parameter.Scan

    Public Class CEmail

        '*****************************************************************
        '変数定義
        '*****************************************************************
        Private mySubjectNo As CDefineItem     'SubjectNo情報
        Private myContentNo As CDefineItem     'ContentNo情報

#Region "メンバー変数アクセサー設定"
        ''' <summary>
        ''' The setter stores whatever it is given with no check. If SubjectNo is set to Nothing,
        ''' Equals throws when it calls SubjectNo.Equals on this side.
        ''' </summary>
        Public Property SubjectNo() As CDefineItem
            Get
                Return mySubjectNo
            End Get
            Set(value As CDefineItem)
                mySubjectNo = value
            End Set
        End Property
        Public Property ContentNo() As CDefineItem
            Get
                Return myContentNo
            End Get
            Set(value As CDefineItem)
                myContentNo = value
            End Set
        End Property
#End Region

        '****************************************************************************
        'メソッド名：CEmailのコンストラクタ
        '機能    　：クラスの初期処理
        '引数    　：N/A
        '戻り値    ：N/A
        'その他    ：N/A
        '****************************************************************************
        Public Sub New()
            mySubjectNo = New CDefineItem()        'SubjectNo情報
            myContentNo = New CDefineItem()        'ContentNo情報
        End Sub

        '****************************************************************************
        'メソッド名：CEmailのクローン作成メソッド
        '機能    　：クラスのディープコピーを作る
        '引数    　：N/A
        '戻り値    ：クローンを作成して返す
        'その他    ：N/A
        '****************************************************************************
        Public Function Copy() As CEmail
            Dim objCopyData As New CEmail()
            With objCopyData
                ' Both items are assigned as they are, without calling CDefineItem.Copy as
                ' CSubjectInfo does. They replace the items that the constructor of objCopyData
                ' has just created.
                .SubjectNo = Me.SubjectNo
                .ContentNo = Me.ContentNo
            End With

            Return objCopyData
        End Function

        '****************************************************************************
        'メソッド名：CEmailの比較メソッド
        '機能    　：クラスの値を比較
        '引数    　：objInfo CEmail クラス
        '戻り値    ：比較した結果
        'その他    ：N/A
        '****************************************************************************
        Public Overloads Function Equals(ByVal objInfo As CEmail) As Boolean

            ' objInfo must not be Nothing, because its properties are read without a check. This
            ' is an Overloads and not an Overrides, so a caller whose argument is typed as Object
            ' reaches the inherited Object.Equals, which compares references.
            If Not Me.SubjectNo.Equals(objInfo.SubjectNo) Then Return False
            If Not Me.ContentNo.Equals(objInfo.ContentNo) Then Return False

            Return True
        End Function
    End Class
End Namespace
