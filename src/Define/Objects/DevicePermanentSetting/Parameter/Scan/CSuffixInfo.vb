' Pairs an Index item with a Suffix item and serves as the single element held by CSuffixInfoList.
' It has the same shape as CPrefixInfo but is a separate type, so the two cannot stand in for each
' other. Copy moves both items into a new instance by plain assignment. Equals checks Index before
' Suffix.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.DevicePermanentSetting.Parameter.Scan

    Public Class CSuffixInfo

        '*****************************************************************
        '変数定義
        '*****************************************************************
        Private myIndex As CDefineItem     'Index情報
        Private mySuffix As CDefineItem     'Suffix情報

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
        ''' when it calls Suffix.Equals.
        ''' </summary>
        Public Property Suffix() As CDefineItem
            Get
                Return mySuffix
            End Get
            Set(value As CDefineItem)
                mySuffix = value
            End Set
        End Property
#End Region

        '****************************************************************************
        'メソッド名：CSuffixInfoのコンストラクタ
        '機能    　：クラスの初期処理
        '引数    　：N/A
        '戻り値    ：N/A
        'その他    ：N/A
        '****************************************************************************
        Public Sub New()
            ' Creating both items here lets Copy and Equals use them on a fresh instance without
            ' checking for Nothing.
            myIndex = New CDefineItem()        'Index情報
            mySuffix = New CDefineItem()        'Suffix情報
        End Sub

        '****************************************************************************
        'メソッド名：CSuffixInfoのクローン作成メソッド
        '機能    　：クラスのディープコピーを作る
        '引数    　：N/A
        '戻り値    ：クローンを作成して返す
        'その他    ：N/A
        '****************************************************************************
        Public Function Copy() As CSuffixInfo
            Dim objCopyData As New CSuffixInfo()
            With objCopyData
                ' Index and Suffix are assigned directly instead of through CDefineItem.Copy.
                ' CSuffixInfoList.Copy receives a new CSuffixInfo from this method, but the items
                ' inside it come from plain assignment of this object's items.
                .Index = Me.Index
                .Suffix = Me.Suffix
            End With

            Return objCopyData
        End Function

        '****************************************************************************
        'メソッド名：CSuffixInfoの比較メソッド
        '機能    　：クラスの値を比較
        '引数    　：objInfo CSuffixInfo クラス
        '戻り値    ：比較した結果
        'その他    ：N/A
        '****************************************************************************
        Public Overloads Function Equals(ByVal objInfo As CSuffixInfo) As Boolean

            ' When Index differs, the method returns False without evaluating Suffix. objInfo must
            ' not be Nothing.
            If Not Me.Index.Equals(objInfo.Index) Then Return False
            If Not Me.Suffix.Equals(objInfo.Suffix) Then Return False

            ' Reached only when both items compared equal.
            Return True
        End Function
    End Class
End Namespace
