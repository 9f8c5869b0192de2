' Stores network-related device settings in five classes: CMailSend, CNetWare, CNtp, CRawPort and
' CSnmp. Each property wraps either a CDefineItem or a nested parameter group, and every backing
' field is created at construction. Every class offers the same two operations. Copy builds a new
' instance and fills it property by property, while an overloaded Equals walks the same properties
' in the same order and stops at the first mismatch. Plain CDefineItem properties are handed to
' the copy as stored, while nested groups are duplicated through their own Copy methods. The value
' notes above the fields (name:list or name:min:max, plus conditions) are not checked anywhere in
' this code.
Option Strict On

Imports System.Xml.Serialization

Namespace Define.Objects.DeviceInfoDetail
''' <summary>
''' Groups fifteen settings: eleven CDefineItem values and four nested groups (CMdn,
''' CAuthentication, CServerLimit, CBinaryDivision). Every backing field starts with a new object,
''' so a freshly constructed instance can be copied or compared at once without assigning any
''' property first.
''' </summary>
Public Class CMailSend

    'enable:1,2
    Private myEnable As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    ''' <summary>
    ''' The setter stores whatever it receives, with no check against the 1,2 list in the note, and
    ''' the getter hands back the stored field unchanged; the remaining properties of this class
    ''' follow the same pattern.
    ''' </summary>
    Public Property Enable() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myEnable = Value
        End Set
        Get
            Return myEnable
        End Get
    End Property

    'Scan->Sending Recipient Settings:1,2
    Private myScanSending As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    ''' <summary>
    ''' Copy and Equals treat this item like every other CDefineItem here: it is assigned as stored
    ''' and compared with CDefineItem.Equals.
    ''' </summary>
    Public Property ScanSending() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myScanSending = Value
        End Set
        Get
            Return myScanSending
        End Get
    End Property

    'ServerAddress:0:129
    Private myServerAddress As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    ''' <summary>
    ''' The 0:129 bound in the note is not enforced by this property; any limit on the text must
    ''' come from CDefineItem or from whatever fills it.
    ''' </summary>
    Public Property ServerAddress() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myServerAddress = Value
        End Set
        Get
            Return myServerAddress
        End Get
    End Property

    'PortNo:1:65535
    Private myPortNo As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    ''' <summary>
    ''' The 1:65535 range in the note is not checked here, so a value such as 0 or 70000 is kept as
    ''' given unless CDefineItem itself rejects it.
    ''' </summary>
    Public Property PortNo() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myPortNo = Value
        End Set
        Get
            Return myPortNo
        End Get
    End Property

    'From:0:256
    Private myFrom As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    ''' <summary>
    ''' The 0:256 note gives the allowed size; nothing in this class trims or validates the address
    ''' text.
    ''' </summary>
    Public Property From() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myFrom = Value
        End Set
        Get
            Return myFrom
        End Get
    End Property

    'ReplyTo:0:256
    Private myReplyTo As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Public Property ReplyTo() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myReplyTo = Value
        End Set
        Get
            Return myReplyTo
        End Get
    End Property

    'UserSslTsl:1,2
    Private myUserSslTsl As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    ''' <summary>
    ''' Per the note, SslTslPortNo only applies when this item is 1, but the class does not link the
    ''' two, so changing this value leaves SslTslPortNo as it was.
    ''' </summary>
    Public Property UserSslTsl() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myUserSslTsl = Value
        End Set
        Get
            Return myUserSslTsl
        End Get
    End Property

    'SslTslPortNo:1:65535	(Condition: UserSslTsl equals to 1)
    Private mySslTslPortNo As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    ''' <summary>
    ''' Although the note ties this item to UserSslTsl being 1, it is always copied and compared.
    ''' For example, two instances with UserSslTsl set to 2 that differ only here (465 versus 587)
    ''' still make Equals return False.
    ''' </summary>
    Public Property SslTslPortNo() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            mySslTslPortNo = Value
        End Set
        Get
            Return mySslTslPortNo
        End Get
    End Property

    'StatusNotify:
    '   from 0 to 1
    '   from 1 to 0
    '   EnableIniFileSetting %HKM

    'CounterNotify:
    '   EnableIniFileSetting %HKM

    'StatusNotify:1,2
    Private myStatusNotify As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    ''' <summary>
    ''' The transition notes above are not implemented by this property; it only stores the item,
    ''' and Copy and Equals treat it like any other CDefineItem.
    ''' </summary>
    Public Property StatusNotify() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myStatusNotify = Value
        End Set
        Get
            Return myStatusNotify
        End Get
    End Property

    'TotalCounterNotify:1,2
    Private myTotalCounterNotify As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Public Property TotalCounterNotify() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myTotalCounterNotify = Value
        End Set
        Get
            Return myTotalCounterNotify
        End Get
    End Property

    '<Mdn>
    'Enable:1,2
    'MailAddress:0:256	(Condition: Enable equals to 2)
    Private myMdn As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.MailSend.CMdn
    ''' <summary>
    ''' A nested group whose MailAddress note depends on its own Enable being 2; Copy duplicates it
    ''' through CMdn.Copy instead of sharing the stored group object.
    ''' </summary>
    Public Property Mdn() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.MailSend.CMdn
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.MailSend.CMdn)
            myMdn = Value
        End Set
        Get
            Return myMdn
        End Get
    End Property

    '<Authentication>
    'Type:1,2
    'UserName:0:256	(Condition: Type equals to 2)
    'Password:0:64	(Condition: Type equals to 2)	(MaskType)
    Private myAuthentication As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.MailSend.CAuthentication
    ''' <summary>
    ''' The Password note marks it as masked, but no masking happens in this class; the group is
    ''' copied with CAuthentication.Copy and compared with CAuthentication.Equals as a whole.
    ''' </summary>
    Public Property Authentication() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.MailSend.CAuthentication
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.MailSend.CAuthentication)
            myAuthentication = Value
        End Set
        Get
            Return myAuthentication
        End Get
    End Property

    'TimeOut:0:45
    Private myTimeOut As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    ''' <summary>
    ''' This is declared after the first two groups, and Copy and Equals follow the same declaration
    ''' order, so a mismatch in Mdn or Authentication ends Equals before TimeOut is compared.
    ''' </summary>
    Public Property TimeOut() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myTimeOut = Value
        End Set
        Get
            Return myTimeOut
        End Get
    End Property

    '<ServerLimit>
    'ServerLimit:1,2
    'MaxSize:0:100	(Condition: ServerLimit equals to 1)
    Private myServerLimit As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.MailSend.CServerLimit
    ''' <summary>
    ''' MaxSize only matters when ServerLimit is 1 according to the note, yet CServerLimit.Equals
    ''' decides equality of the whole group regardless of that switch.
    ''' </summary>
    Public Property ServerLimit() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.MailSend.CServerLimit
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.MailSend.CServerLimit)
            myServerLimit = Value
        End Set
        Get
            Return myServerLimit
        End Get
    End Property

    '<BinaryDivision>
    'Size:0:100	(Sizeはシステム設定の画像の容量です)
    'Division:0:100	(Division 数字なし編集なし)
    Private myBinaryDivision As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.MailSend.CBinaryDivision
    ''' <summary>
    ''' Handled like the other groups: Copy calls CBinaryDivision.Copy and Equals calls
    ''' CBinaryDivision.Equals.
    ''' </summary>
    Public Property BinaryDivision() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.MailSend.CBinaryDivision
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.MailSend.CBinaryDivision)
            myBinaryDivision = Value
        End Set
        Get
            Return myBinaryDivision
        End Get
    End Property

    '<FileNameSettings>
    '<FileSettings>
    '<FileNameSettings>
    '<FileSettings> 以上　設定しない

    '<OpmServerSetting> 以下　設定しない
    'These setting will be registered from RegisterHostPhoenix

    Public Function Copy() As CMailSend
        ' The new instance starts with default objects in every field, and each one is overwritten
        ' below, so a default only survives for a property that is left out of this list.
        Dim tmp As New CMailSend
        With tmp
            ' CDefineItem values are assigned as stored, without a Copy call. If CDefineItem is a
            ' class, the copy and the original share these items, and a change made inside one
            ' item shows in both.
            .Enable = Me.Enable
            .ScanSending = Me.ScanSending
            .ServerAddress = Me.ServerAddress
            .PortNo = Me.PortNo
            .From = Me.From
            .ReplyTo = Me.ReplyTo
            .UserSslTsl = Me.UserSslTsl
            .SslTslPortNo = Me.SslTslPortNo
            .StatusNotify = Me.StatusNotify
            .TotalCounterNotify = Me.TotalCounterNotify
            ' Nested groups go through their own Copy so the result does not hold the same group
            ' reference; this line throws NullReferenceException if the property was set to
            ' Nothing.
            .Mdn = Me.Mdn.Copy
            .Authentication = Me.Authentication.Copy
            .TimeOut = Me.TimeOut
            .ServerLimit = Me.ServerLimit.Copy
            .BinaryDivision = Me.BinaryDivision.Copy
        End With
        Return tmp
    End Function

    ''' <summary>
    ''' This is declared Overloads, not Overrides, so it runs only when the argument is typed as
    ''' CMailSend. A call through Object, such as from a collection, uses the inherited
    ''' Equals(Object), which compares references. Passing Nothing throws NullReferenceException at
    ''' the first member read inside the With block.
    ''' </summary>
    Public Overloads Function Equals(ByVal objInfo As CMailSend) As Boolean
        With objInfo
            ' Checks run in declaration order and return False at the first differing property;
            ' Return True is reached only when all fifteen match.
            If Me.Enable.Equals(.Enable) = False Then Return False
            If Me.ScanSending.Equals(.ScanSending) = False Then Return False
            If Me.ServerAddress.Equals(.ServerAddress) = False Then Return False
            If Me.PortNo.Equals(.PortNo) = False Then Return False
            If Me.From.Equals(.From) = False Then Return False
            If Me.ReplyTo.Equals(.ReplyTo) = False Then Return False
            If Me.UserSslTsl.Equals(.UserSslTsl) = False Then Return False
            If Me.SslTslPortNo.Equals(.SslTslPortNo) = False Then Return False
            If Me.StatusNotify.Equals(.StatusNotify) = False Then Return False
            If Me.TotalCounterNotify.Equals(.TotalCounterNotify) = False Then Return False
            ' From here on, nested groups decide equality through their own Equals, so how deep
            ' the comparison goes depends on CMdn, CAuthentication, CServerLimit and
            ' CBinaryDivision.
            If Me.Mdn.Equals(.Mdn) = False Then Return False
            If Me.Authentication.Equals(.Authentication) = False Then Return False
            If Me.TimeOut.Equals(.TimeOut) = False Then Return False
            If Me.ServerLimit.Equals(.ServerLimit) = False Then Return False
            If Me.BinaryDivision.Equals(.BinaryDivision) = False Then Return False
        End With
        Return True
    End Function

