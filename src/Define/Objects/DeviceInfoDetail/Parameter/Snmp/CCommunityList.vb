Namespace Define.Objects.DeviceInfoDetail.Parameter.Snmp
''' <summary>
''' Holds ArraySize and a single CCommunity, not a collection. Nothing here keeps the two in step.
''' </summary>
Public Class CCommunityList
#Region " Eigenschaften "

#Region " Unterobjekte "

    Private myArraySize As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myCommunity As CCommunity = New CCommunity


#End Region

#Region " Einstellungen der Setup-Daten "

    Public Property ArraySize() As Defines.Parameter.CDefineItem
        Get
            Return Me.myArraySize
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myArraySize = Value
        End Set
    End Property

    Public Property Community() As CCommunity
        Get
            Return Me.myCommunity
        End Get
        Set(ByVal Value As CCommunity)
            Me.myCommunity = Value
        End Set
    End Property


#End Region

#End Region

#Region " Methoden "

#Region " Kopieren von Objekten "

    ''' <summary>
    ''' Erzeugt eine neue Instanz von diesem Objekt und kopiert die Inhalte
    ''' in das neue Objekt.
    ''' </summary>
    ''' <returns>Kopiertes Objekt</returns>
    Public Function Copy() As CCommunityList
        Dim cnInfo As CCommunityList = New CCommunityList

        With cnInfo
            .ArraySize = Me.ArraySize
            ' Community goes through its own Copy, so the new list gets a separate CCommunity.
            ' Setting a field on the copy's Community leaves the original's Community unchanged.
            .Community = Me.Community.Copy
        End With

        Return cnInfo
    End Function
#End Region

#Region " Vergleich von Objekten "

    ''' <summary>
    ''' Lässt einen Vergleich zwischen Objekten zu.
    ''' </summary>
    ''' <param name="objInfo">Das Objekt, mit welchem verglichen werden soll.</param>
    ''' <returns>True, wenn gleich, ansonsten False.</returns>
    Public Overloads Function Equals(ByVal objInfo As CCommunityList) As Boolean
        With objInfo
            If Me.ArraySize.Equals(.ArraySize) = False Then Return False
            ' This calls the typed CCommunity overload, so the entry is compared field by field
            ' and not by reference.
            If Me.Community.Equals(.Community) = False Then Return False
        End With

        Return True
    End Function

#End Region

#End Region

End Class
End Namespace
