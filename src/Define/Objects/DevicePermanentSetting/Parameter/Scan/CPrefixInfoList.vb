' Holds an ArraySize item next to exactly one CPrefixInfo. There is no collection here, only this
' single element object. Copy and Equals call into the element's own Copy and Equals, so any
' change to how CPrefixInfo copies or compares also changes this class.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.DevicePermanentSetting.Parameter.Scan

    Public Class CPrefixInfoList

        '*****************************************************************
        '変数定義
        '*****************************************************************
        Private myArraySize As CDefineItem     'ArraySize情報
        ''' <summary>
        ''' Only one element is stored whatever ArraySize holds. Nothing in this class ties the two
        ''' together.
        ''' </summary>
        Private myPrefixInfo As CPrefixInfo     'PrefixInfo情報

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
        ''' The setter stores its value unchecked. Setting Nothing makes both Copy and Equals throw,
        ''' because they call members on the element.
        ''' </summary>
        Public Property PrefixInfo() As CPrefixInfo
            Get
                Return myPrefixInfo
            End Get
            Set(value As CPrefixInfo)
                myPrefixInfo = value
            End Set
        End Property
#End Region

        '****************************************************************************
        'メソッド名：CPrefixInfoListのコンストラクタ
        '機能    　：クラスの初期処理
        '引数    　：N/A
        '戻り値    ：N/A
        'その他    ：N/A
        '****************************************************************************
        Public Sub New()
            myArraySize = New CDefineItem()        'ArraySize情報
            ' Both children are built up front, so they are not Nothing unless a setter later
            ' assigns Nothing.
            myPrefixInfo = New CPrefixInfo()        'PrefixInfo情報
        End Sub

        '****************************************************************************
        'メソッド名：CPrefixInfoListのクローン作成メソッド
        '機能    　：クラスのディープコピーを作る
        '引数    　：N/A
        '戻り値    ：クローンを作成して返す
        'その他    ：N/A
        '****************************************************************************
        Public Function Copy() As CPrefixInfoList
            Dim objCopyData As New CPrefixInfoList()
            With objCopyData
                ' ArraySize is assigned directly, while PrefixInfo is copied on the next line. The
                ' new object gets its own CPrefixInfo but receives ArraySize by plain assignment.
                .ArraySize = Me.ArraySize
                .PrefixInfo = Me.PrefixInfo.Copy()
            End With

            Return objCopyData
        End Function

        '****************************************************************************
        'メソッド名：CPrefixInfoListの比較メソッド
        '機能    　：クラスの値を比較
        '引数    　：objInfo CPrefixInfoList クラス
        '戻り値    ：比較した結果
        'その他    ：N/A
        '****************************************************************************
        Public Overloads Function Equals(ByVal objInfo As CPrefixInfoList) As Boolean

            ' ArraySize is checked before the element. A mismatch in ArraySize returns False
            ' without comparing the Index and Prefix inside PrefixInfo.
            If Not Me.ArraySize.Equals(objInfo.ArraySize) Then Return False
            If Not Me.PrefixInfo.Equals(objInfo.PrefixInfo) Then Return False

            ' Reached only when ArraySize and the whole element compared equal.
            Return True
        End Function
    End Class
End Namespace
