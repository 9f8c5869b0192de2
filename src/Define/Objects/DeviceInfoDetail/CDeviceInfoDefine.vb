' Holds four groups of device settings: system information, general TCP/IP, TCP socket, and
' Windows network. Each group keeps CDefineItem leaf values, and all except CTcpSocket also hold
' nested parameter objects. Each constructor fills every field, so all properties are non-Nothing
' right after New. Copy builds a fresh instance, assigns the leaf items as they stand, and
' replaces each nested object with the result of that object's own Copy. Equals walks the same
' fields in the same order and delegates to each field's Equals. Copy and Equals both dereference
' fields without null checks, so a property set to Nothing makes them throw.
Imports System.Xml.Serialization

#Region "DeviceInfoDetail.Parameter.System"
Namespace Define.Objects.DeviceInfoDetail

    ''' <summary>
    ''' Deviceの情報を表すクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CSystem

#Region "コンストラクタ"
        ''' <summary>
        ''' Every field gets an instance here, so Copy and Equals can dereference any property of a
        ''' newly built CSystem without a NullReferenceException.
        ''' </summary>
        Public Sub New()
            Me.myProductName = New Define.Objects.Defines.Parameter.CDefineItem
            Me.myProductID = New Define.Objects.Defines.Parameter.CDefineItem
            Me.myOem = New Define.Objects.Defines.Parameter.CDefineItem
            Me.mySerialNumber = New Define.Objects.Defines.Parameter.CDefineItem
            Me.myExternalIfMode = New Define.Objects.Defines.Parameter.CDefineItem

            ' These nested parameter objects exist so that Copy can call their Copy and Equals can
            ' call their Equals. A copy replaces them straight away with duplicates of the
            ' source's objects.
            Me.myControllerInfoList = New Parameter.System.CControllerInfoList
            Me.mySupportFunction = New Parameter.System.CSupportFunction
            Me.myGeneralContact = New Parameter.System.CGeneralContact
            Me.myUserContact = New Parameter.System.CUserContact
            Me.myTime = New Parameter.System.CTime
        End Sub
#End Region

#Region "メソッド"
        ''' <summary>
        ''' 自クラスのコピーを生成して返す
        ''' </summary>
        ''' <returns>生成したコピー</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CSystem
            ' New runs the constructor, which creates items and nested objects that the
            ' assignments below overwrite at once. When adding a field, extend the constructor,
            ' Copy and Equals together so the three stay in step.
            Dim mySystem As New CSystem
            With mySystem
                ' The five leaf items are assigned as they stand, with no Copy call. Only the
                ' nested objects from ControllerInfoList onward are duplicated through their own
                ' Copy.
                .ProductName = Me.ProductName
                .ProductID = Me.ProductID
                .Oem = Me.Oem
                .SerialNumber = Me.SerialNumber
                .ExternalIfMode = Me.ExternalIfMode
                ' Each nested object is duplicated by its own Copy, so how deep the copy goes for
                ' that part is decided there. If the source property was set to Nothing, this line
                ' throws NullReferenceException.
                .ControllerInfoList = Me.ControllerInfoList.Copy()
                .SupportFunction = Me.SupportFunction.Copy()
                .GeneralContact = Me.GeneralContact.Copy()
                .UserContact = Me.UserContact.Copy()
                .Time = Me.Time.Copy()
            End With
            Return mySystem
        End Function

        ''' <summary>
        ''' 二つのオブジェクトが等しいかを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象のオブジェクト</param>
        ''' <returns>二つのオブジェクトが等しいかを表す真偽値</returns>
        ''' <remarks>要素が一つでも異なれば、等しくないと判断する</remarks>
        Public Overloads Function Equals(ByVal objInfo As CSystem) As Boolean
            ' The argument must not be Nothing, because With reads its members immediately, so
            ' Nothing raises NullReferenceException instead of returning False. Overloads adds
            ' this typed version beside Object.Equals rather than overriding it. Callers holding a
            ' CSystem as Object, and collections that rely on Object.Equals, therefore get
            ' reference equality instead of this field comparison.
            With objInfo
                ' Fields are compared in declaration order, and the method returns False at the
                ' first mismatch. For example, if only ProductName differs, the other nine fields
                ' are never examined. What counts as equal for a field is decided by that field's
                ' own Equals.
                If Not (Me.ProductName.Equals(.ProductName)) Then Return False
                If Not (Me.ProductID.Equals(.ProductID)) Then Return False
                If Not (Me.Oem.Equals(.Oem)) Then Return False
                If Not (Me.SerialNumber.Equals(.SerialNumber)) Then Return False
                If Not (Me.ExternalIfMode.Equals(.ExternalIfMode)) Then Return False
                If Not (Me.ControllerInfoList.Equals(.ControllerInfoList)) Then Return False
                If Not (Me.SupportFunction.Equals(.SupportFunction)) Then Return False
                If Not (Me.GeneralContact.Equals(.GeneralContact)) Then Return False
                If Not (Me.UserContact.Equals(.UserContact)) Then Return False
                If Not (Me.Time.Equals(.Time)) Then Return False
            End With
            ' Reached only when all ten fields have compared equal.
            Return True
        End Function

