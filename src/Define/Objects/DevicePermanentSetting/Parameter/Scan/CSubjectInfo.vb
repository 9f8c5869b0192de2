' Holds three CDefineItem values, SubjectNo, Entry and SubjectTitle, and is the single element
' held by CSubjectInfoList. Like CRealTwainDefault, and unlike CEmail, CPrefixInfo and the timer
' classes, its Copy calls CDefineItem.Copy on every item instead of plain assignment. Equals
' compares the three items in declaration order and stops at the first difference.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.DevicePermanentSetting.Parameter.Scan

    Public Class CSubjectInfo

        '*****************************************************************
        '変数定義
        '*****************************************************************
        Private mySubjectNo As CDefineItem     'SubjectNo情報
        Private myEntry As CDefineItem     'Entry情報
        ''' <summary>
        ''' All three fields are read by Copy and by Equals, so none of them may be Nothing when
        ''' either is called.
        ''' </summary>
        Private mySubjectTitle As CDefineItem     'SubjectTitle情報

#Region "メンバー変数アクセサー設定"
        Public Property SubjectNo() As CDefineItem
            Get
                Return mySubjectNo
            End Get
            Set(value As CDefineItem)
                mySubjectNo = value
            End Set
        End Property
        Public Property Entry() As CDefineItem
            Get
                Return myEntry
            End Get
            Set(value As CDefineItem)
                myEntry = value
            End Set
        End Property
        ''' <summary>
        ''' Each of the three setters stores its value with no check, so the rule above is left to
        ''' callers.
        ''' </summary>
        Public Property SubjectTitle() As CDefineItem
            Get
                Return mySubjectTitle
            End Get
            Set(value As CDefineItem)
                mySubjectTitle = value
            End Set
        End Property
#End Region

        '****************************************************************************
        'メソッド名：CSubjectInfoのコンストラクタ
        '機能    　：クラスの初期処理
        '引数    　：N/A
        '戻り値    ：N/A
        'その他    ：N/A
        '****************************************************************************
        Public Sub New()
            ' All three items are created so that a new instance can be copied or compared
            ' straight away.
            mySubjectNo = New CDefineItem()        'SubjectNo情報
            myEntry = New CDefineItem()        'Entry情報
            mySubjectTitle = New CDefineItem()        'SubjectTitle情報
        End Sub

        '****************************************************************************
        'メソッド名：CSubjectInfoのクローン作成メソッド
        '機能    　：クラスのディープコピーを作る
        '引数    　：N/A
        '戻り値    ：クローンを作成して返す
        'その他    ：N/A
        '****************************************************************************
        Public Function Copy() As CSubjectInfo
            Dim objCopyData As New CSubjectInfo()
            With objCopyData
                ' Each item goes through CDefineItem.Copy. As a result, CSubjectInfoList.Copy,
                ' which calls this method, reaches CDefineItem.Copy for all three items.
                .SubjectNo = Me.SubjectNo.Copy()
                .Entry = Me.Entry.Copy()
                .SubjectTitle = Me.SubjectTitle.Copy()
            End With

            Return objCopyData
        End Function

        '****************************************************************************
        'メソッド名：CSubjectInfoの比較メソッド
        '機能    　：クラスの値を比較
        '引数    　：objInfo CSubjectInfo クラス
        '戻り値    ：比較した結果
        'その他    ：N/A
        '****************************************************************************
        Public Overloads Function Equals(ByVal objInfo As CSubjectInfo) As Boolean

            ' For example, with equal SubjectNo and different Entry, the method returns False at
            ' the second check and never compares SubjectTitle. objInfo must not be Nothing.
            If Not Me.SubjectNo.Equals(objInfo.SubjectNo) Then Return False
            If Not Me.Entry.Equals(objInfo.Entry) Then Return False
            If Not Me.SubjectTitle.Equals(objInfo.SubjectTitle) Then Return False

            ' Reached only when all three items compared equal.
            Return True
        End Function
    End Class
End Namespace
