' Holds the general TCP/IP parameters of a device as a tree of data objects: address settings with
' an auto-configuration list, and DNS settings with a search-domain list and a server list. Leaf
' values are Defines.Parameter.CDefineItem instances, and each list class pairs an ArraySize item
' with one element object of its entry class. Copy on every class builds a new instance, assigns
' leaf items and calls Copy on nested objects, so copying CAddress or CDns reaches down through
' the list to its element. Equals follows the same path, comparing members in declaration order,
' passing nested members to their own Equals and returning False at the first mismatch.
Namespace Define.Objects.DeviceInfoDetail.Parameter.TcpipGeneral
    ''' <summary>
    ''' TCP/IP/General/Address情報のデータクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CAddress
        ''' <summary>
        ''' Fields start as new objects, including the nested list, because Copy and Equals call
        ''' into each member without checking for Nothing.
        ''' </summary>
        Private myIpDefinitionMethod As New Defines.Parameter.CDefineItem
        ''' <summary>
        ''' The auto-configuration entries live in their own list object so CAddress can pass
        ''' copying and comparing to CAutoConfigList.
        ''' </summary>
        Private myAutoConfigList As New CAutoConfigList
        Private myIpAddress As New Defines.Parameter.CDefineItem
        Private mySubnetmask As New Defines.Parameter.CDefineItem
        Private myGateway As New Defines.Parameter.CDefineItem

        ''' <summary>
        ''' IP Definition Method
        ''' </summary>
        Public Property IpDefinitionMethod() As Defines.Parameter.CDefineItem
            Get
                Return Me.myIpDefinitionMethod
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myIpDefinitionMethod = value
            End Set
        End Property
        ''' <summary>
        ''' Auto Config List
        ''' </summary>
        Public Property AutoConfigList() As CAutoConfigList
            Get
                Return Me.myAutoConfigList
            End Get
            Set(value As CAutoConfigList)
                Me.myAutoConfigList = value
            End Set
        End Property
        ''' <summary>
        ''' IP Address
        ''' </summary>
        Public Property IpAddress() As Defines.Parameter.CDefineItem
            Get
                Return Me.myIpAddress
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myIpAddress = value
            End Set
        End Property
        ''' <summary>
        ''' Subnetmask
        ''' </summary>
        Public Property Subnetmask() As Defines.Parameter.CDefineItem
            Get
                Return Me.mySubnetmask
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.mySubnetmask = value
            End Set
        End Property
        ''' <summary>
        ''' Gateway
        ''' </summary>
        Public Property Gateway() As Defines.Parameter.CDefineItem
            Get
                Return Me.myGateway
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myGateway = value
            End Set
        End Property

        ''' <summary>
        ''' データの複製を作成する
        ''' </summary>
        ''' <returns>複製されたデータ</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CAddress
            ' A fresh CAddress receives the four address items as assigned values and a duplicated
            ' auto-config list.
            Dim objNewData As New CAddress
            With objNewData
                .IpDefinitionMethod = Me.IpDefinitionMethod
                ' Copying the list goes on to copy its CAutoConfig element, so the new address
                ' holds its own list and element objects, two levels below this one.
                .AutoConfigList = Me.AutoConfigList.Copy
                .IpAddress = Me.IpAddress
                .Subnetmask = Me.Subnetmask
                .Gateway = Me.Gateway
            End With
            Return objNewData
        End Function

        ''' <summary>
        ''' 同じデータの内容かを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True:同じ内容、False:内容が異なる</returns>
        Public Function Equals(ByVal objInfo As CAddress) As Boolean

            ' Checks IpDefinitionMethod, AutoConfigList, IpAddress, Subnetmask and Gateway in that
            ' order; objInfo must not be Nothing. It is not an override of Object.Equals, so code
            ' calling Object.Equals does not reach it.
            With objInfo
                'IpDefinitionMethodの比較
                If Not (Me.IpDefinitionMethod.Equals(.IpDefinitionMethod)) Then
                    Return False
                End If
                'AutoConfigListの比較
                If Not (Me.AutoConfigList.Equals(.AutoConfigList)) Then
                    ' The list check sits second, so when the definition method matches but the
                    ' list differs the address items are never compared; for example, addresses
                    ' whose lists differ in ArraySize return False here.
                    Return False
                End If
                'IpAddressの比較
                If Not (Me.IpAddress.Equals(.IpAddress)) Then
                    Return False
                End If
                'Subnetmaskの比較
                If Not (Me.Subnetmask.Equals(.Subnetmask)) Then
                    Return False
                End If
                'Gatewayの比較
                If Not (Me.Gateway.Equals(.Gateway)) Then
                    Return False
                End If
            End With
            ' All five members matched, including the nested list and its element.
            Return True
        End Function

    End Class

    ''' <summary>
    ''' TCP/IP/General/AutoConfig情報のデータクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CAutoConfig
        ''' <summary>
        ''' Index, Name and Enable items of one auto-configuration entry, created up front so the
        ''' entry's Copy and Equals can call them directly.
        ''' </summary>
        Private myIndex As New Defines.Parameter.CDefineItem
        Private myName As New Defines.Parameter.CDefineItem
        Private myEnable As New Defines.Parameter.CDefineItem

        ''' <summary>
        ''' Index
        ''' </summary>
        Public Property Index() As Defines.Parameter.CDefineItem
            Get
                Return Me.myIndex
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myIndex = value
            End Set
        End Property
        ''' <summary>
        ''' Name
        ''' </summary>
        Public Property Name() As Defines.Parameter.CDefineItem
            Get
                Return Me.myName
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myName = value
            End Set
        End Property
        ''' <summary>
        ''' Enable
        ''' </summary>
        Public Property Enable() As Defines.Parameter.CDefineItem
            Get
                Return Me.myEnable
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myEnable = value
            End Set
        End Property

        ''' <summary>
        ''' データの複製を作成する
        ''' </summary>
        ''' <returns>複製されたデータ</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CAutoConfig
            ' Builds a new entry and assigns the three items without calling their Copy; this is
            ' the deepest level reached from CAddress.Copy.
            Dim objNewData As New CAutoConfig
            With objNewData
                .Index = Me.Index
                .Name = Me.Name
                .Enable = Me.Enable
            End With
            Return objNewData
        End Function

        ''' <summary>
        ''' 同じデータの内容かを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True:同じ内容、False:内容が異なる</returns>
        Public Function Equals(ByVal objInfo As CAutoConfig) As Boolean

            ' Returns False at the first of Index, Name, Enable that differs; for instance,
            ' entries with the same Index and Name but different Enable fail only at the last
            ' check.
            With objInfo
                'Indexの比較
                If Not (Me.Index.Equals(.Index)) Then
                    Return False
                End If
                'Nameの比較
                If Not (Me.Name.Equals(.Name)) Then
                    Return False
                End If
                'Enableの比較
                If Not (Me.Enable.Equals(.Enable)) Then
                    Return False
                End If
            End With
            ' Reached only after all three entry items compare equal.
            Return True
        End Function

    End Class

    ''' <summary>
    ''' TCP/IP/General/AutoConfigList情報のデータクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CAutoConfigList
        ''' <summary>
        ''' The list keeps its ArraySize item beside one CAutoConfig object; Copy and Equals handle
        ''' the two separately and nothing here ties the count to the element.
        ''' </summary>
        Private myArraySize As New Defines.Parameter.CDefineItem
        ''' <summary>
        ''' Only one CAutoConfig is held whatever ArraySize holds; a fresh list starts with a new
        ''' default entry.
        ''' </summary>
        Private myAutoConfig As New CAutoConfig

        ''' <summary>
        ''' Array Size
        ''' </summary>
        Public Property ArraySize() As Defines.Parameter.CDefineItem
            Get
                Return Me.myArraySize
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myArraySize = value
            End Set
        End Property
        ''' <summary>
        ''' Auto Config
        ''' </summary>
        Public Property AutoConfig() As CAutoConfig
            Get
                Return Me.myAutoConfig
            End Get
            Set(value As CAutoConfig)
                Me.myAutoConfig = value
            End Set
        End Property

        ''' <summary>
        ''' データの複製を作成する
        ''' </summary>
        ''' <returns>複製されたデータ</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CAutoConfigList
            ' ArraySize is assigned directly while the element is duplicated through
            ' CAutoConfig.Copy, so the new list has its own entry object.
            Dim objNewData As New CAutoConfigList
            With objNewData
                .ArraySize = Me.ArraySize
                .AutoConfig = Me.AutoConfig.Copy
            End With
            Return objNewData
        End Function

        ''' <summary>
        ''' 同じデータの内容かを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True:同じ内容、False:内容が異なる</returns>
        Public Function Equals(ByVal objInfo As CAutoConfigList) As Boolean

            ' Size is compared before the element; a list with a different ArraySize returns False
            ' without comparing the entries.
            With objInfo
                'ArraySizeの比較
                If Not (Me.ArraySize.Equals(.ArraySize)) Then
                    Return False
                End If
                'AutoConfigの比較
                If Not (Me.AutoConfig.Equals(.AutoConfig)) Then
                    Return False
                End If
            End With
            ' Both the size item and the single entry matched.
            Return True
        End Function

    End Class

    ''' <summary>
    ''' TCP/IP/General/DNS情報のデータクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CDns
        ''' <summary>
        ''' All DNS members start as new objects, the two list objects included, so Copy and Equals
        ''' can reach every member without Nothing checks.
        ''' </summary>
        Private myEnable As New Defines.Parameter.CDefineItem
        Private myHostName As New Defines.Parameter.CDefineItem
        Private myDomainName As New Defines.Parameter.CDefineItem
        Private myDnsDomainAutoObtain As New Defines.Parameter.CDefineItem
        Private myDnsServerAutoObtain As New Defines.Parameter.CDefineItem
        Private myDynamicDnsSetting As New Defines.Parameter.CDefineItem
        ''' <summary>
        ''' Search domains and servers are each kept in their own list class, which CDns relies on
        ''' for copying and comparing them.
        ''' </summary>
        Private myDnsSearchDomainList As New CDnsSearchDomainList
        ''' <summary>
        ''' Replacing this list through the setter with Nothing would make CDns.Copy and CDns.Equals
        ''' raise NullReferenceException when they call into it.
        ''' </summary>
        Private myServerList As New CServerList

        ''' <summary>
        ''' Enable
        ''' </summary>
        Public Property Enable() As Defines.Parameter.CDefineItem
            Get
                Return Me.myEnable
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myEnable = value
            End Set
        End Property
        ''' <summary>
        ''' Host Name
        ''' </summary>
        Public Property HostName() As Defines.Parameter.CDefineItem
            Get
                Return Me.myHostName
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myHostName = value
            End Set
        End Property
        ''' <summary>
        ''' Domain Name
        ''' </summary>
        Public Property DomainName() As Defines.Parameter.CDefineItem
            Get
                Return Me.myDomainName
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myDomainName = value
            End Set
        End Property
        ''' <summary>
        ''' DNS Domain Auto-obtain
        ''' </summary>
        Public Property DnsDomainAutoObtain() As Defines.Parameter.CDefineItem
            Get
                Return Me.myDnsDomainAutoObtain
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myDnsDomainAutoObtain = value
            End Set
        End Property
        ''' <summary>
        ''' DNS Server Auto-obtain
        ''' </summary>
        Public Property DnsServerAutoObtain() As Defines.Parameter.CDefineItem
            Get
                Return Me.myDnsServerAutoObtain
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myDnsServerAutoObtain = value
            End Set
        End Property
        ''' <summary>
        ''' Dynamic DNS Setting
        ''' </summary>
        Public Property DynamicDnsSetting() As Defines.Parameter.CDefineItem
            Get
                Return Me.myDynamicDnsSetting
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myDynamicDnsSetting = value
            End Set
        End Property
        ''' <summary>
        ''' DNS Search Domain List
        ''' </summary>
        Public Property DnsSearchDomainList() As CDnsSearchDomainList
            Get
                Return Me.myDnsSearchDomainList
            End Get
            Set(value As CDnsSearchDomainList)
                Me.myDnsSearchDomainList = value
            End Set
        End Property
        ''' <summary>
        ''' DNS Server List
        ''' </summary>
        Public Property ServerList() As CServerList
            Get
                Return Me.myServerList
            End Get
            Set(value As CServerList)
                Me.myServerList = value
            End Set
        End Property

        ''' <summary>
        ''' データの複製を作成する
        ''' </summary>
        ''' <returns>複製されたデータ</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CDns
            ' Starts from a new CDns whose default members are then overwritten.
            Dim objNewData As New CDns
            With objNewData
                ' The six leaf items are assigned as they are, without their Copy methods.
                .Enable = Me.Enable
                .HostName = Me.HostName
                .DomainName = Me.DomainName
                .DnsDomainAutoObtain = Me.DnsDomainAutoObtain
                .DnsServerAutoObtain = Me.DnsServerAutoObtain
                .DynamicDnsSetting = Me.DynamicDnsSetting
                ' Both lists are duplicated through their own Copy, each of which in turn copies
                ' its single element, so the new CDns owns separate list and element objects.
                .DnsSearchDomainList = Me.DnsSearchDomainList.Copy
                .ServerList = Me.ServerList.Copy
            End With
            Return objNewData
        End Function

        ''' <summary>
        ''' 同じデータの内容かを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True:同じ内容、False:内容が異なる</returns>
        Public Function Equals(ByVal objInfo As CDns) As Boolean

            ' Compares the six leaf items first, then DnsSearchDomainList, then ServerList,
            ' stopping at the first difference; objInfo must not be Nothing. It is not an override
            ' of Object.Equals, so code calling Object.Equals does not reach it.
            With objInfo
                'Enableの比較
                If Not (Me.Enable.Equals(.Enable)) Then
                    Return False
                End If
                'HostNameの比較
                If Not (Me.HostName.Equals(.HostName)) Then
                    Return False
                End If
                'DomainNameの比較
                If Not (Me.DomainName.Equals(.DomainName)) Then
                    Return False
                End If
                'DnsDomainAutoObtainの比較
                If Not (Me.DnsDomainAutoObtain.Equals(.DnsDomainAutoObtain)) Then
                    Return False
                End If
                'DnsServerAutoObtainの比較
                If Not (Me.DnsServerAutoObtain.Equals(.DnsServerAutoObtain)) Then
                    Return False
                End If
                'DynamicDnsSettingの比較
                If Not (Me.DynamicDnsSetting.Equals(.DynamicDnsSetting)) Then
                    Return False
                End If
                'DnsSearchDomainListの比較
                If Not (Me.DnsSearchDomainList.Equals(.DnsSearchDomainList)) Then
                    ' Example: two CDns equal in all leaf items whose search lists differ only in
                    ' the element's DomainName reach this check, CDnsSearchDomain.Equals fails at
                    ' DomainName, and the server lists are never compared.
                    Return False
                End If
                'ServerListの比較
                If Not (Me.ServerList.Equals(.ServerList)) Then
                    ' ServerList is compared last, so any earlier difference in leaf items or
                    ' search domains decides the result before servers are looked at.
                    Return False
                End If
            End With
            ' All eight members matched, including both nested lists and their elements.
            Return True
        End Function

    End Class

    ''' <summary>
    ''' TCP/IP/General/DnsSearchDomain情報のデータクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CDnsSearchDomain
        ''' <summary>
        ''' Index and DomainName items of one search-domain entry, created up front so Copy and
        ''' Equals do not meet Nothing by default.
        ''' </summary>
        Private myIndex As New Defines.Parameter.CDefineItem
        Private myDomainName As New Defines.Parameter.CDefineItem

        ''' <summary>
        ''' Index
        ''' </summary>
        Public Property Index() As Defines.Parameter.CDefineItem
            Get
                Return Me.myIndex
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myIndex = value
            End Set
        End Property
        ''' <summary>
        ''' Domain Name
        ''' </summary>
        Public Property DomainName() As Defines.Parameter.CDefineItem
            Get
                Return Me.myDomainName
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myDomainName = value
            End Set
        End Property

        ''' <summary>
        ''' データの複製を作成する
        ''' </summary>
        ''' <returns>複製されたデータ</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CDnsSearchDomain
            ' Builds a new entry and assigns both items directly; this is the lowest level reached
            ' from CDns.Copy through the search-domain list.
            Dim objNewData As New CDnsSearchDomain
            With objNewData
                .Index = Me.Index
                .DomainName = Me.DomainName
            End With
            Return objNewData
        End Function

        ''' <summary>
        ''' 同じデータの内容かを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True:同じ内容、False:内容が異なる</returns>
        Public Function Equals(ByVal objInfo As CDnsSearchDomain) As Boolean

            ' Compares Index, then DomainName, returning False at the first mismatch.
            With objInfo
                'Indexの比較
                If Not (Me.Index.Equals(.Index)) Then
                    Return False
                End If
                'DomainNameの比較
                If Not (Me.DomainName.Equals(.DomainName)) Then
                    Return False
                End If
            End With
            ' True only when both items compare equal.
            Return True
        End Function

    End Class

    ''' <summary>
    ''' TCP/IP/General/DnsSearchDomainList情報のデータクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CDnsSearchDomainList
        ''' <summary>
        ''' ArraySize and one CDnsSearchDomain element, compared and copied as two separate members.
        ''' </summary>
        Private myArraySize As New Defines.Parameter.CDefineItem
        ''' <summary>
        ''' A single search-domain entry, created with the list so its Copy and Equals can be called
        ''' at once.
        ''' </summary>
        Private myDnsSearchDomain As New CDnsSearchDomain

        ''' <summary>
        ''' Array Size
        ''' </summary>
        Public Property ArraySize() As Defines.Parameter.CDefineItem
            Get
                Return Me.myArraySize
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myArraySize = value
            End Set
        End Property
        ''' <summary>
        ''' DNS Search Domain
        ''' </summary>
        Public Property DnsSearchDomain() As CDnsSearchDomain
            Get
                Return Me.myDnsSearchDomain
            End Get
            Set(value As CDnsSearchDomain)
                Me.myDnsSearchDomain = value
            End Set
        End Property

        ''' <summary>
        ''' データの複製を作成する
        ''' </summary>
        ''' <returns>複製されたデータ</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CDnsSearchDomainList
            ' Unlike the other list classes here, ArraySize goes through CDefineItem.Copy rather
            ' than plain assignment; the element is duplicated through CDnsSearchDomain.Copy.
            Dim objNewData As New CDnsSearchDomainList
            With objNewData
                .ArraySize = Me.ArraySize.Copy
                .DnsSearchDomain = Me.DnsSearchDomain.Copy
            End With
            Return objNewData
        End Function

        ''' <summary>
        ''' 同じデータの内容かを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True:同じ内容、False:内容が異なる</returns>
        Public Function Equals(ByVal objInfo As CDnsSearchDomainList) As Boolean

            ' Checks ArraySize before the element and returns False at the first of the two that
            ' differs.
            With objInfo
                'ArraySizeの比較
                If Not (Me.ArraySize.Equals(.ArraySize)) Then
                    Return False
                End If
                'DnsSearchDomainの比較
                If Not (Me.DnsSearchDomain.Equals(.DnsSearchDomain)) Then
                    Return False
                End If
            End With
            ' Reached only when size and element both match.
            Return True
        End Function

    End Class

    ''' <summary>
    ''' TCP/IP/General/Server情報のデータクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CServer
        ''' <summary>
        ''' Index, Priority and IpAddress items of one DNS server entry; all start as new items.
        ''' </summary>
        Private myIndex As New Defines.Parameter.CDefineItem
        Private myPriority As New Defines.Parameter.CDefineItem
        Private myIpAddress As New Defines.Parameter.CDefineItem

        ''' <summary>
        ''' Index
        ''' </summary>
        Public Property Index() As Defines.Parameter.CDefineItem
            Get
                Return Me.myIndex
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myIndex = value
            End Set
        End Property
        ''' <summary>
        ''' Priority
        ''' </summary>
        Public Property Priority() As Defines.Parameter.CDefineItem
            Get
                Return Me.myPriority
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myPriority = value
            End Set
        End Property
        ''' <summary>
        ''' IP Address
        ''' </summary>
        Public Property IpAddress() As Defines.Parameter.CDefineItem
            Get
                Return Me.myIpAddress
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myIpAddress = value
            End Set
        End Property

        ''' <summary>
        ''' データの複製を作成する
        ''' </summary>
        ''' <returns>複製されたデータ</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CServer
            ' Builds a new server entry and assigns the three items directly, the last level
            ' reached from CDns.Copy through ServerList.
            Dim objNewData As New CServer
            With objNewData
                .Index = Me.Index
                .Priority = Me.Priority
                .IpAddress = Me.IpAddress
            End With
            Return objNewData
        End Function

        ''' <summary>
        ''' 同じデータの内容かを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True:同じ内容、False:内容が異なる</returns>
        Public Function Equals(ByVal objInfo As CServer) As Boolean

            ' Compares Index, Priority and IpAddress in that order; servers equal in Index but
            ' differing in Priority return False before IpAddress is examined.
            With objInfo
                'Indexの比較
                If Not (Me.Index.Equals(.Index)) Then
                    Return False
                End If
                'Priorityの比較
                If Not (Me.Priority.Equals(.Priority)) Then
                    Return False
                End If
                'IpAddressの比較
                If Not (Me.IpAddress.Equals(.IpAddress)) Then
                    Return False
                End If
            End With
            ' All three server items matched.
            Return True
        End Function

    End Class

    ''' <summary>
    ''' TCP/IP/General/ServerList情報のデータクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CServerList
        ''' <summary>
        ''' ArraySize beside a single CServer element; Copy and Equals treat them as two independent
        ''' members.
        ''' </summary>
        Private myArraySize As New Defines.Parameter.CDefineItem
        ''' <summary>
        ''' One server entry, created up front so CServerList.Copy can call its Copy without a
        ''' Nothing check.
        ''' </summary>
        Private myServer As New CServer

        ''' <summary>
        ''' Array Size
        ''' </summary>
        Public Property ArraySize() As Defines.Parameter.CDefineItem
            Get
                Return Me.myArraySize
            End Get
            Set(value As Defines.Parameter.CDefineItem)
                Me.myArraySize = value
            End Set
        End Property
        ''' <summary>
        ''' Server
        ''' </summary>
        Public Property Server() As CServer
            Get
                Return Me.myServer
            End Get
            Set(value As CServer)
                Me.myServer = value
            End Set
        End Property

        ''' <summary>
        ''' データの複製を作成する
        ''' </summary>
        ''' <returns>複製されたデータ</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CServerList
            ' ArraySize is assigned directly and the server element duplicated through
            ' CServer.Copy, as in CAutoConfigList.
            Dim objNewData As New CServerList
            With objNewData
                .ArraySize = Me.ArraySize
                .Server = Me.Server.Copy
            End With
            Return objNewData
        End Function

        ''' <summary>
        ''' 同じデータの内容かを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象オブジェクト</param>
        ''' <returns>True:同じ内容、False:内容が異なる</returns>
        Public Function Equals(ByVal objInfo As CServerList) As Boolean

            ' Size first, then the element; for example, lists with the same ArraySize whose
            ' servers differ in IpAddress pass the size check and fail inside CServer.Equals.
            With objInfo
                'ArraySizeの比較
                If Not (Me.ArraySize.Equals(.ArraySize)) Then
                    Return False
                End If
                'Serverの比較
                If Not (Me.Server.Equals(.Server)) Then
                    Return False
                End If
            End With
            ' Both size and server entry matched.
            Return True
        End Function

    End Class

End Namespace
