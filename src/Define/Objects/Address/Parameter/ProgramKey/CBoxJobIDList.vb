' Carries an element-count item and a box job number item as a pair, with Copy and Equals over
' both. Despite the list naming, each member is a single CDefineItem. Nothing here links ArraySize
' to BoxJobID or checks one against the other.
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.ProgramKey
#Region "BOXジョブ番号リスト"
    ''' <summary>
    ''' BOXジョブ番号リスト
    ''' </summary>
    Public Class CBoxJobIDList
#Region "初期化"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
        End Sub
#End Region

#Region "プロパティー"
        ''' <summary>
        '要素数
        ''' </summary>
        Private myArraySize As New CDefineItem
        ''' <summary>
        ''' 要素数
        ''' </summary>
        Public Property ArraySize() As CDefineItem
            Get
                Return myArraySize
            End Get
            Set(ByVal value As CDefineItem)
                ' The setter accepts any item, so the count it carries is not recomputed or
                ' validated when BoxJobID changes.
                myArraySize = value
            End Set
        End Property

        ''' <summary>
        'BOXジョブ番号
        ''' </summary>
        Private myBoxJobID As New CDefineItem
        ''' <summary>
        ''' BOXジョブ番号
        ''' </summary>
        Public Property BoxJobID() As CDefineItem
            Get
                Return myBoxJobID
            End Get
            Set(ByVal value As CDefineItem)
                myBoxJobID = value
            End Set
        End Property
#End Region

#Region "Copy"
        ''' <summary>
        '''Copy
        ''' </summary>
        Public Function Copy() As CBoxJobIDList
            ' Both items are assigned into a new instance as they are.
            Dim objInfo As New CBoxJobIDList
            With objInfo
                .ArraySize = Me.ArraySize
                .BoxJobID = Me.BoxJobID
            End With
            Return objInfo
        End Function
#End Region

#Region "Equals"
        ''' <summary>
        ''' Equals
        ''' </summary>
        Public Function Equals(ByVal objInfo As CBoxJobIDList) As Boolean
            ' ArraySize is compared first, so two lists with different counts return False without
            ' BoxJobID being compared. A Nothing argument throws at .ArraySize.
            With objInfo
                '要素数
                If Me.ArraySize.Equals(.ArraySize) = False Then
                    Return False
                End If
                'BOXジョブ番号
                If Me.BoxJobID.Equals(.BoxJobID) = False Then
                    Return False
                End If
            End With
            Return True
        End Function
#End Region
    End Class
#End Region
End Namespace
