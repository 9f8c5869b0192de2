' Describes one address range as three items: Index, StartAddress and EndAddress. The constructor
' creates the three items, Copy assigns them onto a new instance, and Equals compares them in that
' order, stopping at the first mismatch. The constructor comes after the properties in the source,
' which has no effect on behaviour.
Imports System.Xml.Serialization

Namespace Define.Objects.DeviceInfoDetail.Parameter.Filtering

    ''' <summary>
    ''' AddressRange情報を表すクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CAddressRange

#Region "メソッド"
        ''' <summary>
        ''' 自クラスのコピーを生成して返す
        ''' </summary>
        ''' <returns>生成したコピー</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CAddressRange
            ' All three items are assigned directly, and the fresh items from the constructor are
            ' discarded.
            Dim myAddressRange As New CAddressRange
            With myAddressRange
                .Index = Me.Index
                .StartAddress = Me.StartAddress
                .EndAddress = Me.EndAddress
            End With
            Return myAddressRange
        End Function

        ''' <summary>
        ''' 二つのオブジェクトが等しいかを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象のオブジェクト</param>
        ''' <returns>二つのオブジェクトが等しいかを表す真偽値</returns>
        ''' <remarks>要素が一つでも異なれば、等しくないと判断する</remarks>
        Public Overloads Function Equals(ByVal objInfo As CAddressRange) As Boolean
            ' The argument must not be Nothing. Index is compared first, so two ranges with equal
            ' addresses but different Index values are unequal. Comparison stops at the first
            ' differing item.
            With objInfo
                If Not (Me.Index.Equals(.Index)) Then Return False
                If Not (Me.StartAddress.Equals(.StartAddress)) Then Return False
                If Not (Me.EndAddress.Equals(.EndAddress)) Then Return False
            End With
            ' Reached only when Index, StartAddress and EndAddress all match.
            Return True
        End Function
#End Region

#Region "プロパティ"


        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Index() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myIndex
            End Get
            Set(ByVal objInfo As Define.Objects.Defines.Parameter.CDefineItem)
                Me.myIndex = objInfo
            End Set
        End Property
        Private myIndex As Define.Objects.Defines.Parameter.CDefineItem


        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property StartAddress() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myStartAddress
            End Get
            Set(ByVal objInfo As Define.Objects.Defines.Parameter.CDefineItem)
                Me.myStartAddress = objInfo
            End Set
        End Property
        Private myStartAddress As Define.Objects.Defines.Parameter.CDefineItem

        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property EndAddress() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myEndAddress
            End Get
            Set(ByVal objInfo As Define.Objects.Defines.Parameter.CDefineItem)
                Me.myEndAddress = objInfo
            End Set
        End Property
        Private myEndAddress As Define.Objects.Defines.Parameter.CDefineItem

#End Region

#Region "コンストラクタ"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Creates all three items here, because Copy and Equals read every one of them with no
            ' null checks.
            Me.myIndex = New Define.Objects.Defines.Parameter.CDefineItem
            Me.myStartAddress = New Define.Objects.Defines.Parameter.CDefineItem
            Me.myEndAddress = New Define.Objects.Defines.Parameter.CDefineItem

        End Sub
#End Region


    End Class
End Namespace