End Class

''' <summary>
''' Seven settings: five CDefineItem values and two groups (CPServerList, CNPrinterList) that the
''' notes describe as multi-row.
''' </summary>
Public Class CNetWare

    'Enable:1,2
    Private myEnable As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    ''' <summary>
    ''' Several CNetWare notes make their items depend on this value being 1, yet Copy and Equals
    ''' handle every item the same way whatever this holds.
    ''' </summary>
    Public Property Enable() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myEnable = Value
        End Set
        Get
            Return myEnable
        End Get
    End Property

    'FrameType:1,2,3,-1	(Condition: Enable equals to 1)
    Private myFrameType As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Public Property FrameType() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myFrameType = Value
        End Set
        Get
            Return myFrameType
        End Get
    End Property

    'PrintMode:1,2,3	(Condition: Enable equals to 1)
    Private myPrintMode As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Public Property PrintMode() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myPrintMode = Value
        End Set
        Get
            Return myPrintMode
        End Get
    End Property

    'EnableAuthenticationSystem:1,2	(Condition: Enable equals to 1)
    Private myEnableAuthenticationSystem As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Public Property EnableAuthenticationSystem() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myEnableAuthenticationSystem = Value
        End Set
        Get
            Return myEnableAuthenticationSystem
        End Get
    End Property

    'EnableIpx:1,2
    Private myEnableIpx As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Public Property EnableIpx() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myEnableIpx = Value
        End Set
        Get
            Return myEnableIpx
        End Get
    End Property

    '<PServerList>
    'PServer:0:48	(Multi-row setting)
    'Password:0:30	(Condition: User equals to 2)	(MaskType)
    'PServerEncrypt:0:256	(Condition: PServerに値がsettingされている場合)	(MultipleIni)
    'Multi line
    Private myPServerList As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.NetWare.CPServerList
    ''' <summary>
    ''' A multi-row group; Copy uses CPServerList.Copy rather than passing on the stored list
    ''' reference, and Equals uses CPServerList.Equals.
    ''' </summary>
    Public Property PServerList() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.NetWare.CPServerList
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.NetWare.CPServerList)
            myPServerList = Value
        End Set
        Get
            Return myPServerList
        End Get
    End Property

    '<NPrinterList>
    'NPrinter:0:96:	(Multi-row setting)
    'Queue:0:80	(Condition: Enable equals to 1)	(Multi-row setting)
    Private myNPrinterList As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.NetWare.CNPrinterList
    ''' <summary>
    ''' Like PServerList, this goes through its own Copy and Equals; the Queue condition in the note
    ''' is left to whatever fills the group.
    ''' </summary>
    Public Property NPrinterList() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.NetWare.CNPrinterList
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.NetWare.CNPrinterList)
            myNPrinterList = Value
        End Set
        Get
            Return myNPrinterList
        End Get
    End Property

    ''' <summary>
    ''' Builds a new CNetWare: the five CDefineItem values are assigned as stored, and the two lists
    ''' are duplicated through their own Copy methods.
    ''' </summary>
    Public Function Copy() As CNetWare
        Dim tmp As New CNetWare
        With tmp
            .Enable = Me.Enable
            .FrameType = Me.FrameType
            .PrintMode = Me.PrintMode
            .EnableAuthenticationSystem = Me.EnableAuthenticationSystem
            .EnableIpx = Me.EnableIpx
            .PServerList = Me.PServerList.Copy
            .NPrinterList = Me.NPrinterList.Copy
        End With
        Return tmp
    End Function

    ''' <summary>
    ''' The same overload rule as CMailSend.Equals applies. All seven properties are compared in
    ''' order, including FrameType, PrintMode and EnableAuthenticationSystem, whose notes tie them
    ''' to Enable being 1. So two settings with Enable set to 2 that differ only in PrintMode still
    ''' compare unequal.
    ''' </summary>
    Public Overloads Function Equals(ByVal objInfo As CNetWare) As Boolean
        With objInfo
            If Me.Enable.Equals(.Enable) = False Then Return False
            If Me.FrameType.Equals(.FrameType) = False Then Return False
            If Me.PrintMode.Equals(.PrintMode) = False Then Return False
            If Me.EnableAuthenticationSystem.Equals(.EnableAuthenticationSystem) = False Then Return False
            If Me.EnableIpx.Equals(.EnableIpx) = False Then Return False
            If Me.PServerList.Equals(.PServerList) = False Then Return False
            If Me.NPrinterList.Equals(.NPrinterList) = False Then Return False
        End With
        Return True
    End Function
