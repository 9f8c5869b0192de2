' Middle link between CScanDefault and CEmail, holding one Email child. It adds no data of its
' own. Copy and Equals forward to CEmail, so each result depends wholly on CEmail's.
Namespace Define.Objects.DevicePermanentSetting.Parameter.Scan

    Public Class CSendDetailMode

        '*****************************************************************
        '変数定義
        '*****************************************************************
        Private myEmail As CEmail     'Email情報

#Region "メンバー変数アクセサー設定"
        ''' <summary>
        ''' The setter stores its value unchecked. A Nothing here makes Copy and Equals throw.
        ''' </summary>
        Public Property Email() As CEmail
            Get
                Return myEmail
            End Get
            Set(value As CEmail)
                myEmail = value
            End Set
        End Property
#End Region

        '****************************************************************************
        'メソッド名：CSendDetailModeのコンストラクタ
        '機能    　：クラスの初期処理
        '引数    　：N/A
        '戻り値    ：N/A
        'その他    ：N/A
        '****************************************************************************
        Public Sub New()
            ' Creating the CEmail here also creates its two CDefineItem fields through the CEmail
            ' constructor.
            myEmail = New CEmail()        'Email情報
        End Sub

        '****************************************************************************
        'メソッド名：CSendDetailModeのクローン作成メソッド
        '機能    　：クラスのディープコピーを作る
        '引数    　：N/A
        '戻り値    ：クローンを作成して返す
        'その他    ：N/A
        '****************************************************************************
        Public Function Copy() As CSendDetailMode
            Dim objCopyData As New CSendDetailMode()
            With objCopyData
                ' CEmail.Copy returns a new CEmail whose SubjectNo and ContentNo are set by plain
                ' assignment from this one's.
                .Email = Me.Email.Copy()
            End With

            Return objCopyData
        End Function

        '****************************************************************************
        'メソッド名：CSendDetailModeの比較メソッド
        '機能    　：クラスの値を比較
        '引数    　：objInfo CSendDetailMode クラス
        '戻り値    ：比較した結果
        'その他    ：N/A
        '****************************************************************************
        Public Overloads Function Equals(ByVal objInfo As CSendDetailMode) As Boolean

            ' Two CSendDetailMode objects compare equal exactly when their Email children do.
            ' objInfo and both Email values must not be Nothing.
            If Not Me.Email.Equals(objInfo.Email) Then Return False

            Return True
        End Function
    End Class
End Namespace
