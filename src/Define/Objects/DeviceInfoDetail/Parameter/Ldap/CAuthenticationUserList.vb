' Pairs an ArraySize item with one CAuthenticationUser entry; nothing here compares the size with
' the entry. CServer copies and compares this object as part of its own Copy and Equals.
Namespace Define.Objects.DeviceInfoDetail.Parameter.Ldap
    Public Class CAuthenticationUserList
        Public Property ArraySize As Objects.Defines.Parameter.CDefineItem
        Public Property AuthenticationUser As CAuthenticationUser

        Public Sub New()
            ArraySize = New Objects.Defines.Parameter.CDefineItem
            AuthenticationUser = New CAuthenticationUser
        End Sub

        Public Function Copy() As CAuthenticationUserList
            Dim objInfo As New CAuthenticationUserList
            With objInfo
                .ArraySize = ArraySize
                ' Uses CAuthenticationUser.Copy so the list owns a distinct entry object.
                .AuthenticationUser = AuthenticationUser.Copy()
            End With

            Return objInfo
        End Function

        Public Function Equals(ByVal objInfo As CAuthenticationUserList) As Boolean
            With objInfo
                If ArraySize.Equals(.ArraySize) = False Then Return False
                ' Reached only after ArraySize matches, and delegates the four-item comparison to
                ' CAuthenticationUser.Equals.
                If AuthenticationUser.Equals(.AuthenticationUser) = False Then Return False

                Return True
            End With
        End Function
    End Class
End Namespace
