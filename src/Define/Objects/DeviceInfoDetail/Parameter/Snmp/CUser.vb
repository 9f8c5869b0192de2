' Holds five CDefineItem values for an SNMP user entry (Index, UserName, AuthPassword,
' PrivacyPassword, AccessType) and offers Copy and a typed Equals over all five. CUserList owns
' one instance and delegates to these two methods from its own Copy and Equals. Every field is
' independent, so setters may run in any order.
Namespace Define.Objects.DeviceInfoDetail.Parameter.Snmp
Public Class CUser
#Region " Eigenschaften "

#Region " Unterobjekte "

    ''' <summary>
    ''' Each field starts with a new CDefineItem, so Copy and Equals work on a freshly constructed
    ''' object without null checks.
    ''' </summary>
    Private myIndex As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myUserName As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myAuthPassword As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myPrivacyPassword As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myAccessType As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem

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


    Public Property UserName() As Defines.Parameter.CDefineItem
        Get
            Return Me.myUserName
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myUserName = Value
        End Set
    End Property


    ''' <summary>
    ''' The setter takes any value, Nothing included; a Nothing here makes Equals throw when it
    ''' reaches AuthPassword.Equals.
    ''' </summary>
    Public Property AuthPassword() As Defines.Parameter.CDefineItem
        Get
            Return Me.myAuthPassword
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myAuthPassword = Value
        End Set
    End Property


    Public Property PrivacyPassword() As Defines.Parameter.CDefineItem
        Get
            Return Me.myPrivacyPassword
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myPrivacyPassword = Value
        End Set
    End Property


    Public Property AccessType() As Defines.Parameter.CDefineItem
        Get
            Return Me.myAccessType
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myAccessType = Value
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
    Public Function Copy() As CUser
        ' All five default items created by this constructor are replaced by the assignments
        ' below.
        Dim cnInfo As CUser = New CUser

        With cnInfo
            ' VB names are case-insensitive, so Me.index resolves to the Index property.
            .Index = Me.index
            .UserName = Me.UserName
            ' Items are passed over as they are, without a Copy call on each item.
            .AuthPassword = Me.AuthPassword
            .PrivacyPassword = Me.PrivacyPassword
            .AccessType = Me.AccessType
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
    Public Overloads Function Equals(ByVal objInfo As CUser) As Boolean
        With objInfo
            ' Checks short-circuit in this order; for example, a differing UserName returns False
            ' before either password item is compared.
            If Me.Index.Equals(.Index) = False Then Return False
            If Me.UserName.Equals(.UserName) = False Then Return False
            If Me.AuthPassword.Equals(.AuthPassword) = False Then Return False
            If Me.PrivacyPassword.Equals(.PrivacyPassword) = False Then Return False
            If Me.AccessType.Equals(.AccessType) = False Then Return False
        End With

        Return True
    End Function

#End Region

#End Region

End Class
End Namespace
