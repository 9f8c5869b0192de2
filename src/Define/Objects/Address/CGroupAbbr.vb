' Holds one GroupAbbr record: three CDefineItem values and a CAbbrNoList. The constructor creates
' every member. Copy shares the three items with the new record but takes the list through its own
' Copy. Equals checks the members in order and returns False at the first one that differs.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Address.Parameter.GroupAbbr
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address
    Public Class CGroupAbbr

        '機能：短縮グループの格納クラス

#Region "メンバー"
        Private myGroupAbbrNo As CDefineItem
        Private myName As CDefineItem
        Private mySendGroup As CDefineItem
        Private myAbbrNoList As CAbbrNoList

#End Region

#Region "プロパティ機能"
#Region "短縮グループナンバー"
        Public Property GroupAbbrNo() As CDefineItem
            Get
                ' Getterの実装
                Return Me.myGroupAbbrNo
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myGroupAbbrNo = Value
            End Set
        End Property
#End Region

#Region "名称"
        Public Property Name() As CDefineItem
            Get
                ' Getterの実装
                Return Me.myName
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myName = Value
            End Set
        End Property
#End Region

#Region "SendGroup設定"
        Public Property SendGroup() As CDefineItem
            Get
                ' Getterの実装
                Return Me.mySendGroup
            End Get
            Set(ByVal Value As CDefineItem)
                Me.mySendGroup = Value
            End Set
        End Property
#End Region

#Region "短縮番号リスト"
        Public Property AbbrNoList() As CAbbrNoList
            Get
                ' Getterの実装
                Return Me.myAbbrNoList
            End Get
            Set(ByVal Value As CAbbrNoList)
                Me.myAbbrNoList = Value
            End Set
        End Property
#End Region
        Public Sub New()

            myGroupAbbrNo = New CDefineItem
            myName = New CDefineItem
            mySendGroup = New CDefineItem
            ' Copy and Equals call AbbrNoList methods directly, so a setter that stores Nothing
            ' here makes both raise NullReferenceException.
            myAbbrNoList = New CAbbrNoList

        End Sub

#End Region

#Region "内部処理"
        'short name
        Public Function Copy() As CGroupAbbr
            Dim dstObj As New CGroupAbbr

            With dstObj
                ' GroupAbbrNo, Name and SendGroup are assigned by reference, so the copy and this
                ' record share those three items.
                .GroupAbbrNo = Me.GroupAbbrNo
                .Name = Me.Name
                .SendGroup = Me.SendGroup
                ' The list alone goes through its own Copy instead of being shared by reference.
                .AbbrNoList = Me.AbbrNoList.Copy
            End With
            Return dstObj
        End Function

        'short name
        Public Function Equals(ByVal objInfo As CGroupAbbr) As Boolean
            ' This Equals takes a CGroupAbbr and does not override Object.Equals. A Nothing
            ' argument raises NullReferenceException at the first member access below.
            Dim srcObj As CGroupAbbr
            srcObj = objInfo

            With srcObj
                If Me.GroupAbbrNo.Equals(.GroupAbbrNo) = False Then
                    Return False
                End If
                If Me.Name.Equals(.Name) = False Then
                    Return False
                End If
                If Me.SendGroup.Equals(.SendGroup) = False Then
                    Return False
                End If
                ' The list is compared last, so its own Equals decides the result only once the
                ' three items already match.
                If Me.AbbrNoList.Equals(.AbbrNoList) = False Then
                    Return False
                End If
            End With

            ' Reached only after all four member comparisons return True.
            Return True
        End Function
#End Region

    End Class
End Namespace