End Class

''' <summary>
''' Three CDefineItem values and no nested groups, so neither Copy nor Equals here calls into any
''' other group class.
''' </summary>
Public Class CNtp

    'Enable:1,2
    Private myEnable As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Public Property Enable() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myEnable = Value
        End Set
        Get
            Return myEnable
        End Get
    End Property

    'ServerAddress:0:129	(Condition: Enable equals to 1)
    Private myServerAddress As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Public Property ServerAddress() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myServerAddress = Value
        End Set
        Get
            Return myServerAddress
        End Get
    End Property

    'Port:1:65535	(Condition: Enable equals to 1)
    Private myPortNo As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    ''' <summary>
    ''' The note calls this setting Port, but Copy and Equals refer to it by the property name
    ''' PortNo.
    ''' </summary>
    Public Property PortNo() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myPortNo = Value
        End Set
        Get
            Return myPortNo
        End Get
    End Property
    '<OpmServerSetting> 以下　設定しない

    Public Function Copy() As CNtp
        ' Every property is a CDefineItem, so the result is a new CNtp holding the same item
        ' values as this instance, assigned as stored rather than through any Copy.
        Dim tmp As New CNtp
        With tmp
            .Enable = Me.Enable
            .ServerAddress = Me.ServerAddress
            .PortNo = Me.PortNo
        End With
        Return tmp
    End Function

    ''' <summary>
    ''' Compares Enable, ServerAddress and PortNo in that order and stops at the first difference; a
    ''' Nothing argument throws NullReferenceException.
    ''' </summary>
    Public Overloads Function Equals(ByVal objInfo As CNtp) As Boolean
        With objInfo
            If Me.Enable.Equals(.Enable) = False Then Return False
            If Me.ServerAddress.Equals(.ServerAddress) = False Then Return False
            If Me.PortNo.Equals(.PortNo) = False Then Return False
        End With
        Return True
    End Function