#End Region

#Region "プロパティ"
        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ProductName() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                ' The getter and setter pass the value straight through with no checks, and the
                ' other properties below follow the same pattern. Whatever is stored here is
                ' exactly what Copy and Equals later read.
                Return myProductName
            End Get
            Set(ByVal value As Define.Objects.Defines.Parameter.CDefineItem)
                myProductName = value
            End Set
        End Property
        Private myProductName As Define.Objects.Defines.Parameter.CDefineItem

        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ProductID() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myProductID
            End Get
            Set(ByVal value As Define.Objects.Defines.Parameter.CDefineItem)
                myProductID = value
            End Set
        End Property
        Private myProductID As Define.Objects.Defines.Parameter.CDefineItem

        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Oem() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myOem
            End Get
            Set(ByVal value As Define.Objects.Defines.Parameter.CDefineItem)
                myOem = value
            End Set
        End Property
        Private myOem As Define.Objects.Defines.Parameter.CDefineItem

        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property SerialNumber() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return mySerialNumber
            End Get
            Set(ByVal value As Define.Objects.Defines.Parameter.CDefineItem)
                mySerialNumber = value
            End Set
        End Property
        Private mySerialNumber As Define.Objects.Defines.Parameter.CDefineItem

        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ExternalIfMode() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return myExternalIfMode
            End Get
            Set(ByVal value As Define.Objects.Defines.Parameter.CDefineItem)
                myExternalIfMode = value
            End Set
        End Property
        Private myExternalIfMode As Define.Objects.Defines.Parameter.CDefineItem

        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ControllerInfoList() As Parameter.System.CControllerInfoList
            Get
                ' The setter stores the given list without calling its Copy, and Copy in this
                ' class is the only place that duplicates it.
                Return Me.myControllerInfoList
            End Get
            Set(ByVal objInfo As Parameter.System.CControllerInfoList)
                Me.myControllerInfoList = objInfo
            End Set
        End Property
        Private myControllerInfoList As Parameter.System.CControllerInfoList

        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property SupportFunction() As Parameter.System.CSupportFunction
            Get
                Return Me.mySupportFunction
            End Get
            Set(ByVal objInfo As Parameter.System.CSupportFunction)
                Me.mySupportFunction = objInfo
            End Set
        End Property
        Private mySupportFunction As Parameter.System.CSupportFunction

        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property GeneralContact() As Parameter.System.CGeneralContact
            Get
                Return Me.myGeneralContact
            End Get
            Set(ByVal objInfo As Parameter.System.CGeneralContact)
                Me.myGeneralContact = objInfo
            End Set
        End Property
        Private myGeneralContact As Parameter.System.CGeneralContact

        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property UserContact() As Parameter.System.CUserContact
            Get
                Return Me.myUserContact
            End Get
            Set(ByVal objInfo As Parameter.System.CUserContact)
                Me.myUserContact = objInfo
            End Set
        End Property
        Private myUserContact As Parameter.System.CUserContact

        ''' <summary>
        ''' 時間設定を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Time() As Parameter.System.CTime
            Get
                ' Time is the last field checked by Equals and the last one copied by Copy, so a
                ' difference that exists only in Time is found after the nine earlier fields have
                ' passed.
                Return Me.myTime
            End Get
            Set(ByVal objInfo As Parameter.System.CTime)
                Me.myTime = objInfo
            End Set
        End Property
        Private myTime As Parameter.System.CTime

#End Region
    End Class
#End Region

#Region "CTcpipGeneral"
    ''' <summary>
    ''' TCP/IP設定の共通部分の情報を表すクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CTcpipGeneral
