' Groups the send settings: a SendGroup item plus notification, e-mail and address blocks. Copy
' and Equals follow the same member-by-member pattern as the other setting classes. The three
' composite blocks are copied and compared through their own methods, while SendGroup is handled
' as a single item.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.ProgramKey


    Public Class CSendConfiguration
        ''' <summary>
        ''' SendGroup
        ''' </summary>
        Public Property SendGroup() As CDefineItem = New CDefineItem
        ''' <summary>
        ''' NotificationMode
        ''' </summary>
        Public Property NotificationMode() As CNotificationMode = New CNotificationMode
        ''' <summary>
        ''' EmailInfo
        ''' </summary>
        Public Property EmailInfo() As CEmailInfo = New CEmailInfo
        ''' <summary>
        ''' AddressInfo
        ''' </summary>
        Public Property AddressInfo() As CAddressInfo = New CAddressInfo

        ''' <summary>
        ''' オブジェクト複製処理
        ''' </summary>
        Public Function Copy() As CSendConfiguration

            Dim result As New CSendConfiguration

            With result
                ' SendGroup is the only CDefineItem here and is assigned without a Copy call. The
                ' other three members go through their own Copy.
                .SendGroup = Me.SendGroup
                .NotificationMode = Me.NotificationMode.Copy
                .EmailInfo = Me.EmailInfo.Copy
                .AddressInfo = Me.AddressInfo.Copy
            End With

            Return result
        End Function
        ''' <summary>
        ''' オブジェクト比較処理
        ''' </summary>
        ''' <param name="objInfo">比較するオブジェクト</param>
        Public Function Equals(ByVal objInfo As CSendConfiguration) As Boolean

            ' Throws if objInfo is Nothing. Otherwise it returns False at the first of the four
            ' members that differs, checked in the order they are declared.
            With objInfo

                If Not Me.SendGroup.Equals(.SendGroup) Then
                    Return False
                End If
                If Not Me.NotificationMode.Equals(.NotificationMode) Then
                    Return False
                End If
                If Not Me.EmailInfo.Equals(.EmailInfo) Then
                    Return False
                End If
                If Not Me.AddressInfo.Equals(.AddressInfo) Then
                    Return False
                End If

            End With
            Return True
        End Function
    End Class
End Namespace