End Class

''' <summary>
''' Holds a single multi-row group of port entries, so both Copy and Equals delegate entirely to
''' CPortInfoList.
''' </summary>
Public Class CRawPort
    '<PortInfoList>
    'PortNo:0:255	(Multi-row setting)
    'RotationNo:0:255
    Private myPortInfoList As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.RawPort.CPortInfoList
    Public Property PortInfoList() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.RawPort.CPortInfoList
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.RawPort.CPortInfoList)
            myPortInfoList = Value
        End Set
        Get
            Return myPortInfoList
        End Get
    End Property

    ''' <summary>
    ''' The only property is duplicated through CPortInfoList.Copy, so this Copy is exactly as deep
    ''' as that method.
    ''' </summary>
    Public Function Copy() As CRawPort
        Dim tmp As New CRawPort
        With tmp
            .PortInfoList = Me.PortInfoList.Copy
        End With
        Return tmp
    End Function

    ''' <summary>
    ''' The result is exactly that of CPortInfoList.Equals; passing Nothing throws
    ''' NullReferenceException when .PortInfoList is read.
    ''' </summary>
    Public Overloads Function Equals(ByVal objInfo As CRawPort) As Boolean
        With objInfo
            If Me.PortInfoList.Equals(.PortInfoList) = False Then Return False
        End With
        Return True
    End Function
