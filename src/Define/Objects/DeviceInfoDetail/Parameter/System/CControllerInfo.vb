' Holds three CDefineItem values describing a controller (TypeInfo, Name, Version) and offers Copy
' and a typed Equals over them. CControllerInfoList owns one instance and calls this Copy and this
' Equals from its own methods of the same names.
Namespace Define.Objects.DeviceInfoDetail.Parameter.System
Public Class CControllerInfo
#Region " Eigenschaften "

#Region " Unterobjekte "

    ''' <summary>
    ''' Each field starts with its own new CDefineItem, so a new object never exposes Nothing unless
    ''' a setter stores it.
    ''' </summary>
    Private myTypeInfo As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myName As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myVersion As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem

#End Region

#Region " Einstellungen der Setup-Daten "

    Public Property TypeInfo() As Defines.Parameter.CDefineItem
        Get
            Return Me.myTypeInfo
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myTypeInfo = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter accepts Nothing without complaint; Equals would then throw at Name.Equals.
    ''' </summary>
    Public Property Name() As Defines.Parameter.CDefineItem
        Get
            Return Me.myName
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myName = Value
        End Set
    End Property

    Public Property Version() As Defines.Parameter.CDefineItem
        Get
            Return Me.myVersion
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myVersion = Value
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
    Public Function Copy() As CControllerInfo
        ' This instance's default items are all overwritten below, so leaving a line out would
        ' quietly give the copy a default item.
        Dim cnInfo As CControllerInfo = New CControllerInfo

        With cnInfo
            ' Items are assigned directly, not via a Copy of each item.
            .TypeInfo = Me.TypeInfo
            .Name = Me.Name
            .Version = Me.Version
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
    Public Overloads Function Equals(ByVal objInfo As CControllerInfo) As Boolean
        ' The order is TypeInfo, Name, Version, and the first mismatch returns False; a Nothing
        ' objInfo throws at the first member access.
        With objInfo
            If Me.TypeInfo.Equals(.TypeInfo) = False Then Return False
            If Me.Name.Equals(.Name) = False Then Return False
            If Me.Version.Equals(.Version) = False Then Return False
        End With

        Return True
    End Function

#End Region

#End Region

End Class
End Namespace
