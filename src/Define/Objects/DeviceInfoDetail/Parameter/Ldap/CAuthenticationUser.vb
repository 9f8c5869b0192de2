' Holds one user entry as Index, User, Password and DomainName items. Copy returns a new entry
' carrying the same four items, and Equals compares them in that order. CAuthenticationUserList
' reaches this class through both of these methods.
Namespace Define.Objects.DeviceInfoDetail.Parameter.Ldap
    Public Class CAuthenticationUser
        Public Property Index As Objects.Defines.Parameter.CDefineItem
        Public Property User As Objects.Defines.Parameter.CDefineItem
        Public Property Password As Objects.Defines.Parameter.CDefineItem
        Public Property DomainName As Objects.Defines.Parameter.CDefineItem

        ''' <summary>
        ''' Every item starts as a new CDefineItem, so Copy and Equals can call into all four
        ''' without meeting Nothing unless a caller later assigns it.
        ''' </summary>
        Public Sub New()
            Index = New Objects.Defines.Parameter.CDefineItem
            User = New Objects.Defines.Parameter.CDefineItem
            Password = New Objects.Defines.Parameter.CDefineItem
            DomainName = New Objects.Defines.Parameter.CDefineItem
        End Sub

        ''' <summary>
        ''' Items are assigned directly, not through a Copy call; only nested entry classes get
        ''' copied with Copy.
        ''' </summary>
        Public Function Copy() As CAuthenticationUser
            Dim objInfo As New CAuthenticationUser
            With objInfo
                .Index = Index
                .User = User
                .Password = Password
                .DomainName = DomainName
            End With

            Return objInfo
        End Function

        ''' <summary>
        ''' Stops at the first item that differs. For example, two entries that differ only in
        ''' DomainName pass three checks and then return False. A Nothing argument throws.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CAuthenticationUser) As Boolean
            With objInfo
                If Index.Equals(.Index) = False Then Return False
                If User.Equals(.User) = False Then Return False
                If Password.Equals(.Password) = False Then Return False
                If DomainName.Equals(.DomainName) = False Then Return False

                Return True
            End With
        End Function
    End Class
End Namespace
