' Has the same shape as CAdmission: an Enable item plus one CAddressRangeList, created in the
' constructor, duplicated by Copy and compared by Equals. Because it is a separate type, Equals
' accepts only another CRejection. A CAdmission passed to it would reach only the inherited
' Object.Equals.
Imports System.Xml.Serialization

Namespace Define.Objects.DeviceInfoDetail.Parameter.Filtering

    ''' <summary>
    ''' Rejection情報を表すクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CRejection
        ''' <summary>
        ''' Both fields are created here, so Copy and Equals work on a new instance without null
        ''' checks.
        ''' </summary>
        Public Sub New()
            Me.myEnable = New Define.Objects.Defines.Parameter.CDefineItem

            Me.myAddressRangeList = New CAddressRangeList
        End Sub

#Region "メソッド"
        ''' <summary>
        ''' 自クラスのコピーを生成して返す
        ''' </summary>
        ''' <returns>生成したコピー</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CRejection
            ' Enable is assigned directly, and the list and its single range are duplicated
            ' through their own Copy methods.
            Dim myRejection As New CRejection
            With myRejection
                .Enable = Me.Enable
                .AddressRangeList = Me.AddressRangeList.Copy()
            End With
            Return myRejection
        End Function

        ''' <summary>
        ''' 二つのオブジェクトが等しいかを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象のオブジェクト</param>
        ''' <returns>二つのオブジェクトが等しいかを表す真偽値</returns>
        ''' <remarks>要素が一つでも異なれば、等しくないと判断する</remarks>
        Public Overloads Function Equals(ByVal objInfo As CRejection) As Boolean
            ' Enable is compared first, then the list, stopping at the first difference. A Nothing
            ' argument raises NullReferenceException.
            With objInfo
                If Not (Me.Enable.Equals(.Enable)) Then Return False
                If Not (Me.AddressRangeList.Equals(.AddressRangeList)) Then Return False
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
        Public Property Enable() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myEnable
            End Get
            Set(ByVal objInfo As Define.Objects.Defines.Parameter.CDefineItem)
                Me.myEnable = objInfo
            End Set
        End Property
        Private myEnable As Define.Objects.Defines.Parameter.CDefineItem


        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property AddressRangeList() As CAddressRangeList
            Get
                Return Me.myAddressRangeList
            End Get
            Set(ByVal objInfo As CAddressRangeList)
                Me.myAddressRangeList = objInfo
            End Set
        End Property
        Private myAddressRangeList As CAddressRangeList
#End Region

    End Class
End Namespace
