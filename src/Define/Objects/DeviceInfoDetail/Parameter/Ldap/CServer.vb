' Holds one server's settings as twelve CDefineItem values plus two nested objects, a
' CDefaultSearchCondition and a CAuthenticationUserList. Copy builds a new CServer in which the
' plain items are assigned as-is and each nested object comes from its own Copy, and that chain
' reaches down to CAuthenticationUser. Equals walks the fields in declared order and calls each
' nested object's Equals along the way. The constructor, Copy and Equals list the same fields, and
' a property missing from one of them would be left empty, left uncopied or left out of the
' comparison.
Namespace Define.Objects.DeviceInfoDetail.Parameter.Ldap
    Public Class CServer
        Public Property Index As Objects.Defines.Parameter.CDefineItem
        Public Property ServerName As Objects.Defines.Parameter.CDefineItem
        Public Property ServerAddress As Objects.Defines.Parameter.CDefineItem
        Public Property SslOn As Objects.Defines.Parameter.CDefineItem
        Public Property PortNo As Objects.Defines.Parameter.CDefineItem
        Public Property SslPortNo As Objects.Defines.Parameter.CDefineItem
        Public Property AuthenticationMethod As Objects.Defines.Parameter.CDefineItem
        Public Property ServerAuthenticationMethod As Objects.Defines.Parameter.CDefineItem
        Public Property Referral As Objects.Defines.Parameter.CDefineItem
        Public Property TimeOut As Objects.Defines.Parameter.CDefineItem
        ''' <summary>
        ''' Nested objects, unlike the CDefineItem properties, have their own Copy and Equals that
        ''' this class calls.
        ''' </summary>
        Public Property DefaultSearchCondition As CDefaultSearchCondition
        Public Property AuthenticationUserList As CAuthenticationUserList
        Public Property SearchBase As Objects.Defines.Parameter.CDefineItem
        Public Property MaxResult As Objects.Defines.Parameter.CDefineItem

        ''' <summary>
        ''' Fills every property, including both nested objects, so that Copy and Equals can call
        ''' members on each without checking for Nothing.
        ''' </summary>
        Public Sub New()
            Index = New Objects.Defines.Parameter.CDefineItem
            ServerName = New Objects.Defines.Parameter.CDefineItem
            ServerAddress = New Objects.Defines.Parameter.CDefineItem
            SslOn = New Objects.Defines.Parameter.CDefineItem
            PortNo = New Objects.Defines.Parameter.CDefineItem
            SslPortNo = New Objects.Defines.Parameter.CDefineItem
            AuthenticationMethod = New Objects.Defines.Parameter.CDefineItem
            ServerAuthenticationMethod = New Objects.Defines.Parameter.CDefineItem
            Referral = New Objects.Defines.Parameter.CDefineItem
            TimeOut = New Objects.Defines.Parameter.CDefineItem
            DefaultSearchCondition = New CDefaultSearchCondition
            AuthenticationUserList = New CAuthenticationUserList
            SearchBase = New Objects.Defines.Parameter.CDefineItem
            MaxResult = New Objects.Defines.Parameter.CDefineItem
        End Sub

        ''' <summary>
        ''' The order of assignment here has no effect, because each property is set independently
        ''' of the others.
        ''' </summary>
        Public Function Copy() As CServer
            Dim objInfo As New CServer
            With objInfo
                .Index = Index
                .ServerName = ServerName
                .ServerAddress = ServerAddress
                .SslOn = SslOn
                .PortNo = PortNo
                .SslPortNo = SslPortNo
                .AuthenticationMethod = AuthenticationMethod
                .ServerAuthenticationMethod = ServerAuthenticationMethod
                .Referral = Referral
                .TimeOut = TimeOut
                ' These two calls give the copy its own nested objects. Assigning them directly
                ' instead would leave the copy and this server holding the same
                ' CDefaultSearchCondition and CAuthenticationUserList instances.
                .DefaultSearchCondition = DefaultSearchCondition.Copy()
                .AuthenticationUserList = AuthenticationUserList.Copy()
                .SearchBase = SearchBase
                .MaxResult = MaxResult
            End With

            Return objInfo
        End Function

        ''' <summary>
        ''' Returns False at the first field that differs, checking the plain items from Index to
        ''' TimeOut, then the two nested objects, then SearchBase and MaxResult. A Nothing argument
        ''' throws at the first member access.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CServer) As Boolean
            With objInfo
                If Index.Equals(.Index) = False Then Return False
                If ServerName.Equals(.ServerName) = False Then Return False
                If ServerAddress.Equals(.ServerAddress) = False Then Return False
                If SslOn.Equals(.SslOn) = False Then Return False
                If PortNo.Equals(.PortNo) = False Then Return False
                If SslPortNo.Equals(.SslPortNo) = False Then Return False
                If AuthenticationMethod.Equals(.AuthenticationMethod) = False Then Return False
                If ServerAuthenticationMethod.Equals(.ServerAuthenticationMethod) = False Then Return False
                If Referral.Equals(.Referral) = False Then Return False
                If TimeOut.Equals(.TimeOut) = False Then Return False
                ' A mismatch in any of the eight search-condition items, or in any part of the
                ' user list, makes the two servers unequal.
                If DefaultSearchCondition.Equals(.DefaultSearchCondition) = False Then Return False
                If AuthenticationUserList.Equals(.AuthenticationUserList) = False Then Return False
                If SearchBase.Equals(.SearchBase) = False Then Return False
                If MaxResult.Equals(.MaxResult) = False Then Return False

                Return True
            End With
        End Function
    End Class
End Namespace
