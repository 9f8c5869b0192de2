' Holds three CDefineItem values for an SNMP community entry (Index, CommunityName, AccessRight)
' and provides Copy and a typed Equals over the same three. CCommunityList keeps one instance,
' calls this Copy from its own Copy and calls this Equals from its own Equals.
Namespace Define.Objects.DeviceInfoDetail.Parameter.Snmp
Public Class CCommunity
#Region " Eigenschaften "

#Region " Unterobjekte "

    ''' <summary>
    ''' Each field starts with a new CDefineItem, so Equals can call member Equals without a null
    ''' check unless a setter stored Nothing.
    ''' </summary>
    Private myIndex As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myCommunityName As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myAccessRight As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem

#End Region

#Region " Einstellungen der Setup-Daten "

    Public Property Index() As Defines.Parameter.CDefineItem
        Get
            Return Me.myIndex
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myIndex = Value
        End Set
    End Property


    Public Property CommunityName() As Defines.Parameter.CDefineItem
        Get
            Return Me.myCommunityName
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myCommunityName = Value
        End Set
    End Property


    Public Property AccessRight() As Defines.Parameter.CDefineItem
        Get
            Return Me.myAccessRight
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myAccessRight = Value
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
    Public Function Copy() As CCommunity
        ' The constructor's default items are discarded as each property is overwritten by the
        ' assignments below.
        Dim cnInfo As CCommunity = New CCommunity

        With cnInfo
            ' Items are handed over as they are, without a Copy call on each item.
            .Index = Me.Index
            .CommunityName = Me.CommunityName
            .AccessRight = Me.AccessRight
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
    Public Overloads Function Equals(ByVal objInfo As CCommunity) As Boolean
        ' The comparison order is Index, CommunityName, AccessRight, and the first mismatch
        ' returns False; if objInfo is Nothing, the first access to .Index throws.
        With objInfo
            If Me.Index.Equals(.Index) = False Then Return False
            If Me.CommunityName.Equals(.CommunityName) = False Then Return False
            If Me.AccessRight.Equals(.AccessRight) = False Then Return False
        End With

        Return True
    End Function

#End Region

#End Region

End Class
End Namespace
