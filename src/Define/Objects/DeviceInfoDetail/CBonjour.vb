' Pairs the Enable and BonjourName definition items, with a shallow Copy and an Equals that
' compares both through CDefineItem.Equals. Both fields start as new CDefineItem objects.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.DeviceInfoDetail
Public Class CBonjour
    Private myEnable As New CDefineItem
    Private myBonjourName As New CDefineItem

    Public Property Enable() As CDefineItem
        Set(ByVal aryValue As CDefineItem)
            myEnable = aryValue
        End Set
        Get
            Return myEnable
        End Get
    End Property

    Public Property BonjourName() As CDefineItem
        Set(ByVal aryValue As CDefineItem)
            myBonjourName = aryValue
        End Set
        Get
            Return myBonjourName
        End Get
    End Property

    Public Function Copy() As CBonjour
        Dim objInstance As New CBonjour
        With objInstance
            ' Only references are copied, so both instances share the same two CDefineItem objects
            ' and see each other's edits.
            .Enable = Me.Enable
            .BonjourName = Me.BonjourName
        End With

        Return objInstance
    End Function

    ''' <summary>
    ''' Overloads Object.Equals for this type; Enable is compared before BonjourName, and a Nothing
    ''' argument throws.
    ''' </summary>
    Public Function Equals(ByVal objInfo As CBonjour) As Boolean
        With objInfo
            If Not Me.Enable.Equals(.Enable) Then
                Return False
            End If
            If Not Me.BonjourName.Equals(.BonjourName) Then
                Return False
            End If
        End With
        Return True
    End Function
End Class
End Namespace
