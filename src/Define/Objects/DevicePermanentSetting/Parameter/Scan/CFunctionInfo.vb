' Wraps one CRealTwainDefault so it can be copied and compared as a unit. The constructor creates
' the child, so it is not Nothing after construction. Copy delegates to CRealTwainDefault.Copy to
' get a separate child object, and Equals returns whatever the child's typed Equals returns.
Namespace Define.Objects.DevicePermanentSetting.Parameter.Scan

    Public Class CFunctionInfo

        '*****************************************************************
        '変数定義
        '*****************************************************************
        Private myRealTwainDefault As CRealTwainDefault     'RealTwainDefault情報

#Region "メンバー変数アクセサー設定"
        ''' <summary>
        ''' The setter does not check its value. Assigning Nothing makes both Copy and Equals throw,
        ''' because each calls a member on the child.
        ''' </summary>
        Public Property RealTwainDefault() As CRealTwainDefault
            Get
                Return myRealTwainDefault
            End Get
            Set(value As CRealTwainDefault)
                myRealTwainDefault = value
            End Set
        End Property
#End Region

        '****************************************************************************
        'メソッド名：CFunctionInfoのコンストラクタ
        '機能    　：クラスの初期処理
        '引数    　：N/A
        '戻り値    ：N/A
        'その他    ：N/A
        '****************************************************************************
        Public Sub New()
            ' Creating the child here gives a new instance a complete chain down to the
            ' PanelLockTimeOut item.
            myRealTwainDefault = New CRealTwainDefault()        'RealTwainDefault情報
        End Sub

        '****************************************************************************
        'メソッド名：CFunctionInfoのクローン作成メソッド
        '機能    　：クラスのディープコピーを作る
        '引数    　：N/A
        '戻り値    ：クローンを作成して返す
        'その他    ：N/A
        '****************************************************************************
        Public Function Copy() As CFunctionInfo
            Dim objCopyData As New CFunctionInfo()
            With objCopyData
                ' Calling Copy gives the new object its own CRealTwainDefault. Assigning
                ' PanelLockTimeOut on one object's child therefore does not reach the other's.
                .RealTwainDefault = Me.RealTwainDefault.Copy()
            End With

            Return objCopyData
        End Function

        '****************************************************************************
        'メソッド名：CFunctionInfoの比較メソッド
        '機能    　：クラスの値を比較
        '引数    　：objInfo CFunctionInfo クラス
        '戻り値    ：比較した結果
        'その他    ：N/A
        '****************************************************************************
        Public Overloads Function Equals(ByVal objInfo As CFunctionInfo) As Boolean

            ' objInfo must not be Nothing, because objInfo.RealTwainDefault is read without a
            ' check.
            If Not Me.RealTwainDefault.Equals(objInfo.RealTwainDefault) Then Return False

            Return True
        End Function
    End Class
End Namespace
