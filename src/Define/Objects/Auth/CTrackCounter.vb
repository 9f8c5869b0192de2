' Collects the counters recorded for one track: its type and ID as CDefineItem values, and five
' counter lists covering totals, copy, print, scan/fax and total size. All seven members are
' created on construction, so a new instance can be copied or compared immediately. Copy assigns
' the two identifying items directly and duplicates each list through that list's own Copy. Equals
' compares the same seven members in declaration order and returns False at the first difference.
Option Strict On
Option Explicit On
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Collection.Auth
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Auth.Parameter.TrackCounter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Auth
    ''' <summary>
    ''' トラックカウンター
    ''' </summary>
    Public Class CTrackCounter
        ''' <summary>
        ''' トラックID種別
        ''' </summary>
        Private myTrackType As New CDefineItem
        ''' <summary>
        ''' トラックID.
        ''' </summary>
        Private myTrackID As New CDefineItem
        ''' <summary>
        ''' トータル集計リスト
        ''' </summary>
        Private myTotalCounterList As New CTotalCounterList
        ''' <summary>
        ''' コピー集計リスト
        ''' </summary>
        Private myCopyCounterList As New CCopyCounterList
        ''' <summary>
        ''' 印刷集計リスト
        ''' </summary>
        Private myPrintCounterList As New CPrintCounterList
        ''' <summary>
        ''' スキャン/Fax集計リスト
        ''' </summary>
        Private myScanFaxCounterList As New CScanFaxCounterList
        ''' <summary>
        ''' トータルサイズ集計リスト
        ''' </summary>
        Private myTotalSizeCounterList As New CTotalSizeCounterList


        ''' <summary>
        ''' The setter accepts Nothing; Equals would then throw at TrackType.Equals, while Copy
        ''' would carry the Nothing across.
        ''' </summary>
        Public Property TrackType() As CDefineItem
            Get
                Return Me.myTrackType
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myTrackType = Value
            End Set
        End Property

        Public Property TrackID() As CDefineItem
            Get
                Return Me.myTrackID
            End Get
            Set(ByVal Value As CDefineItem)
                Me.myTrackID = Value
            End Set
        End Property

        ''' <summary>
        ''' Replacing a list with Nothing makes both Copy and Equals throw, since both call into
        ''' every list without a check.
        ''' </summary>
        Public Property TotalCounterList() As CTotalCounterList
            Get
                Return Me.myTotalCounterList
            End Get
            Set(ByVal Value As CTotalCounterList)
                Me.myTotalCounterList = Value
            End Set
        End Property

        Public Property CopyCounterList() As CCopyCounterList
            Get
                Return Me.myCopyCounterList
            End Get
            Set(ByVal Value As CCopyCounterList)
                Me.myCopyCounterList = Value
            End Set
        End Property

        Public Property PrintCounterList() As CPrintCounterList
            Get
                Return Me.myPrintCounterList
            End Get
            Set(ByVal Value As CPrintCounterList)
                Me.myPrintCounterList = Value
            End Set
        End Property

        Public Property ScanFaxCounterList() As CScanFaxCounterList
            Get
                Return Me.myScanFaxCounterList
            End Get
            Set(ByVal Value As CScanFaxCounterList)
                Me.myScanFaxCounterList = Value
            End Set
        End Property

        Public Property TotalSizeCounterList() As CTotalSizeCounterList
            Get
                Return Me.myTotalSizeCounterList
            End Get
            Set(ByVal Value As CTotalSizeCounterList)
                Me.myTotalSizeCounterList = Value
            End Set
        End Property

        ''' <summary>
        ''' デフォルトコンストラクタ.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' CTrackCounterコピー関数.
        ''' </summary>
        Public Function Copy() As CTrackCounter
            ' The default lists created with this instance are discarded as each property is
            ' overwritten below.
            Dim bClass As New CTrackCounter
            With bClass
                ' TrackType and TrackID are assigned without calling Copy, unlike the lists that
                ' follow.
                .TrackType = Me.TrackType
                .TrackID = Me.TrackID
                ' Each list handles its own duplication; for the copy and print lists, that means
                ' passing the array size item across and duplicating their single counter object.
                .TotalCounterList = Me.TotalCounterList.Copy
                .CopyCounterList = Me.CopyCounterList.Copy
                .PrintCounterList = Me.PrintCounterList.Copy
                .ScanFaxCounterList = Me.ScanFaxCounterList.Copy
                .TotalSizeCounterList = Me.TotalSizeCounterList.Copy
            End With
            Copy = bClass
        End Function

        ''' <summary>
        ''' CTrackCounter比較関数.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CTrackCounter) As Boolean
            ' objInfo must not be Nothing, since its members are read without a check. The
            ' identifying items are compared first, so counters of different tracks are rejected
            ' before any list is examined.
            With objInfo
                If (Me.TrackType.Equals(.TrackType) = False) Then Return False
                If (Me.TrackID.Equals(.TrackID) = False) Then Return False
                If (Me.TotalCounterList.Equals(.TotalCounterList) = False) Then Return False
                If (Me.CopyCounterList.Equals(.CopyCounterList) = False) Then Return False
                If (Me.PrintCounterList.Equals(.PrintCounterList) = False) Then Return False
                If (Me.ScanFaxCounterList.Equals(.ScanFaxCounterList) = False) Then Return False
                If (Me.TotalSizeCounterList.Equals(.TotalSizeCounterList) = False) Then Return False
            End With

            ' True only after all seven members have matched.
            Equals = True
        End Function

    End Class
End Namespace