#Region " コンストラクタ "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Enable, Address and Dns are all created here, because Copy and Equals call members
            ' on them without null checks.
            Me.myEnable = New Define.Objects.Defines.Parameter.CDefineItem

            Me.myAddress = New Parameter.TcpipGeneral.CAddress
            Me.myDns = New Parameter.TcpipGeneral.CDns
        End Sub

#End Region

#Region "メソッド"
        ''' <summary>
        ''' 自クラスのコピーを生成して返す
        ''' </summary>
        ''' <returns>生成したコピー</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CTcpipGeneral
            ' Enable is assigned as it stands, while Address and Dns are duplicated through their
            ' own Copy. This mirrors how CSystem treats leaf items and nested objects.
            Dim myTcpipGeneral As New CTcpipGeneral
            With myTcpipGeneral
                .Enable = Me.Enable
                ' Copy is called without parentheses here, which Visual Basic allows for a
                ' parameterless function; it behaves the same as Copy().
                .Address = Me.Address.Copy
                .Dns = Me.Dns.Copy
            End With
            Return myTcpipGeneral
        End Function

        ''' <summary>
        ''' 二つのオブジェクトが等しいかを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象のオブジェクト</param>
        ''' <returns>二つのオブジェクトが等しいかを表す真偽値</returns>
        ''' <remarks>要素が一つでも異なれば、等しくないと判断する</remarks>
        Public Overloads Function Equals(ByVal objInfo As CTcpipGeneral) As Boolean
            ' Checks Enable, then Address, then Dns, and returns False at the first mismatch. A
            ' Nothing argument throws rather than returning False.
            With objInfo
                If Not (Me.Enable.Equals(.Enable)) Then Return False
                If Not (Me.Address.Equals(.Address)) Then Return False
                If Not (Me.Dns.Equals(.Dns)) Then Return False
            End With

            Return True
        End Function
#End Region

#Region "プロパティ"
        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Enable() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myEnable
            End Get
            Set(ByVal objInfo As Define.Objects.Defines.Parameter.CDefineItem)
                Me.myEnable = objInfo
            End Set
        End Property
        Private myEnable As Define.Objects.Defines.Parameter.CDefineItem

        ''' <summary>
        ''' Address情報を表すプロパティ
        ''' </summary>
        Public Property Address() As Parameter.TcpipGeneral.CAddress
            Get
                Return Me.myAddress
            End Get
            Set(ByVal objInfo As Parameter.TcpipGeneral.CAddress)
                Me.myAddress = objInfo
            End Set
        End Property
        Private myAddress As Parameter.TcpipGeneral.CAddress

        ''' <summary>
        ''' Dns情報を表すプロパティ
        ''' </summary>
        Public Property Dns() As Parameter.TcpipGeneral.CDns
            Get
                Return Me.myDns
            End Get
            Set(ByVal objInfo As Parameter.TcpipGeneral.CDns)
                Me.myDns = objInfo
            End Set
        End Property
        Private myDns As Parameter.TcpipGeneral.CDns
#End Region

    End Class
#End Region

#Region "Tcp/Ip Socket Nws & Tcp socket"
    ''' <summary>
    ''' TCP/IP設定の共通部分の情報を表すクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CTcpSocket
#Region " コンストラクタ "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' All six fields are leaf items and no nested object is created, so this class has no
            ' Copy calls to delegate to.
            Me.myEnable = New Define.Objects.Defines.Parameter.CDefineItem
            Me.myPortNo = New Define.Objects.Defines.Parameter.CDefineItem
            Me.myUserSslTsl = New Define.Objects.Defines.Parameter.CDefineItem
            Me.mySslPortNo = New Define.Objects.Defines.Parameter.CDefineItem
            Me.myAsciiMode = New Define.Objects.Defines.Parameter.CDefineItem
            Me.myAsciiModePortNo = New Define.Objects.Defines.Parameter.CDefineItem
        End Sub

#End Region

