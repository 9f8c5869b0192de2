' Holds five CDefineItem values named Resol200_100, Resol200_200, Resol300_300, Resol400_400 and
' Resol600_600, each created with the object. Copy builds a new CResolutionCapability carrying the
' same five items. Equals compares them in that fixed order and returns False at the first one
' whose CDefineItem.Equals fails. Adding a sixth property means extending the field list, Copy and
' Equals together; otherwise the new property stays at its initial item in copies and is ignored
' by comparison.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.Abbr
    ''' <summary>
    ''' CResolutionCapability Define
    ''' </summary>
    Public Class CResolutionCapability

#Region "Declaration and Definition"

        ''' <summary>
        ''' Initialized here so none of the five properties is Nothing until a caller sets one that
        ''' way.
        ''' </summary>
        Private myResol200_100 As CDefineItem = New CDefineItem
        Public Property Resol200_100() As CDefineItem
            Get
                Return myResol200_100
            End Get
            Set(ByVal value As CDefineItem)
                myResol200_100 = value
            End Set
        End Property

        Private myResol200_200 As CDefineItem = New CDefineItem
        Public Property Resol200_200() As CDefineItem
            Get
                Return myResol200_200
            End Get
            Set(ByVal value As CDefineItem)
                myResol200_200 = value
            End Set
        End Property

        Private myResol300_300 As CDefineItem = New CDefineItem
        Public Property Resol300_300() As CDefineItem
            Get
                Return myResol300_300
            End Get
            Set(ByVal value As CDefineItem)
                myResol300_300 = value
            End Set
        End Property

        Private myResol400_400 As CDefineItem = New CDefineItem
        Public Property Resol400_400() As CDefineItem
            Get
                Return myResol400_400
            End Get
            Set(ByVal value As CDefineItem)
                myResol400_400 = value
            End Set
        End Property

        Private myResol600_600 As CDefineItem = New CDefineItem
        Public Property Resol600_600() As CDefineItem
            Get
                Return myResol600_600
            End Get
            Set(ByVal value As CDefineItem)
                myResol600_600 = value
            End Set
        End Property

#End Region

#Region "Copy"

        ''' <summary>
        ''' Copy object CResolutionCapability
        ''' </summary>
        ''' <returns>New object CResolutionCapability</returns>
        Public Function Copy() As CResolutionCapability
            ' Define new CResolutionCapability
            Dim objDes As CResolutionCapability = New CResolutionCapability
            ' Copy property
            With objDes
                ' Five direct assignments with no nested Copy call; the initial items made by the
                ' new object's field initializers are replaced.
                .Resol200_100 = Me.Resol200_100
                .Resol200_200 = Me.Resol200_200
                .Resol300_300 = Me.Resol300_300
                .Resol400_400 = Me.Resol400_400
                .Resol600_600 = Me.Resol600_600
            End With
            ' Return CResolutionCapability
            Return objDes
        End Function

#End Region

#Region "Compare"

        ''' <summary>
        ''' Compare CResolutionCapability
        ''' </summary>
        ''' <param name="objInfo">Another object CResolutionCapability</param>
        ''' <returns>True: when equals/False: when others</returns>
        Public Function Equals(ByVal objInfo As CResolutionCapability) As Boolean

            ' A Nothing argument is not guarded against and fails with NullReferenceException on
            ' the first read.
            Dim objSrc As CResolutionCapability = objInfo

            ' Worked case: objects equal except for Resol400_400 run four comparisons, the first
            ' three passing and the fourth returning False, so Resol600_600 is never examined.
            If Not Me.Resol200_100.Equals(objSrc.Resol200_100) Then Return False
            If Not Me.Resol200_200.Equals(objSrc.Resol200_200) Then Return False
            If Not Me.Resol300_300.Equals(objSrc.Resol300_300) Then Return False
            If Not Me.Resol400_400.Equals(objSrc.Resol400_400) Then Return False
            If Not Me.Resol600_600.Equals(objSrc.Resol600_600) Then Return False

            ' True only after all five comparisons succeed.
            Return True
        End Function

#End Region

    End Class ' ClassEnd
End Namespace
