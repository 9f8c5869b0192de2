' Holds six CDefineItem values for a raw-port print setting behind read/write properties, and
' offers Copy and a typed Equals over exactly those six. Copy builds a fresh instance and assigns
' each current item into it. Equals walks the same six in the same order and stops at the first
' item whose own Equals reports a difference. The items are independent of one another, so any can
' be replaced alone and no call order is needed.
Namespace Define.Objects.DeviceInfoDetail.Parameter.RawPort
Public Class CPrintSetting
#Region " Eigenschaften "

#Region " Unterobjekte "


    ''' <summary>
    ''' Each field starts with its own new CDefineItem, so a freshly built object can be compared or
    ''' copied without null checks.
    ''' </summary>
    Private myEnable As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myPrintNumber As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myDuplex As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myStaple As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myPunch As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myBinding As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
#End Region

#Region " Einstellungen der Setup-Daten "

    ''' <summary>
    ''' The setter stores whatever it is given without validation; Nothing is accepted here but
    ''' makes Equals throw when it reaches Enable.Equals.
    ''' </summary>
    Public Property Enable() As Defines.Parameter.CDefineItem
        Get
            Return Me.myEnable
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myEnable = Value
        End Set
    End Property


    Public Property PrintNumber() As Defines.Parameter.CDefineItem
        Get
            Return Me.myPrintNumber
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myPrintNumber = Value
        End Set
    End Property


    Public Property Duplex() As Defines.Parameter.CDefineItem
        Get
            Return Me.myDuplex
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myDuplex = Value
        End Set
    End Property

    Public Property Staple() As Defines.Parameter.CDefineItem
        Get
            Return Me.myStaple
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myStaple = Value
        End Set
    End Property

    Public Property Punch() As Defines.Parameter.CDefineItem
        Get
            Return Me.myPunch
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myPunch = Value
        End Set
    End Property

    Public Property Binding() As Defines.Parameter.CDefineItem
        Get
            Return Me.myBinding
        End Get
        Set(ByVal Value As Defines.Parameter.CDefineItem)
            Me.myBinding = Value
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
    Public Function Copy() As CPrintSetting
        ' The default items this constructor creates are all replaced below; a property left out
        ' of the With block would keep a fresh default item instead of this object's value.
        Dim cnInfo As CPrintSetting = New CPrintSetting

        With cnInfo
            ' Items are assigned directly rather than through a Copy of their own, unlike
            ' CCommunityList's Community.Copy, so if CDefineItem is a reference type both objects
            ' hold the same item instances.
            .Enable = Me.Enable
            .PrintNumber = Me.PrintNumber
            .Duplex = Me.Duplex
            .Staple = Me.Staple
            .Punch = Me.Punch
            .Binding = Me.Binding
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
    Public Overloads Function Equals(ByVal objInfo As CPrintSetting) As Boolean
        ' If objInfo is Nothing, the first member access inside this With block throws a
        ' NullReferenceException instead of returning False.
        With objInfo
            ' As an Overloads function rather than an override of Object.Equals, this runs only
            ' when the argument's static type is CPrintSetting.
            If Me.Enable.Equals(.Enable) = False Then Return False
            If Me.PrintNumber.Equals(.PrintNumber) = False Then Return False
            If Me.Duplex.Equals(.Duplex) = False Then Return False
            If Me.Staple.Equals(.Staple) = False Then Return False
            If Me.Punch.Equals(.Punch) = False Then Return False
            If Me.Binding.Equals(.Binding) = False Then Return False
        End With

        Return True
    End Function

#End Region

#End Region

End Class
End Namespace
