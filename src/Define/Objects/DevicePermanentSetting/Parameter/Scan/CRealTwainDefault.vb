Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.DevicePermanentSetting.Parameter.Scan

    ''' <summary>
    ''' RealTwain defaults, holding only the panel lock timeout item.
    ''' </summary>
    Public Class CRealTwainDefault

        '*****************************************************************
        '変数定義
        '*****************************************************************
        Private myPanelLockTimeOut As CDefineItem     'PanelLockTimeOut情報

#Region "メンバー変数アクセサー設定"
        Public Property PanelLockTimeOut() As CDefineItem
            Get
                Return myPanelLockTimeOut
            End Get
            Set(value As CDefineItem)
                myPanelLockTimeOut = value
            End Set
        End Property
#End Region

        '****************************************************************************
        'メソッド名：CRealTwainDefaultのコンストラクタ
        '機能    　：クラスの初期処理
        '引数    　：N/A
        '戻り値    ：N/A
        'その他    ：N/A
        '****************************************************************************
        Public Sub New()
            ' Created here so that Copy and Equals can use PanelLockTimeOut without checking for
            ' Nothing.
            myPanelLockTimeOut = New CDefineItem()        'PanelLockTimeOut情報
        End Sub

        '****************************************************************************
        'メソッド名：CRealTwainDefaultのクローン作成メソッド
        '機能    　：クラスのディープコピーを作る
        '引数    　：N/A
        '戻り値    ：クローンを作成して返す
        'その他    ：N/A
        '****************************************************************************
        Public Function Copy() As CRealTwainDefault
            ' The default item from this constructor is replaced on the next line.
            Dim objCopyData As New CRealTwainDefault()
            With objCopyData
                ' PanelLockTimeOut is copied so the two objects do not share the item.
                .PanelLockTimeOut = Me.PanelLockTimeOut.Copy()
            End With

            Return objCopyData
        End Function

        '****************************************************************************
        'メソッド名：CRealTwainDefaultの比較メソッド
        '機能    　：クラスの値を比較
        '引数    　：objInfo CRealTwainDefault クラス
        '戻り値    ：比較した結果
        'その他    ：N/A
        '****************************************************************************
        Public Overloads Function Equals(ByVal objInfo As CRealTwainDefault) As Boolean

            ' The result depends only on PanelLockTimeOut. objInfo must not be Nothing. Because
            ' this overloads rather than overrides, Object.Equals and GetHashCode are unaffected.
            If Not Me.PanelLockTimeOut.Equals(objInfo.PanelLockTimeOut) Then Return False

            Return True
        End Function
    End Class
End Namespace
