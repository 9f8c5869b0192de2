' Holds eight CDefineItem values that CServer keeps as its default search condition, from Name
' through OrganizationUnit. The constructor fills each one, Copy builds a new instance carrying
' the same items, and Equals compares them in declared order. CServer.Copy and CServer.Equals call
' these two methods, so any property added here must be added to the constructor, Copy and Equals
' alike, or copies and comparisons will skip it.
Namespace Define.Objects.DeviceInfoDetail.Parameter.Ldap
    Public Class CDefaultSearchCondition
        Public Property Name As Objects.Defines.Parameter.CDefineItem
        Public Property MailAddress As Objects.Defines.Parameter.CDefineItem
        Public Property FaxNo As Objects.Defines.Parameter.CDefineItem
        Public Property LastName As Objects.Defines.Parameter.CDefineItem
        Public Property FirstName As Objects.Defines.Parameter.CDefineItem
        Public Property CityName As Objects.Defines.Parameter.CDefineItem
        Public Property Organization As Objects.Defines.Parameter.CDefineItem
        Public Property OrganizationUnit As Objects.Defines.Parameter.CDefineItem

        ''' <summary>
        ''' Creating all eight items up front lets Copy and Equals call members on each property
        ''' without checking for Nothing.
        ''' </summary>
        Public Sub New()
            Name = New Objects.Defines.Parameter.CDefineItem
            MailAddress = New Objects.Defines.Parameter.CDefineItem
            FaxNo = New Objects.Defines.Parameter.CDefineItem
            LastName = New Objects.Defines.Parameter.CDefineItem
            FirstName = New Objects.Defines.Parameter.CDefineItem
            CityName = New Objects.Defines.Parameter.CDefineItem
            Organization = New Objects.Defines.Parameter.CDefineItem
            OrganizationUnit = New Objects.Defines.Parameter.CDefineItem
        End Sub

        ''' <summary>
        ''' All eight items are assigned as-is. The new instance's constructor-made items are built
        ''' and then replaced, which costs eight short-lived objects per copy.
        ''' </summary>
        Public Function Copy() As CDefaultSearchCondition
            Dim objInfo As New CDefaultSearchCondition
            With objInfo
                .Name = Name
                .MailAddress = MailAddress
                .FaxNo = FaxNo
                .LastName = LastName
                .FirstName = FirstName
                .CityName = CityName
                .Organization = Organization
                .OrganizationUnit = OrganizationUnit
            End With

            Return objInfo
        End Function

        ''' <summary>
        ''' Short-circuits on the first differing item. For example, instances that differ only in
        ''' CityName pass the Name, MailAddress, FaxNo, LastName and FirstName checks, then return
        ''' False at CityName without looking at Organization or OrganizationUnit. Passing Nothing
        ''' throws NullReferenceException at the first member access.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CDefaultSearchCondition) As Boolean
            With objInfo
                If Name.Equals(.Name) = False Then Return False
                If MailAddress.Equals(.MailAddress) = False Then Return False
                If FaxNo.Equals(.FaxNo) = False Then Return False
                If LastName.Equals(.LastName) = False Then Return False
                If FirstName.Equals(.FirstName) = False Then Return False
                If CityName.Equals(.CityName) = False Then Return False
                If Organization.Equals(.Organization) = False Then Return False
                If OrganizationUnit.Equals(.OrganizationUnit) = False Then Return False

                Return True
            End With
        End Function
    End Class
End Namespace
