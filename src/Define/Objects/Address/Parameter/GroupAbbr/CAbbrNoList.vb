' Holds an ArraySize item and an AbbrNo item, both CDefineItem created with the object; Copy
' carries both into a new CAbbrNoList and Equals compares ArraySize before AbbrNo.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.GroupAbbr
    ''' <summary>
    ''' AbbrNoList Define
    ''' </summary>
    Public Class CAbbrNoList

#Region "Declaration and Definition"
        Private myArraySize As CDefineItem = New CDefineItem
        Public Property ArraySize() As CDefineItem
            Get
                Return myArraySize
            End Get
            Set(ByVal value As CDefineItem)
                myArraySize = value
            End Set
        End Property

        Private myAbbrNo As CDefineItem = New CDefineItem
        Public Property AbbrNo() As CDefineItem
            Get
                Return myAbbrNo
            End Get
            Set(ByVal value As CDefineItem)
                myAbbrNo = value
            End Set
        End Property

#End Region

#Region "Copy"

        ''' <summary>
        ''' Copy object CAbbrNoList
        ''' </summary>
        ''' <returns>New object CAbbrNoList</returns>
        Public Function Copy() As CAbbrNoList
            'Define new CAbbrNoList
            Dim objAbbrNoList As CAbbrNoList = New CAbbrNoList
            'Copy property
            With objAbbrNoList
                ' Both items are assigned as-is with no Copy call on CDefineItem; the new list's
                ' own initial items are replaced.
                .ArraySize = Me.ArraySize
                .AbbrNo = Me.AbbrNo
            End With
            ' Return object
            Return objAbbrNoList
        End Function

#End Region

#Region "Compare"
        ''' <summary>
        ''' Compare CAbbrNoList
        ''' </summary>
        ''' <param name="objInfo">CAbbrNoList object</param>
        ''' <returns>True: when equal, False: when different</returns>
        Public Function Equals(ByVal objInfo As CAbbrNoList) As Boolean
            ' Named objOwn but holds the argument, not this object; a Nothing argument is not
            ' checked and fails at objOwn.ArraySize.
            Dim objOwn As CAbbrNoList = objInfo

            ' A mismatch in ArraySize returns False at once, so AbbrNo is compared only when the
            ' two ArraySize items are equal by CDefineItem.Equals.
            If Not Me.ArraySize.Equals(objOwn.ArraySize) Then Return False
            If Not Me.AbbrNo.Equals(objOwn.AbbrNo) Then Return False

            Return True
        End Function
#End Region

    End Class
End Namespace
