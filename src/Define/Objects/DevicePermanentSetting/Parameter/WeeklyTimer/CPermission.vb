' Holds two CDefineItem values, FaxPrint and PcPrint. The constructor creates both items, Copy
' moves them into a new instance by plain assignment, and Equals requires both to match. No
' ordering or dependency exists between the two items apart from FaxPrint being compared first.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.DevicePermanentSetting.Parameter.WeeklyTimer

    Public Class CPermission

        '*****************************************************************
        '変数定義
        '*****************************************************************
        Private myFaxPrint As CDefineItem     'FaxPrint情報
        Private myPcPrint As CDefineItem     'PcPrint情報

#Region "メンバー変数アクセサー設定"
        Public Property FaxPrint() As CDefineItem
            Get
                Return myFaxPrint
            End Get
            Set(value As CDefineItem)
                myFaxPrint = value
            End Set
        End Property
        ''' <summary>
        ''' Both setters store their values unchecked. A Nothing in either makes Equals throw when
        ''' it calls that item's Equals.
        ''' </summary>
        Public Property PcPrint() As CDefineItem
            Get
                Return myPcPrint
            End Get
            Set(value As CDefineItem)
                myPcPrint = value
            End Set
        End Property
#End Region

        '****************************************************************************
        'メソッド名：CPermissionのコンストラクタ
        '機能    　：クラスの初期処理
        '引数    　：N/A
        '戻り値    ：N/A
        'その他    ：N/A
        '****************************************************************************
        Public Sub New()
            ' Creating both items here lets Copy and Equals run on a new instance without checking
            ' for Nothing.
            myFaxPrint = New CDefineItem()        'FaxPrint情報
            myPcPrint = New CDefineItem()        'PcPrint情報
        End Sub

        '****************************************************************************
        'メソッド名：CPermissionのクローン作成メソッド
        '機能    　：クラスのディープコピーを作る
        '引数    　：N/A
        '戻り値    ：クローンを作成して返す
        'その他    ：N/A
        '****************************************************************************
        Public Function Copy() As CPermission
            Dim objCopyData As New CPermission()
            With objCopyData
                ' Both items are assigned as they are rather than through CDefineItem.Copy. They
                ' replace the items the constructor of objCopyData just made.
                .FaxPrint = Me.FaxPrint
                .PcPrint = Me.PcPrint
            End With

            Return objCopyData
        End Function

        '****************************************************************************
        'メソッド名：CPermissionの比較メソッド
        '機能    　：クラスの値を比較
        '引数    　：objInfo CPermission クラス
        '戻り値    ：比較した結果
        'その他    ：N/A
        '****************************************************************************
        Public Overloads Function Equals(ByVal objInfo As CPermission) As Boolean

            ' For example, when FaxPrint differs the method returns False at once and PcPrint is
            ' never compared. objInfo must not be Nothing.
            If Not Me.FaxPrint.Equals(objInfo.FaxPrint) Then Return False
            If Not Me.PcPrint.Equals(objInfo.PcPrint) Then Return False

            ' Reached only when both items compared equal.
            Return True
        End Function
    End Class
End Namespace
