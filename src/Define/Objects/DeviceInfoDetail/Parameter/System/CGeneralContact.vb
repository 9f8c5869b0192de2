' Holds nine CDefineItem values for general contact details, including SiteName, ProductHelpUrl,
' PhoneNumber and OnlineHelpUrl, each behind a plain read/write property. Copy builds a fresh
' instance and assigns all nine items into it. Equals compares the nine pairwise in declaration
' order and returns False at the first mismatch. Adding a tenth item means adding it to the field
' list, the Copy block and the Equals chain together; otherwise the copy keeps a default item and
' comparisons ignore the new one.
Namespace Define.Objects.DeviceInfoDetail.Parameter.System
Public Class CGeneralContact
#Region " Eigenschaften "

#Region " Unterobjekte "

    ''' <summary>
    ''' Each field starts with its own new CDefineItem, so Copy and Equals can call members on every
    ''' item of a freshly constructed object without null checks.
    ''' </summary>
    Private mySiteName As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myInfo As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myProductHelpUrl As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myCorpUrl As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private mySupplyInfo As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myPhoneNumber As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myEmailAddress As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myUtilityLink As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myOnlineHelpUrl As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem

#End Region

#Region " Einstellungen der Setup-Daten "

    ''' <summary>
    ''' The setters store the given reference unchecked; any of the nine set to Nothing makes Equals
    ''' throw when it reaches that item.
    ''' </summary>
    Public Property SiteName() As Defines.Parameter.CDefineItem
        Get
            Return Me.mySiteName
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.mySiteName = Value
        End Set
    End Property

    Public Property Info() As Defines.Parameter.CDefineItem
        Get
            Return Me.myInfo
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myInfo = Value
        End Set
    End Property

    Public Property ProductHelpUrl() As Defines.Parameter.CDefineItem
        Get
            Return Me.myProductHelpUrl
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myProductHelpUrl = Value
        End Set
    End Property

    Public Property CorpUrl() As Defines.Parameter.CDefineItem
        Get
            Return Me.myCorpUrl
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myCorpUrl = Value
        End Set
    End Property

    Public Property SupplyInfo() As Defines.Parameter.CDefineItem
        Get
            Return Me.mySupplyInfo
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.mySupplyInfo = Value
        End Set
    End Property

    ''' <summary>
    ''' Like the other items, PhoneNumber is only held and compared here; nothing in this class
    ''' reads or formats its content.
    ''' </summary>
    Public Property PhoneNumber() As Defines.Parameter.CDefineItem
        Get
            Return Me.myPhoneNumber
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myPhoneNumber = Value
        End Set
    End Property

    Public Property EmailAddress() As Defines.Parameter.CDefineItem
        Get
            Return Me.myEmailAddress
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myEmailAddress = Value
        End Set
    End Property

    Public Property UtilityLink() As Defines.Parameter.CDefineItem
        Get
            Return Me.myUtilityLink
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myUtilityLink = Value
        End Set
    End Property

    Public Property OnlineHelpUrl() As Defines.Parameter.CDefineItem
        Get
            Return Me.myOnlineHelpUrl
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myOnlineHelpUrl = Value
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
    Public Function Copy() As CGeneralContact
        ' The constructor's nine default items are each replaced by the assignments that follow.
        Dim cnInfo As CGeneralContact = New CGeneralContact

        With cnInfo
            ' Each item is assigned as it is, without a Copy call of its own, unlike
            ' CControllerInfoList, which copies its CControllerInfo.
            .SiteName = Me.SiteName
            .Info = Me.Info
            .ProductHelpUrl = Me.ProductHelpUrl
            .CorpUrl = Me.CorpUrl
            .SupplyInfo = Me.SupplyInfo
            .PhoneNumber = Me.PhoneNumber
            .EmailAddress = Me.EmailAddress
            .UtilityLink = Me.UtilityLink
            .OnlineHelpUrl = Me.OnlineHelpUrl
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
    Public Overloads Function Equals(ByVal objInfo As CGeneralContact) As Boolean
        ' A Nothing objInfo throws at the first access to .SiteName instead of returning False.
        With objInfo
            ' As an Overloads function rather than an override of Object.Equals, this runs only
            ' when the argument is statically typed CGeneralContact; an Object-typed call uses the
            ' inherited Equals.
            If Me.SiteName.Equals(.SiteName) = False Then Return False
            If Me.Info.Equals(.Info) = False Then Return False
            If Me.ProductHelpUrl.Equals(.ProductHelpUrl) = False Then Return False
            If Me.CorpUrl.Equals(.CorpUrl) = False Then Return False
            If Me.SupplyInfo.Equals(.SupplyInfo) = False Then Return False
            If Me.PhoneNumber.Equals(.PhoneNumber) = False Then Return False
            If Me.EmailAddress.Equals(.EmailAddress) = False Then Return False
            If Me.UtilityLink.Equals(.UtilityLink) = False Then Return False
            ' Reaching the last check means the first eight items already matched, so this result
            ' alone decides between False and the True below.
            If Me.OnlineHelpUrl.Equals(.OnlineHelpUrl) = False Then Return False
        End With

        Return True
    End Function

#End Region

#End Region

End Class
End Namespace
