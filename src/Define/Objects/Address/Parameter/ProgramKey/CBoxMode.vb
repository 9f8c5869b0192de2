' Holds the box destination settings, a box name item and a box ID item, and is the type
' CAddressInfo keeps in its BoxMode property. Copy creates a new CBoxMode from the same two items,
' which is how CAddressInfo.Copy obtains a distinct BoxMode.
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter


Namespace Define.Objects.Address.Parameter.ProgramKey

#Region "BOX情報"
    ''' <summary>
    ''' BOX情報
    ''' </summary>
    Public Class CBoxMode
#Region "初期化"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
        End Sub
#End Region

#Region "プロパティー"
        ''' <summary>
        'BOX名
        ''' </summary>
        Private myName As New CDefineItem
        ''' <summary>
        ''' BOX名
        ''' </summary>
        Public Property Name() As CDefineItem
            Get
                Return myName
            End Get
            Set(ByVal value As CDefineItem)
                myName = value
            End Set
        End Property

        ''' <summary>
        'BOXID
        ''' </summary>
        Private myBoxID As New CDefineItem
        ''' <summary>
        ''' BOXID
        ''' </summary>
        Public Property BoxID() As CDefineItem
            Get
                Return myBoxID
            End Get
            Set(ByVal value As CDefineItem)
                myBoxID = value
            End Set
        End Property
#End Region


#Region "Copy"
        ''' <summary>
        '''Copy
        ''' </summary>
        Public Function Copy() As CBoxMode
            Dim objInfo As New CBoxMode
            With objInfo
                ' Name and BoxID are assigned as they are, without a per-item Copy.
                .Name = Me.Name
                .BoxID = Me.BoxID
            End With
            Return objInfo
        End Function
#End Region

#Region "Equals"
        ''' <summary>
        ''' Equals
        ''' </summary>
        Public Function Equals(ByVal objInfo As CBoxMode) As Boolean
            ' Name is compared before BoxID, and a Nothing argument throws at .Name rather than
            ' returning False.
            With objInfo
                'BOX名
                If Me.Name.Equals(.Name) = False Then
                    Return False
                End If
                'BOXID
                If Me.BoxID.Equals(.BoxID) = False Then
                    Return False
                End If
            End With
            ' Two boxes with the same name but different IDs fail at the BoxID check and return
            ' False, so True means both items matched.
            Return True
        End Function
#End Region
    End Class
#End Region
End Namespace
