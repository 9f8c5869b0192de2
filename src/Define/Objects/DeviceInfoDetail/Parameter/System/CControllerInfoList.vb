Namespace Define.Objects.DeviceInfoDetail.Parameter.System
''' <summary>
''' Holds ArraySize and one CControllerInfo. There is no collection, and ArraySize is not checked
''' against the single entry.
''' </summary>
Public Class CControllerInfoList
#Region " Eigenschaften "

#Region " Unterobjekte "

    Private myArraySize As Defines.Parameter.CDefineItem = New Defines.Parameter.CDefineItem
    Private myControllerInfo As CControllerInfo = New CControllerInfo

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


    Public Property ControllerInfo() As CControllerInfo
        Get
            Return Me.myControllerInfo
        End Get
        Set(ByVal Value As CControllerInfo)
            Me.myControllerInfo = Value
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
    Public Function Copy() As CControllerInfoList
        Dim cnInfo As CControllerInfoList = New CControllerInfoList

        With cnInfo
            .ArraySize = Me.ArraySize
            ' ControllerInfo is copied through its own Copy, so editing the copy's entry leaves
            ' the original unchanged. ArraySize is assigned as is.
            .ControllerInfo = Me.ControllerInfo.Copy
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
    Public Overloads Function Equals(ByVal objInfo As CControllerInfoList) As Boolean
        With objInfo
            If Me.ArraySize.Equals(.ArraySize) = False Then Return False
            ' This calls the typed CControllerInfo overload. The argument's ControllerInfo must
            ' not be Nothing, since that Equals reads its fields.
            If Me.ControllerInfo.Equals(.ControllerInfo) = False Then Return False
        End With

        Return True
    End Function

#End Region

#End Region

End Class
End Namespace
