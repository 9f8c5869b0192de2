' Holds a Desired and a Current item as a pair, so the two values can be copied and compared
' together. The constructor creates both items, Copy assigns them onto a new CZone, and Equals
' compares Desired first and then Current, returning False at the first mismatch. Neither method
' checks for Nothing.
Imports System.Xml.Serialization
Namespace Define.Objects.DeviceInfoDetail.Parameter.AppleTalk
    ''' <summary>
    ''' Zone情報を表すクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CZone

#Region "コンストラクタ"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Both items are created so that Equals can call Desired.Equals and Current.Equals on
            ' a new CZone without a NullReferenceException.
            Me.myDesired = New Define.Objects.Defines.Parameter.CDefineItem
            Me.myCurrent = New Define.Objects.Defines.Parameter.CDefineItem
        End Sub
#End Region

#Region "メソッド"

        ''' <summary>
        ''' 自クラスのコピーを生成して返す
        ''' </summary>
        ''' <returns>生成したコピー</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CZone
            ' Both items are assigned as they stand, with no Copy call, because CZone has no
            ' nested objects to duplicate.
            Dim myZone As New CZone
            With myZone
                .Desired = Me.Desired
                .Current = Me.Current
            End With
            Return myZone
        End Function

        ''' <summary>
        ''' 二つのオブジェクトが等しいかを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象のオブジェクト</param>
        ''' <returns>二つのオブジェクトが等しいかを表す真偽値</returns>
        ''' <remarks>要素が一つでも異なれば、等しくないと判断する</remarks>
        Public Overloads Function Equals(ByVal objInfo As CZone) As Boolean
            ' A Nothing argument throws. If Desired differs, Current is never compared. Overloads
            ' leaves Object.Equals as reference equality.
            With objInfo
                If Not (Me.Desired.Equals(.Desired)) Then Return False
                If Not (Me.Current.Equals(.Current)) Then Return False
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
        Public Property Desired() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myDesired
            End Get
            Set(ByVal objInfo As Define.Objects.Defines.Parameter.CDefineItem)
                Me.myDesired = objInfo
            End Set
        End Property
        Private myDesired As Define.Objects.Defines.Parameter.CDefineItem

        ''' <summary>
        ''' Current情報を表すプロパティ
        ''' </summary>
        Public Property Current() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myCurrent
            End Get
            Set(ByVal objInfo As Define.Objects.Defines.Parameter.CDefineItem)
                Me.myCurrent = objInfo
            End Set
        End Property
        Private myCurrent As Define.Objects.Defines.Parameter.CDefineItem


#End Region

    End Class

End Namespace