End Class

''' <summary>
''' Twelve settings: ten CDefineItem values and two multi-row groups, CCommunityList and CUserList.
''' </summary>
Public Class CSnmp

    'Enable:1,2
    Private myEnable As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Public Property Enable() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myEnable = Value
        End Set
        Get
            Return myEnable
        End Get
    End Property

    'EnableSnmpV1V2:1,2	(Condition: Enable equals to 1)
    Private myEnableSnmpV1V2 As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Public Property EnableSnmpV1V2() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myEnableSnmpV1V2 = Value
        End Set
        Get
            Return myEnableSnmpV1V2
        End Get
    End Property

    'EnableSnmpV3:1,2	(Condition: Enable equals to 1)
    Private myEnableSnmpV3 As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Public Property EnableSnmpV3() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myEnableSnmpV3 = Value
        End Set
        Get
            Return myEnableSnmpV3
        End Get
    End Property

    'EnableSnmpV1:1,2
    Private myEnableSnmpV1 As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    ''' <summary>
    ''' Unlike its neighbours, this note carries no condition on Enable; the item is still copied
    ''' and compared like the others.
    ''' </summary>
    Public Property EnableSnmpV1() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myEnableSnmpV1 = Value
        End Set
        Get
            Return myEnableSnmpV1
        End Get
    End Property

    'UdpPortNo:1:65535	(Condition: Enable equals to 1)
    Private myUdpPortNo As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    ''' <summary>
    ''' The 1:65535 note is documentation only; this property stores the item without any range
    ''' check.
    ''' </summary>
    Public Property UdpPortNo() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myUdpPortNo = Value
        End Set
        Get
            Return myUdpPortNo
        End Get
    End Property

    'WriteCommunityPermission:1,2	(Condition: Enable equals to 1)
    Private myWriteCommunityPermission As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Public Property WriteCommunityPermission() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myWriteCommunityPermission = Value
        End Set
        Get
            Return myWriteCommunityPermission
        End Get
    End Property

    '<CommunityList>
    'ReadCommunity:0:128	(Multi-row setting)	(Condition: EnableSnmpV1V2 equals to 1)
    'WriteCommunity:0:128	(Multi-row setting)	(Condition: EnableSnmpV1V2 equals to 1	and	WriteCommunityPermission equals to 1)
    Private myCommunityList As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.Snmp.CCommunityList
    ''' <summary>
    ''' Per the note, WriteCommunity rows depend on two switches at once, EnableSnmpV1V2 and
    ''' WriteCommunityPermission both being 1. This class only stores the group and applies neither
    ''' condition.
    ''' </summary>
    Public Property CommunityList() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.Snmp.CCommunityList
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.Snmp.CCommunityList)
            myCommunityList = Value
        End Set
        Get
            Return myCommunityList
        End Get
    End Property

    'EnableDiscoveryUser:1,2	(Condition: Enable equals to 1)
    Private myEnableDiscoveryUser As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    ''' <summary>
    ''' The notes for the security levels, ContextName and UserList list this item being 2 as one of
    ''' their conditions; nothing in this class enforces that.
    ''' </summary>
    Public Property EnableDiscoveryUser() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myEnableDiscoveryUser = Value
        End Set
        Get
            Return myEnableDiscoveryUser
        End Get
    End Property

    'ReadUserSecurityLevel:1,2,3	(Condition: Enable equals to 1	and	EnableSnmpV3 equals to	and	EnableDiscoveryUser equals to 2)
    Private myReadUserSecurityLevel As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Public Property ReadUserSecurityLevel() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myReadUserSecurityLevel = Value
        End Set
        Get
            Return myReadUserSecurityLevel
        End Get
    End Property

    'WriteUserSecurityLevel:1,2,3	(Condition: Enable equals to 1	and	EnableSnmpV3 equals to	and	EnableDiscoveryUser equals to 2)
    Private myWriteUserSecurityLevel As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    Public Property WriteUserSecurityLevel() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myWriteUserSecurityLevel = Value
        End Set
        Get
            Return myWriteUserSecurityLevel
        End Get
    End Property

    'ContextName:0:32	(Condition: Enable equals to 1	and	EnableSnmpV3 equals to	and	EnableDiscoveryUser equals to 2)
    Private myContextName As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    ''' <summary>
    ''' The 0:32 length in the note is not checked here, and the item is compared even when its
    ''' conditions are not met.
    ''' </summary>
    Public Property ContextName() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            myContextName = Value
        End Set
        Get
            Return myContextName
        End Get
    End Property

    '<UserList>
    'UserName:0:32	(Multi-row setting)	(Condition: Enable equals to 1	and	EnableSnmpV3 equals to	and	EnableDiscoveryUser equals to 2)
    'AuthenticationPass:0:23	(Multi-row setting)	(Condition: Enable equals to 1	and	EnableSnmpV3 equals to	and	EnableDiscoveryUser equals to 2)
    'EncryptionPass:0:23	(Multi-row setting)	(Condition: Enable equals to 1	and	EnableSnmpV3 equals to	and	EnableDiscoveryUser equals to 2)
    'AuthencitationAlgorithm:1,0	(Multi-row setting)	(Condition: Enable equals to 1	and	EnableSnmpV3 equals to	and	EnableDiscoveryUser equals to 2)
    'EncryptionAlgorithm:1,0	(Multi-row setting)	(Condition: Enable equals to 1	and	EnableSnmpV3 equals to	and	EnableDiscoveryUser equals to 2)
    Private myUserList As New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.Snmp.CUserList
    ''' <summary>
    ''' Five per-row fields live inside CUserList; this class sees the group only through its Copy
    ''' and Equals.
    ''' </summary>
    Public Property UserList() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.Snmp.CUserList
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.Parameter.Snmp.CUserList)
            myUserList = Value
        End Set
        Get
            Return myUserList
        End Get
    End Property

    ''' <summary>
    ''' Assignments follow the property declaration order, with the two groups passed through their
    ''' own Copy. A new property needs a matching line here and in Equals; otherwise the copy keeps
    ''' the default object and Equals ignores the value.
    ''' </summary>
    Public Function Copy() As CSnmp
        Dim tmp As New CSnmp
        With tmp
            .Enable = Me.Enable
            .EnableSnmpV1V2 = Me.EnableSnmpV1V2
            .EnableSnmpV3 = Me.EnableSnmpV3
            .EnableSnmpV1 = Me.EnableSnmpV1
            .UdpPortNo = Me.UdpPortNo
            .WriteCommunityPermission = Me.WriteCommunityPermission
            .CommunityList = Me.CommunityList.Copy
            .EnableDiscoveryUser = Me.EnableDiscoveryUser
            .ReadUserSecurityLevel = Me.ReadUserSecurityLevel
            .WriteUserSecurityLevel = Me.WriteUserSecurityLevel
            .ContextName = Me.ContextName
            .UserList = Me.UserList.Copy
        End With
        Return tmp
    End Function

    ''' <summary>
    ''' Example: two instances identical except for the rows in UserList pass the first eleven
    ''' checks and return False at the last one.
    ''' </summary>
    Public Overloads Function Equals(ByVal objInfo As CSnmp) As Boolean
        With objInfo
            If Me.Enable.Equals(.Enable) = False Then Return False
            If Me.EnableSnmpV1V2.Equals(.EnableSnmpV1V2) = False Then Return False
            If Me.EnableSnmpV3.Equals(.EnableSnmpV3) = False Then Return False
            If Me.EnableSnmpV1.Equals(.EnableSnmpV1) = False Then Return False
            If Me.UdpPortNo.Equals(.UdpPortNo) = False Then Return False
            If Me.WriteCommunityPermission.Equals(.WriteCommunityPermission) = False Then Return False
            If Me.CommunityList.Equals(.CommunityList) = False Then Return False
            If Me.EnableDiscoveryUser.Equals(.EnableDiscoveryUser) = False Then Return False
            If Me.ReadUserSecurityLevel.Equals(.ReadUserSecurityLevel) = False Then Return False
            If Me.WriteUserSecurityLevel.Equals(.WriteUserSecurityLevel) = False Then Return False
            If Me.ContextName.Equals(.ContextName) = False Then Return False
            If Me.UserList.Equals(.UserList) = False Then Return False
        End With
        Return True
    End Function
End Class
End Namespace