#Region "メソッド"
        ''' <summary>
        ''' 自クラスのコピーを生成して返す
        ''' </summary>
        ''' <returns>生成したコピー</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CTcpSocket
            ' Every field is assigned directly. Unlike the other classes in this file, copying a
            ' CTcpSocket never calls any nested Copy.
            Dim myTcpSocket As New CTcpSocket
            With myTcpSocket
                .Enable = Me.Enable
                .PortNo = Me.PortNo
                .UserSslTsl = Me.UserSslTsl
                .SslPortNo = Me.SslPortNo
                .AsciiMode = Me.AsciiMode
                .AsciiModePortNo = Me.AsciiModePortNo
            End With
            Return myTcpSocket
        End Function

        ''' <summary>
        ''' 二つのオブジェクトが等しいかを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象のオブジェクト</param>
        ''' <returns>二つのオブジェクトが等しいかを表す真偽値</returns>
        ''' <remarks>要素が一つでも異なれば、等しくないと判断する</remarks>
        Public Overloads Function Equals(ByVal objInfo As CTcpSocket) As Boolean
            ' The order is Enable, PortNo, UserSslTsl, SslPortNo, AsciiMode, AsciiModePortNo. For
            ' example, two sockets that differ only in AsciiModePortNo pass five checks and return
            ' False on the sixth. A Nothing argument throws.
            With objInfo
                If Not (Me.Enable.Equals(.Enable)) Then Return False
                If Not (Me.PortNo.Equals(.PortNo)) Then Return False
                If Not (Me.UserSslTsl.Equals(.UserSslTsl)) Then Return False
                If Not (Me.SslPortNo.Equals(.SslPortNo)) Then Return False
                If Not (Me.AsciiMode.Equals(.AsciiMode)) Then Return False
                If Not (Me.AsciiModePortNo.Equals(.AsciiModePortNo)) Then Return False
            End With

            ' True only after all six items match.
            Return True
        End Function
#End Region

#Region "プロパティ"
        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Enable() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myEnable
            End Get
            Set(ByVal objInfo As Define.Objects.Defines.Parameter.CDefineItem)
                Me.myEnable = objInfo
            End Set
        End Property
        Private myEnable As Define.Objects.Defines.Parameter.CDefineItem

        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property PortNo() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myPortNo
            End Get
            Set(ByVal objInfo As Define.Objects.Defines.Parameter.CDefineItem)
                Me.myPortNo = objInfo
            End Set
        End Property
        Private myPortNo As Define.Objects.Defines.Parameter.CDefineItem

        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property UserSslTsl() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myUserSslTsl
            End Get
            Set(ByVal objInfo As Define.Objects.Defines.Parameter.CDefineItem)
                Me.myUserSslTsl = objInfo
            End Set
        End Property
        Private myUserSslTsl As Define.Objects.Defines.Parameter.CDefineItem

        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property SslPortNo() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.mySslPortNo
            End Get
            Set(ByVal objInfo As Define.Objects.Defines.Parameter.CDefineItem)
                Me.mySslPortNo = objInfo
            End Set
        End Property
        Private mySslPortNo As Define.Objects.Defines.Parameter.CDefineItem

        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property AsciiMode() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myAsciiMode
            End Get
            Set(ByVal objInfo As Define.Objects.Defines.Parameter.CDefineItem)
                Me.myAsciiMode = objInfo
            End Set
        End Property
        Private myAsciiMode As Define.Objects.Defines.Parameter.CDefineItem

        ''' <summary>
        ''' 設定項目を取得または設定する
        ''' </summary>
        ''' <value>設定項目</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property AsciiModePortNo() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myAsciiModePortNo
            End Get
            Set(ByVal objInfo As Define.Objects.Defines.Parameter.CDefineItem)
                Me.myAsciiModePortNo = objInfo
            End Set
        End Property
        Private myAsciiModePortNo As Define.Objects.Defines.Parameter.CDefineItem

#End Region
    End Class
#End Region

#Region "CWindowsNetwork"
    ''' <summary>
    ''' DeviceのWindowsNetwork情報を表すクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CWindowsNetwork

#Region "コンストラクタ"
        ''' <summary>
        ''' Creates the three leaf items (WorkGroup, Host, Comment) and the three nested function
        ''' objects, so Copy and Equals can use every property right after construction.
        ''' </summary>
        Public Sub New()
            Me.myWorkGroup = New Define.Objects.Defines.Parameter.CDefineItem
            Me.myHost = New Define.Objects.Defines.Parameter.CDefineItem
            Me.myComment = New Define.Objects.Defines.Parameter.CDefineItem


            Me.myScanFunction = New Parameter.WindowsNetwork.CScanFunction
            Me.myPrintFunction = New Parameter.WindowsNetwork.CPrintFunction
            Me.myWins = New Parameter.WindowsNetwork.CWins
        End Sub
#End Region

