' Holds a ServerAddress item and a PortNo item. The constructor creates both, Copy assigns them
' onto a new CProxy, and Equals compares ServerAddress before PortNo, returning False at the first
' mismatch. There are no nested objects, so no Copy call is made on anything the proxy holds.
Imports System.Xml.Serialization
Namespace Define.Objects.DeviceInfoDetail.Parameter.FtpClient

    ''' <summary>
    ''' Proxy情報を表すクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CProxy
        ''' <summary>
        ''' Both items are created so a new CProxy can be copied or compared at once without a
        ''' NullReferenceException.
        ''' </summary>
        Public Sub New()
            Me.myServerAddress = New Define.Objects.Defines.Parameter.CDefineItem

            Me.myPortNo = New Define.Objects.Defines.Parameter.CDefineItem
        End Sub

#Region "メソッド"
        ''' <summary>
        ''' 自クラスのコピーを生成して返す
        ''' </summary>
        ''' <returns>生成したコピー</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CProxy
            ' Both items are assigned as they stand, and the items made by the new instance's
            ' constructor are replaced.
            Dim myProxy As New CProxy
            With myProxy
                .ServerAddress = Me.ServerAddress
                .PortNo = Me.PortNo
            End With
            Return myProxy
        End Function

        ''' <summary>
        ''' 二つのオブジェクトが等しいかを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象のオブジェクト</param>
        ''' <returns>二つのオブジェクトが等しいかを表す真偽値</returns>
        ''' <remarks>要素が一つでも異なれば、等しくないと判断する</remarks>
        Public Overloads Function Equals(ByVal objInfo As CProxy) As Boolean
            ' The argument must not be Nothing. If ServerAddress differs, PortNo is never
            ' compared. Overloads leaves Object.Equals as reference equality.
            With objInfo
                If Not (Me.ServerAddress.Equals(.ServerAddress)) Then Return False
                If Not (Me.PortNo.Equals(.PortNo)) Then Return False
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
        Public Property ServerAddress() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myServerAddress
            End Get
            Set(ByVal objInfo As Define.Objects.Defines.Parameter.CDefineItem)
                Me.myServerAddress = objInfo
            End Set
        End Property
        Private myServerAddress As Define.Objects.Defines.Parameter.CDefineItem

        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property PortNo() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myPortNo
            End Get
            Set(ByVal objInfo As Define.Objects.Defines.Parameter.CDefineItem)
                Me.myPortNo = objInfo
            End Set
        End Property
        Private myPortNo As Define.Objects.Defines.Parameter.CDefineItem
#End Region
    End Class

End Namespace
