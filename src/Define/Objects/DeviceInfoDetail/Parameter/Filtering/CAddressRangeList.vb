' Pairs an ArraySize item with exactly one CAddressRange object; despite the name, it holds no
' collection. The constructor creates both, Copy assigns ArraySize directly and duplicates the
' range through CAddressRange.Copy, and Equals compares ArraySize and then the range. CAdmission
' and CRejection each own one of these.
Imports System.Xml.Serialization
Namespace Define.Objects.DeviceInfoDetail.Parameter.Filtering

    ''' <summary>
    ''' AddressRangeList情報を表すクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CAddressRangeList
#Region "コンストラクタ"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            Me.myArraySize = New Define.Objects.Defines.Parameter.CDefineItem

            ' Only a single range is created. The property type is CAddressRange, not a list, so
            ' only one range is ever held.
            Me.myAddressRange = New CAddressRange
        End Sub
#End Region

#Region "メソッド"
        ''' <summary>
        ''' 自クラスのコピーを生成して返す
        ''' </summary>
        ''' <returns>生成したコピー</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CAddressRangeList
            ' ArraySize is assigned as it stands, while AddressRange is duplicated through its own
            ' Copy. If AddressRange was set to Nothing, this throws.
            Dim myAddressRangeList As New CAddressRangeList
            With myAddressRangeList
                .ArraySize = Me.ArraySize
                .AddressRange = Me.AddressRange.Copy()
            End With
            Return myAddressRangeList
        End Function

        ''' <summary>
        ''' 二つのオブジェクトが等しいかを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象のオブジェクト</param>
        ''' <returns>二つのオブジェクトが等しいかを表す真偽値</returns>
        ''' <remarks>要素が一つでも異なれば、等しくないと判断する</remarks>
        Public Overloads Function Equals(ByVal objInfo As CAddressRangeList) As Boolean
            ' Compares ArraySize first and then delegates to CAddressRange.Equals, which compares
            ' Index, StartAddress and EndAddress. Any single difference returns False.
            With objInfo
                If Not (Me.ArraySize.Equals(.ArraySize)) Then Return False
                If Not (Me.AddressRange.Equals(.AddressRange)) Then Return False
            End With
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
        Public Property ArraySize() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myArraySize
            End Get
            Set(ByVal objInfo As Define.Objects.Defines.Parameter.CDefineItem)
                Me.myArraySize = objInfo
            End Set
        End Property
        Private myArraySize As Define.Objects.Defines.Parameter.CDefineItem


        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property AddressRange() As CAddressRange
            Get
                Return Me.myAddressRange
            End Get
            Set(ByVal objInfo As CAddressRange)
                Me.myAddressRange = objInfo
            End Set
        End Property
        Private myAddressRange As CAddressRange
#End Region

    End Class
End Namespace