#Region "メソッド"
        ''' <summary>
        ''' 自クラスのコピーを生成して返す
        ''' </summary>
        ''' <returns>生成したコピー</returns>
        ''' <remarks></remarks>
        Public Function Copy() As CWindowsNetwork
            ' WorkGroup, Host and Comment are assigned as they stand, while ScanFunction,
            ' PrintFunction and Wins go through their own Copy. Any of those three set to Nothing
            ' makes this throw.
            Dim myWindowsNetwork As New CWindowsNetwork
            With myWindowsNetwork
                .WorkGroup = Me.WorkGroup
                .Host = Me.Host
                .Comment = Me.Comment
                .ScanFunction = Me.ScanFunction.Copy()
                .PrintFunction = Me.PrintFunction.Copy()
                .Wins = Me.Wins.Copy()
            End With
            Return myWindowsNetwork
        End Function

        ''' <summary>
        ''' 二つのオブジェクトが等しいかを返す
        ''' </summary>
        ''' <param name="objInfo">比較対象のオブジェクト</param>
        ''' <returns>二つのオブジェクトが等しいかを表す真偽値</returns>
        ''' <remarks>要素が一つでも異なれば、等しくないと判断する</remarks>
        Public Overloads Function Equals(ByVal objInfo As CWindowsNetwork) As Boolean
            ' Compares the leaf items first and then the nested objects, in declaration order,
            ' stopping at the first mismatch. The argument must not be Nothing.
            With objInfo
                If Not (Me.WorkGroup.Equals(.WorkGroup)) Then Return False
                If Not (Me.Host.Equals(.Host)) Then Return False
                If Not (Me.Comment.Equals(.Comment)) Then Return False
                If Not (Me.ScanFunction.Equals(.ScanFunction)) Then Return False
                If Not (Me.PrintFunction.Equals(.PrintFunction)) Then Return False
                If Not (Me.Wins.Equals(.Wins)) Then Return False
            End With
            ' Reached only when all six fields compared equal.
            Return True
        End Function
#End Region

#Region "プロパティ"
        ''' <summary>
        ''' Workgroup情報を表すプロパティ
        ''' </summary>
        Public Property WorkGroup() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myWorkGroup
            End Get
            Set(ByVal objInfo As Define.Objects.Defines.Parameter.CDefineItem)
                Me.myWorkGroup = objInfo
            End Set
        End Property
        Private myWorkGroup As Define.Objects.Defines.Parameter.CDefineItem

        ''' <summary>
        ''' Host情報を表すプロパティ
        ''' </summary>
        Public Property Host() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myHost
            End Get
            Set(ByVal objInfo As Define.Objects.Defines.Parameter.CDefineItem)
                Me.myHost = objInfo
            End Set
        End Property
        Private myHost As Define.Objects.Defines.Parameter.CDefineItem

        ''' <summary>
        ''' Comment情報を表すプロパティ
        ''' </summary>
        Public Property Comment() As Define.Objects.Defines.Parameter.CDefineItem
            Get
                Return Me.myComment
            End Get
            Set(ByVal objInfo As Define.Objects.Defines.Parameter.CDefineItem)
                Me.myComment = objInfo
            End Set
        End Property
        Private myComment As Define.Objects.Defines.Parameter.CDefineItem

        ''' <summary>
        ''' ScanFunction情報を表すプロパティ
        ''' </summary>
        Public Property ScanFunction() As Parameter.WindowsNetwork.CScanFunction
            Get
                Return Me.myScanFunction
            End Get
            Set(ByVal objInfo As Parameter.WindowsNetwork.CScanFunction)
                Me.myScanFunction = objInfo
            End Set
        End Property
        Private myScanFunction As Parameter.WindowsNetwork.CScanFunction

        ''' <summary>
        ''' PrintFunction情報を表すプロパティ
        ''' </summary>
        Public Property PrintFunction() As Parameter.WindowsNetwork.CPrintFunction
            Get
                Return Me.myPrintFunction
            End Get
            Set(ByVal objInfo As Parameter.WindowsNetwork.CPrintFunction)
                Me.myPrintFunction = objInfo
            End Set
        End Property
        Private myPrintFunction As Parameter.WindowsNetwork.CPrintFunction

        ''' <summary>
        ''' WINS情報を表すプロパティ
        ''' </summary>
        Public Property Wins() As Parameter.WindowsNetwork.CWins
            Get
                Return Me.myWins
            End Get
            Set(ByVal objInfo As Parameter.WindowsNetwork.CWins)
                Me.myWins = objInfo
            End Set
        End Property
        Private myWins As Parameter.WindowsNetwork.CWins


#End Region


    End Class
#End Region


End Namespace
