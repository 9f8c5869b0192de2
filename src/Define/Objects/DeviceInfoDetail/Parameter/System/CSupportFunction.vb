' Holds five CDefineItem values for the device's supported functions: copy, print, scan, fax and a
' second fax item. It offers Copy and a typed Equals over all five. Copy assigns the current items
' into a fresh instance, and Equals compares them in field order, stopping at the first mismatch.
Namespace Define.Objects.DeviceInfoDetail.Parameter.System
Public Class CSupportFunction

#Region " Eigenschaften "

#Region " Unterobjekte "

    ''' <summary>
    ''' Each field starts with its own new CDefineItem, so a fresh object can be copied or compared
    ''' without null checks.
    ''' </summary>
    Private myCopy As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myPrint As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myScan As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myFax As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myFax2 As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem

#End Region

#Region " Einstellungen der Setup-Daten "

    ''' <summary>
    ''' The property over myCopy is named CopyInfo because the class already has a Copy function,
    ''' and VB does not let a property and a method share one name.
    ''' </summary>
    Public Property CopyInfo() As Defines.Parameter.CDefineItem
        Get
            Return Me.myCopy
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myCopy = Value
        End Set
    End Property

    Public Property Print() As Defines.Parameter.CDefineItem
        Get
            Return Me.myPrint
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myPrint = Value
        End Set
    End Property
    Public Property Scan() As Defines.Parameter.CDefineItem
        Get
            Return Me.myScan
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myScan = Value
        End Set
    End Property
    Public Property Fax() As Defines.Parameter.CDefineItem
        Get
            Return Me.myFax
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myFax = Value
        End Set
    End Property

    ''' <summary>
    ''' Fax2 is a separate item from Fax; Copy and Equals treat the two independently.
    ''' </summary>
    Public Property Fax2() As Defines.Parameter.CDefineItem
        Get
            Return Me.myFax2
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myFax2 = Value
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
    Public Function Copy() As CSupportFunction
        ' All five default items this constructor creates are replaced by the assignments below.
        Dim cnInfo As CSupportFunction = New CSupportFunction

        With cnInfo
            ' The CopyInfo item is passed over as it is; the Copy call in this function builds the
            ' containing object and is not applied to the item.
            .CopyInfo = Me.CopyInfo
            .Print = Me.Print
            .Scan = Me.Scan
            .Fax = Me.Fax
            .Fax2 = Me.Fax2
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
    Public Overloads Function Equals(ByVal objInfo As CSupportFunction) As Boolean
        With objInfo
            ' With a Nothing objInfo, this first access throws; otherwise a mismatch here returns
            ' False before Print, Scan or either fax item is compared.
            If Me.CopyInfo.Equals(.CopyInfo) = False Then Return False
            If Me.Print.Equals(.Print) = False Then Return False
            If Me.Scan.Equals(.Scan) = False Then Return False
            If Me.Fax.Equals(.Fax) = False Then Return False
            If Me.Fax2.Equals(.Fax2) = False Then Return False
        End With

        Return True
    End Function

#End Region

#End Region

End Class
End Namespace
