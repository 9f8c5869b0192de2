Namespace Define.Objects.DeviceInfoDetail.Parameter.Snmp
''' <summary>
''' Holds ArraySize and a single CUser, not a collection of users.
''' </summary>
Public Class CUserList
#Region " Eigenschaften "

#Region " Unterobjekte "

    Private myArraySize As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myUser As CUser = New CUser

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


    Public Property User() As CUser
        Get
            Return Me.myUser
        End Get
        Set(ByVal Value As CUser)
            Me.myUser = Value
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
    Public Function Copy() As CUserList
        Dim cnInfo As CUserList = New CUserList

        With cnInfo
            .ArraySize = Me.ArraySize
            ' User gets its own Copy, so the copy's CUser is a separate object from the
            ' original's. ArraySize is assigned as is.
            .User = Me.User.Copy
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
    Public Overloads Function Equals(ByVal objInfo As CUserList) As Boolean
        With objInfo
            If Me.ArraySize.Equals(.ArraySize) = False Then Return False
            ' This uses the typed CUser overload, so the user's fields, passwords included, decide
            ' the result.
            If Me.User.Equals(.User) = False Then Return False
        End With

        Return True
    End Function

#End Region

#End Region

End Class
End Namespace
