' Holds the four items of an SMB destination (host, user, password and folder), each as a
' CDefineItem, with Copy and Equals over them.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.ProgramKey


    Public Class CSmbMode
        ''' <summary>
        ''' Host
        ''' </summary>
        Public Property Host() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' User
        ''' </summary>
        Public Property User() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' Password
        ''' </summary>
        Public Property Password() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' Folder
        ''' </summary>
        Public Property Folder() As CDefineItem = New CDefineItem

        ''' <summary>
        ''' オブジェクト複製処理
        ''' </summary>
        Public Function Copy() As CSmbMode

            ' No member has a nested type, so all four are assigned directly with no Copy call.
            ' This fully replaces the default items the result received at construction.
            Dim result As New CSmbMode

            With result
                .Host = Me.Host
                .User = Me.User
                .Password = Me.Password
                .Folder = Me.Folder
            End With

            Return result
        End Function
        ''' <summary>
        ''' オブジェクト比較処理
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト</param>
        Public Function Equals(ByVal objInfo As CSmbMode) As Boolean

            ' Compares Host, User, Password and Folder in that order and returns False at the
            ' first that differs. A Nothing objInfo throws on the first access.
            With objInfo

                If Not Me.Host.Equals(.Host) Then
                    Return False
                End If
                If Not Me.User.Equals(.User) Then
                    Return False
                End If
                If Not Me.Password.Equals(.Password) Then
                    Return False
                End If
                If Not Me.Folder.Equals(.Folder) Then
                    Return False
                End If

            End With
            Return True
        End Function
    End Class
End Namespace
