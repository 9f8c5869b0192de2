' Pairs an Index item with a Prefix item and serves as the single element held by CPrefixInfoList.
' Both fields start as new CDefineItem objects. Copy moves them into a new instance by plain
' assignment. Equals requires both to match, checking Index before Prefix.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.DevicePermanentSetting.Parameter.Scan

    Public Class CPrefixInfo

        '*****************************************************************
        '変数定義
        '*****************************************************************
        Private myIndex As CDefineItem     'Index情報
        Private myPrefix As CDefineItem     'Prefix情報

#Region "メンバー変数アクセサー設定"
        Public Property Index() As CDefineItem
            Get
                Return myIndex
            End Get
            Set(value As CDefineItem)
                myIndex = value
            End Set
        End Property
        ''' <summary>
        ''' Like Index, this setter stores its value unchecked. A Nothing here makes Equals throw
        ''' when it calls Prefix.Equals.
        ''' </summary>
        Public Property Prefix() As CDefineItem
            Get
                Return myPrefix
            End Get
            Set(value As CDefineItem)
                myPrefix = value
            End Set
        End Property
#End Region

        '****************************************************************************
        'メソッド名：CPrefixInfoのコンストラクタ
        '機能    　：クラスの初期処理
        '引数    　：N/A
        '戻り値    ：N/A
        'その他    ：N/A
        '****************************************************************************
        Public Sub New()
            ' Creating both items here lets Copy and Equals use them on a fresh instance without
            ' checking for Nothing.
            myIndex = New CDefineItem()        'Index情報
            myPrefix = New CDefineItem()        'Prefix情報
        End Sub

        '****************************************************************************
        'メソッド名：CPrefixInfoのクローン作成メソッド
        '機能    　：クラスのディープコピーを作る
        '引数    　：N/A
        '戻り値    ：クローンを作成して返す
        'その他    ：N/A
        '****************************************************************************
        Public Function Copy() As CPrefixInfo
            Dim objCopyData As New CPrefixInfo()
            With objCopyData
                ' Index and Prefix are assigned directly instead of through CDefineItem.Copy.
                ' CPrefixInfoList.Copy receives a new CPrefixInfo from this method, but the items
                ' inside it come from plain assignment of this object's items.
                .Index = Me.Index
                .Prefix = Me.Prefix
            End With

            Return objCopyData
        End Function

        '****************************************************************************
        'メソッド名：CPrefixInfoの比較メソッド
        '機能    　：クラスの値を比較
        '引数    　：objInfo CPrefixInfo クラス
        '戻り値    ：比較した結果
        'その他    ：N/A
        '****************************************************************************
        Public Overloads Function Equals(ByVal objInfo As CPrefixInfo) As Boolean

            ' When Index differs, the method returns False without evaluating Prefix. objInfo must
            ' not be Nothing.
            If Not Me.Index.Equals(objInfo.Index) Then Return False
            If Not Me.Prefix.Equals(objInfo.Prefix) Then Return False

            ' Reached only when both items compared equal.
            Return True
        End Function
    End Class
End Namespace
