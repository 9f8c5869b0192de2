' Heads the scan default chain. It owns one CSendDetailMode, which owns one CEmail holding
' SubjectNo and ContentNo. Copy and Equals each pass down this chain. Copying a CScanDefault
' therefore makes new CSendDetailMode and CEmail objects, and comparing two ends in CEmail's item
' comparisons.
Namespace Define.Objects.DevicePermanentSetting.Parameter.Scan

    Public Class CScanDefault

        '*****************************************************************
        '変数定義
        '*****************************************************************
        Private mySendDetailMode As CSendDetailMode     'CSendDetailMode情報

#Region "メンバー変数アクセサー設定"
        ''' <summary>
        ''' The setter does not check its value. Setting Nothing makes Copy and Equals throw,
        ''' because both call members on this child.
        ''' </summary>
        Public Property SendDetailMode() As CSendDetailMode
            Get
                Return mySendDetailMode
            End Get
            Set(value As CSendDetailMode)
                mySendDetailMode = value
            End Set
        End Property
#End Region

        '****************************************************************************
        'メソッド名：CScanDefaultのコンストラクタ
        '機能    　：クラスの初期処理
        '引数    　：N/A
        '戻り値    ：N/A
        'その他    ：N/A
        '****************************************************************************
        Public Sub New()
            ' Building the child here means a fresh CScanDefault already has the full chain down
            ' to the CEmail items.
            mySendDetailMode = New CSendDetailMode()        'SendDetailMode情報
        End Sub

        '****************************************************************************
        'メソッド名：CScanDefaultのクローン作成メソッド
        '機能    　：クラスのディープコピーを作る
        '引数    　：N/A
        '戻り値    ：クローンを作成して返す
        'その他    ：N/A
        '****************************************************************************
        Public Function Copy() As CScanDefault
            Dim objCopyData As New CScanDefault()
            With objCopyData
                ' The child copy replaces the one the constructor just made, so that constructed
                ' child is discarded.
                .SendDetailMode = Me.SendDetailMode.Copy()
            End With

            Return objCopyData
        End Function

        '****************************************************************************
        'メソッド名：CScanDefaultの比較メソッド
        '機能    　：クラスの値を比較
        '引数    　：objInfo CScanDefault クラス
        '戻り値    ：比較した結果
        'その他    ：N/A
        '****************************************************************************
        Public Overloads Function Equals(ByVal objInfo As CScanDefault) As Boolean

            ' objInfo must not be Nothing. The result is False as soon as CEmail finds SubjectNo
            ' or ContentNo different.
            If Not Me.SendDetailMode.Equals(objInfo.SendDetailMode) Then Return False

            Return True
        End Function
    End Class
End Namespace
