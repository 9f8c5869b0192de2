' Pairs an Enable item with a Side item, both CDefineItem, and provides Copy to carry both into a
' new CInOutSide and Equals to compare them in that order; both fields start as new items, so
' neither is Nothing on a fresh object.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.Abbr
    ''' <summary>
    ''' CInOutSide Define
    ''' </summary>
    Public Class CInOutSide

#Region "Declaration and Definition"

        Private myEnable As CDefineItem = New CDefineItem
        Public Property Enable() As CDefineItem
            Get
                Return myEnable
            End Get
            Set(ByVal value As CDefineItem)
                myEnable = value
            End Set
        End Property

        Private mySide As CDefineItem = New CDefineItem
        Public Property Side() As CDefineItem
            Get
                Return mySide
            End Get
            Set(ByVal value As CDefineItem)
                mySide = value
            End Set
        End Property

#End Region

#Region "Copy"

        ''' <summary>
        ''' Copy object InOutSide
        ''' </summary>
        ''' <returns>New object InOutSide</returns>
        Public Function Copy() As CInOutSide
            ' Define new CInOutSide
            Dim objDes As CInOutSide = New CInOutSide
            ' Copy property
            With objDes
                ' Both items are assigned directly without calling a Copy on them, replacing the
                ' items the new object created for itself.
                .Enable = Me.Enable
                .Side = Me.Side
            End With
            ' Return CInOutSide
            Return objDes
        End Function

#End Region

#Region "Compare"
        ''' <summary>
        ''' Compare CInOutSide
        ''' </summary>
        ''' <param name="objInfo">Another object CInOutSide</param>
        ''' <returns>True: when equals/False: when others</returns>
        Public Function Equals(ByVal objInfo As CInOutSide) As Boolean

            ' No Nothing check; a Nothing argument fails with NullReferenceException when
            ' objSrc.Enable is read.
            Dim objSrc As CInOutSide = objInfo

            ' If Enable differs, Side is never compared and the result is False.
            If Not Me.Enable.Equals(objSrc.Enable) Then Return False
            If Not Me.Side.Equals(objSrc.Side) Then Return False

            Return True
        End Function

#End Region

    End Class ' ClassEnd
End Namespace
