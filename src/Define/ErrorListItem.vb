Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Constant.Fixed

Namespace Define
    ''' <summary>
    ''' One entry of the validation error list. Each ErrorItem_ property is set on its own:
    ''' assigning one never clears another, so several can hold values at once, and unset ones keep
    ''' their type's default. No property checks the value it is given.
    ''' </summary>
    Public Class ErrorListItem

        '機能：エラー情報一覧の各項目情報を格納するクラス

#Region "プロパティ"
        ''' <summary>
        ''' Declared with Dim at class level, so the field is Private, and code outside the class
        ''' can reach the status only through ErrorStatus.
        ''' </summary>
        Dim myErrorStatus As ERR_STATUS
        ''' <summary>
        ''' This expanded property with its own backing field acts like an auto-implemented one: the
        ''' getter returns the field as stored and the setter overwrites it.
        ''' </summary>
        Public Property ErrorStatus As ERR_STATUS
            Get
                Return myErrorStatus
            End Get
            Set(ByVal value As ERR_STATUS)
                ' The setter overwrites the field and does nothing else, raising no event, so no
                ' other code is told when the status changes.
                myErrorStatus = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing until assigned, not an empty string, so test for both before using it.
        ''' </summary>
        Dim myErrorFormatPatternValue As String
        Public Property ErrorFormatPatternValue As String
            Get
                ' Strings are immutable, so handing out the stored reference lets no caller alter
                ' the pattern held here; only the setter can replace it.
                Return myErrorFormatPatternValue
            End Get
            Set(ByVal value As String)
                ' Nothing and an empty string are both stored as given, so readers of the property
                ' can still tell the two cases apart.
                myErrorFormatPatternValue = value
            End Set
        End Property

        ''' <summary>
        ''' Defaults to 0, which cannot be told apart from an assigned 0.
        ''' </summary>
        Dim myErrorArrayPoint As Int32
        ''' <summary>
        ''' Any Int32 is stored, negatives included; a caller that uses this as an index must check
        ''' the bounds itself, since nothing here ties it to any array.
        ''' </summary>
        Public Property ErrorArrayPoint As Int32
            Get
                Return myErrorArrayPoint
            End Get
            Set(ByVal value As Int32)
                myErrorArrayPoint = value
            End Set
        End Property
        'ErrorItemGSLpコンテナ項目
        Dim myErrorItem_PROGRAM_KEY As PROGRAM_KEY
        ''' <summary>
        ''' Each ErrorItem_ property below has its own type from Constant.Fixed, so the compiler
        ''' limits what each one accepts; the properties share no storage, and one entry may carry
        ''' none, one, or several of them.
        ''' </summary>
        Public Property ErrorItem_PROGRAM_KEY As PROGRAM_KEY
            Get
                Return myErrorItem_PROGRAM_KEY
            End Get
            Set(ByVal value As PROGRAM_KEY)
                myErrorItem_PROGRAM_KEY = value
            End Set
        End Property

        ''' <summary>
        ''' Not derived from the item properties; nothing in this class keeps it in step with
        ''' whichever ErrorItem_ property was set.
        ''' </summary>
        Dim myErrorCatecory As CATEGORY
        ''' <summary>
        ''' ErrorCatecory keeps its spelling as declared, and every caller refers to it by exactly
        ''' this name, so renaming it means changing all of those callers too.
        ''' </summary>
        Public Property ErrorCatecory As CATEGORY
            Get
                Return myErrorCatecory
            End Get
            Set(ByVal value As CATEGORY)
                myErrorCatecory = value
            End Set
        End Property

        ''' <summary>
        ''' VB names ignore case, so a bare SYSTEM here would bind to the System namespace; the
        ''' qualified name selects the type from Constant.Fixed.
        ''' </summary>
        Dim myErrorItem_SYSTEM As Constant.Fixed.SYSTEM
        Public Property ErrorItem_SYSTEM As Constant.Fixed.SYSTEM
            Get
                Return myErrorItem_SYSTEM
            End Get
            Set(ByVal value As Constant.Fixed.SYSTEM)
                myErrorItem_SYSTEM = value
            End Set
        End Property

        ''' <summary>
        ''' Like ErrorItem_SYSTEM, this bare type name is found through the imported Constant.Fixed
        ''' namespace; if another imported namespace gained a type with the same name, the reference
        ''' would become ambiguous and would need qualifying the same way.
        ''' </summary>
        Dim myErrorItem_ADMIN As ADMIN
        Public Property ErrorItem_ADMIN As ADMIN
            Get
                Return myErrorItem_ADMIN
            End Get
            Set(ByVal value As ADMIN)
                myErrorItem_ADMIN = value
            End Set
        End Property

        Dim myErrorItem_DATE_TIME As DATE_TIME
        Public Property ErrorItem_DATE_TIME As DATE_TIME
            Get
                Return myErrorItem_DATE_TIME
            End Get
            Set(ByVal value As DATE_TIME)
                myErrorItem_DATE_TIME = value
            End Set
        End Property

        Dim myErrorItem_SCAN As SCAN
        Public Property ErrorItem_SCAN As SCAN
            Get
                Return myErrorItem_SCAN
            End Get
            Set(ByVal value As SCAN)
                myErrorItem_SCAN = value
            End Set
        End Property

        ''' <summary>
        ''' Reading an item property that was never set gives its type's default, so where that
        ''' default is also a valid value, a reader cannot use the value alone to tell whether this
        ''' item was set.
        ''' </summary>
        Dim myErrorItem_FAX As FAX
        Public Property ErrorItem_FAX As FAX
            Get
                Return myErrorItem_FAX
            End Get
            Set(ByVal value As FAX)
                myErrorItem_FAX = value
            End Set
        End Property


        Dim myErrorItem_POWER As POWER
        Public Property ErrorItem_POWER As POWER
            Get
                Return myErrorItem_POWER
            End Get
            Set(ByVal value As POWER)
                myErrorItem_POWER = value
            End Set
        End Property


        ''' <summary>
        ''' Each property name is ErrorItem_ followed by its type name, but the two are not linked:
        ''' renaming the type in Constant.Fixed leaves the property name, and every caller that uses
        ''' it, unchanged.
        ''' </summary>
        Dim myErrorItem_WEEKLY_TIMER As WEEKLY_TIMER
        Public Property ErrorItem_WEEKLY_TIMER As WEEKLY_TIMER
            Get
                Return myErrorItem_WEEKLY_TIMER
            End Get
            Set(ByVal value As WEEKLY_TIMER)
                myErrorItem_WEEKLY_TIMER = value
            End Set
        End Property


        Dim myErrorItem_WORKING_DAY_SETTING As WORKING_DAY_SETTING
        Public Property ErrorItem_WORKING_DAY_SETTING As WORKING_DAY_SETTING
            Get
                Return myErrorItem_WORKING_DAY_SETTING
            End Get
            Set(ByVal value As WORKING_DAY_SETTING)
                myErrorItem_WORKING_DAY_SETTING = value
            End Set
        End Property


        Dim myErrorItem_MAIL_SEND As MAIL_SEND
        Public Property ErrorItem_MAIL_SEND As MAIL_SEND
            Get
                Return myErrorItem_MAIL_SEND
            End Get
            Set(ByVal value As MAIL_SEND)
                myErrorItem_MAIL_SEND = value
            End Set
        End Property


        ''' <summary>
        ''' To add a new item kind, copy one of these field-and-property pairs with its own
        ''' Constant.Fixed type; no other member lists the item properties, so nothing else in the
        ''' class has to change.
        ''' </summary>
        Dim myErrorItem_NTP As NTP
        Public Property ErrorItem_NTP As NTP
            Get
                Return myErrorItem_NTP
            End Get
            Set(ByVal value As NTP)
                myErrorItem_NTP = value
            End Set
        End Property


        Dim myErrorItem_TCPIP_GENERAL As TCPIP_GENERAL
        Public Property ErrorItem_TCPIP_GENERAL As TCPIP_GENERAL
            Get
                Return myErrorItem_TCPIP_GENERAL
            End Get
            Set(ByVal value As TCPIP_GENERAL)
                myErrorItem_TCPIP_GENERAL = value
            End Set
        End Property


        Dim myErrorItem_ROW_PORT As ROW_PORT
        Public Property ErrorItem_ROW_PORT As ROW_PORT
            Get
                Return myErrorItem_ROW_PORT
            End Get
            Set(ByVal value As ROW_PORT)
                myErrorItem_ROW_PORT = value
            End Set
        End Property


        Dim myErrorItem_FILTERING As FILTERING
        Public Property ErrorItem_FILTERING As FILTERING
            Get
                Return myErrorItem_FILTERING
            End Get
            Set(ByVal value As FILTERING)
                myErrorItem_FILTERING = value
            End Set
        End Property

        Dim myErrorItem_NETWARE As NETWARE
        Public Property ErrorItem_NETWARE As NETWARE
            Get
                Return myErrorItem_NETWARE
            End Get
            Set(ByVal value As NETWARE)
                myErrorItem_NETWARE = value
            End Set
        End Property

        Dim myErrorItem_IPP As IPP
        Public Property ErrorItem_IPP As IPP
            Get
                Return myErrorItem_IPP
            End Get
            Set(ByVal value As IPP)
                myErrorItem_IPP = value
            End Set
        End Property


        Dim myErrorItem_FTP_CLIENT As FTP_CLIENT
        Public Property ErrorItem_FTP_CLIENT As FTP_CLIENT
            Get
                Return myErrorItem_FTP_CLIENT
            End Get
            Set(ByVal value As FTP_CLIENT)
                myErrorItem_FTP_CLIENT = value
            End Set
        End Property


        ''' <summary>
        ''' The getter and setter do no conversion, so the value read back is exactly the last one
        ''' assigned, or the type's default if none was.
        ''' </summary>
        Dim myErrorItem_SNMP As SNMP
        Public Property ErrorItem_SNMP As SNMP
            Get
                Return myErrorItem_SNMP
            End Get
            Set(ByVal value As SNMP)
                myErrorItem_SNMP = value
            End Set
        End Property

        Dim myErrorItem_WINDOWS_NETWORK As WINDOWS_NETWORK
        Public Property ErrorItem_WINDOWS_NETWORK As WINDOWS_NETWORK
            Get
                Return myErrorItem_WINDOWS_NETWORK
            End Get
            Set(ByVal value As WINDOWS_NETWORK)
                myErrorItem_WINDOWS_NETWORK = value
            End Set
        End Property

        Dim myErrorItem_APPLE_TALK As APPLE_TALK
        Public Property ErrorItem_APPLE_TALK As APPLE_TALK
            Get
                Return myErrorItem_APPLE_TALK
            End Get
            Set(ByVal value As APPLE_TALK)
                myErrorItem_APPLE_TALK = value
            End Set
        End Property

        Dim myErrorItem_LDAP As LDAP
        Public Property ErrorItem_LDAP As LDAP
            Get
                Return myErrorItem_LDAP
            End Get
            Set(ByVal value As LDAP)
                myErrorItem_LDAP = value
            End Set
        End Property

        Dim myErrorItem_MAIL_RECEIVE As MAIL_RECEIVE
        Public Property ErrorItem_MAIL_RECEIVE As MAIL_RECEIVE
            Get
                Return myErrorItem_MAIL_RECEIVE
            End Get
            Set(ByVal value As MAIL_RECEIVE)
                myErrorItem_MAIL_RECEIVE = value
            End Set
        End Property

        Dim myErrorItem_BONJOUR As BONJOUR
        Public Property ErrorItem_BONJOUR As BONJOUR
            Get
                Return myErrorItem_BONJOUR
            End Get
            Set(ByVal value As BONJOUR)
                myErrorItem_BONJOUR = value
            End Set
        End Property


        ''' <summary>
        ''' This is the last of the item properties; the duplicate-key list that follows is kept
        ''' apart and is not tied to any one of them.
        ''' </summary>
        Dim myErrorItem_TCP_SOCKET As TCP_SOCKET
        Public Property ErrorItem_TCP_SOCKET As TCP_SOCKET
            Get
                Return myErrorItem_TCP_SOCKET
            End Get
            Set(ByVal value As TCP_SOCKET)
                myErrorItem_TCP_SOCKET = value
            End Set
        End Property

        'キーの重複項目
        Dim myErrorDuplicateItem As New ArrayList
        ''' <summary>
        ''' The list starts empty rather than Nothing, so entries can be added without a check; the
        ''' setter accepts Nothing, and the getter then returns Nothing. The getter hands out the
        ''' live list, so a caller's changes alter this entry directly. ArrayList holds Object, so
        ''' items need a cast when read.
        ''' </summary>
        Public Property ErrorDuplicateItem As ArrayList
            Get
                Return myErrorDuplicateItem
            End Get
            Set(ByVal value As ArrayList)
                ' The setter swaps in the caller's list by reference: a list obtained earlier from
                ' the getter no longer belongs to this entry after the swap, and one list assigned
                ' to two entries is shared by both.
                myErrorDuplicateItem = value
            End Set
        End Property

#End Region

    End Class
End Namespace
