' Holds one set of authentication settings as five CDefineItem values that the constructor creates
' empty. Copy builds a new instance that carries the same items, and Equals compares two instances
' item by item. Neither method checks for Nothing, so both depend on the constructor having filled
' every property.
Namespace Define.Objects.DeviceInfoDetail.Parameter.Ipp
    Public Class CIppAuthentication
        Public Property Enable As Objects.Defines.Parameter.CDefineItem
        Public Property AuthenticationType As Objects.Defines.Parameter.CDefineItem
        Public Property UserName As Objects.Defines.Parameter.CDefineItem
        Public Property Password As Objects.Defines.Parameter.CDefineItem
        Public Property Realm As Objects.Defines.Parameter.CDefineItem

        Public Sub New()
            Enable = New Objects.Defines.Parameter.CDefineItem
            AuthenticationType = New Objects.Defines.Parameter.CDefineItem
            UserName = New Objects.Defines.Parameter.CDefineItem
            Password = New Objects.Defines.Parameter.CDefineItem
            Realm = New Objects.Defines.Parameter.CDefineItem
        End Sub

        ''' <summary>
        ''' Each item is assigned as-is rather than passed through a Copy call, so the empty items
        ''' built by New CIppAuthentication are replaced by this instance's own item values.
        ''' </summary>
        Public Function Copy() As CIppAuthentication
            Dim objInfo As New CIppAuthentication
            With objInfo
                .Enable = Enable
                .AuthenticationType = AuthenticationType
                .UserName = UserName
                .Password = Password
                .Realm = Realm
            End With

            Return objInfo
        End Function

        ''' <summary>
        ''' Checks items in declared order and returns False at the first one whose
        ''' CDefineItem.Equals fails. Passing Nothing throws NullReferenceException at the first
        ''' member access.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CIppAuthentication) As Boolean
            With objInfo
                If Enable.Equals(.Enable) = False Then Return False
                If AuthenticationType.Equals(.AuthenticationType) = False Then Return False
                If UserName.Equals(.UserName) = False Then Return False
                If Password.Equals(.Password) = False Then Return False
                If Realm.Equals(.Realm) = False Then Return False

                Return True
            End With
        End Function
    End Class
End Namespace
