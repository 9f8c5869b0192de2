' Holds one destination's settings: a send mode item, one settings object for each delivery route
' (e-mail, FTP, SMB, box, fax, IFAX) and two abbreviation-number items. Every backing field is
' created at construction, so a new instance has no Nothing members until a setter stores one.
' Copy builds a new instance in which each route object comes from that route's own Copy, while
' the CDefineItem members are assigned across as they are. Equals checks the same nine members in
' declaration order and stops at the first one whose own Equals reports a difference.
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.ProgramKey

#Region "宛先情報"
    ''' <summary>
    ''' 宛先情報
    ''' </summary>
    Public Class CAddressInfo
#Region "初期化"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
        End Sub
#End Region

#Region "プロパティー"
        ''' <summary>
        ''' 送信形式
        ''' </summary>
        Private mySendMode As New CDefineItem
        ''' <summary>
        ''' 送信形式
        ''' </summary>
        Public Property SendMode() As CDefineItem
            Get
                Return mySendMode
            End Get
            Set(ByVal value As CDefineItem)
                ' The setter stores whatever it is given, including Nothing. Equals calls
                ' SendMode.Equals on this instance, so a Nothing stored here makes Equals throw
                ' NullReferenceException, while Copy simply passes the Nothing on.
                mySendMode = value
            End Set
        End Property

        ''' <summary>
        ''' E-mail
        ''' </summary>
        Private myEmailMode As New CEmailMode
        ''' <summary>
        ''' E-mail
        ''' </summary>
        Public Property EmailMode() As CEmailMode
            Get
                Return myEmailMode
            End Get
            Set(ByVal value As CEmailMode)
                ' Unlike SendMode, a Nothing stored here also breaks Copy, because Copy calls
                ' EmailMode.Copy. The same holds for the FTP, SMB, box, fax and IFAX setters.
                myEmailMode = value
            End Set
        End Property

        ''' <summary>
        ''' FTP
        ''' </summary>
        Private myFtpServerMode As New CFtpServerMode
        ''' <summary>
        ''' FTP
        ''' </summary>
        Public Property FtpServerMode() As CFtpServerMode
            Get
                Return myFtpServerMode
            End Get
            Set(ByVal value As CFtpServerMode)
                myFtpServerMode = value
            End Set
        End Property

        ''' <summary>
        ''' SMB
        ''' </summary>
        Private mySmbMode As New CSmbMode
        ''' <summary>
        ''' SMB
        ''' </summary>
        Public Property SmbMode() As CSmbMode
            Get
                Return mySmbMode
            End Get
            Set(ByVal value As CSmbMode)
                mySmbMode = value
            End Set
        End Property

        ''' <summary>
        ''' BOX
        ''' </summary>
        Private myBoxMode As New CBoxMode
        ''' <summary>
        ''' BOX
        ''' </summary>
        Public Property BoxMode() As CBoxMode
            Get
                Return myBoxMode
            End Get
            Set(ByVal value As CBoxMode)
                myBoxMode = value
            End Set
        End Property

        ''' <summary>
        ''' FAX
        ''' </summary>
        Private myFaxMode As New CFaxMode
        ''' <summary>
        ''' FAX
        ''' </summary>
        Public Property FaxMode() As CFaxMode
            Get
                Return myFaxMode
            End Get
            Set(ByVal value As CFaxMode)
                myFaxMode = value
            End Set
        End Property

        ''' <summary>
        ''' IFAX
        ''' </summary>
        Private myIfaxMode As New CIfaxMode
        ''' <summary>
        ''' IFAX
        ''' </summary>
        Public Property IfaxMode() As CIfaxMode
            Get
                Return myIfaxMode
            End Get
            Set(ByVal value As CIfaxMode)
                myIfaxMode = value
            End Set
        End Property

        ''' <summary>
        '''短縮番号(0～9999)
        ''' </summary>
        Private myAbbrNo As New CDefineItem
        ''' <summary>
        '''短縮番号(0～9999)
        ''' </summary>
        Public Property AbbrNo() As CDefineItem
            Get
                ' The 0～9999 range in the summary is not checked here or in Copy or Equals, so any
                ' item is accepted.
                Return myAbbrNo
            End Get
            Set(ByVal value As CDefineItem)
                myAbbrNo = value
            End Set
        End Property

        ''' <summary>
        ''' グループ短縮番号(0～39)
        ''' </summary>
        Private myGroupAbbrNo As New CDefineItem
        ''' <summary>
        ''' グループ短縮番号(0～39)
        ''' </summary>
        Public Property GroupAbbrNo() As CDefineItem
            Get
                ' The 0～39 range is not enforced either; the setter stores any item it receives.
                Return myGroupAbbrNo
            End Get
            Set(ByVal value As CDefineItem)
                myGroupAbbrNo = value
            End Set
        End Property
#End Region

#Region "Copy"
        ''' <summary>
        '''Copy
        ''' </summary>
        Public Function Copy() As CAddressInfo
            ' New starts with fresh default members, but every one of them is overwritten below,
            ' so none of the defaults reach the result.
            Dim objInfo As New CAddressInfo
            With objInfo
                ' CDefineItem members are passed over by plain assignment with no Copy call, here
                ' and again for AbbrNo and GroupAbbrNo.
                .SendMode = Me.SendMode
                ' Each delivery-route object is duplicated through its own Copy, so the result
                ' holds distinct route objects. For example, CBoxMode.Copy returns a new CBoxMode
                ' carrying the same Name and BoxID items, and replacing Name on that copy leaves
                ' this instance's BoxMode untouched.
                .EmailMode = Me.EmailMode.Copy
                .FtpServerMode = Me.FtpServerMode.Copy
                .SmbMode = Me.SmbMode.Copy
                .BoxMode = Me.BoxMode.Copy
                .FaxMode = Me.FaxMode.Copy
                .IfaxMode = Me.IfaxMode.Copy
                .AbbrNo = Me.AbbrNo
                .GroupAbbrNo = Me.GroupAbbrNo
            End With
            Return objInfo
        End Function
#End Region

#Region "Equals"
        ''' <summary>
        ''' Equals
        ''' </summary>
        Public Function Equals(ByVal objInfo As CAddressInfo) As Boolean
            ' A Nothing argument throws NullReferenceException at the first member access below
            ' instead of returning False. Each comparison is delegated to the member's own Equals,
            ' and the order of the checks only decides which mismatch ends the walk first.
            With objInfo
                '送信形式
                If Me.SendMode.Equals(.SendMode) = False Then
                    Return False
                End If
                'E-mail
                If Me.EmailMode.Equals(.EmailMode) = False Then
                    Return False
                End If
                'FTP
                If Me.FtpServerMode.Equals(.FtpServerMode) = False Then
                    Return False
                End If
                'SMB
                If Me.SmbMode.Equals(.SmbMode) = False Then
                    Return False
                End If
                'BOX
                If Me.BoxMode.Equals(.BoxMode) = False Then
                    Return False
                End If
                'FAX
                If Me.FaxMode.Equals(.FaxMode) = False Then
                    Return False
                End If
                'IFAX
                If Me.IfaxMode.Equals(.IfaxMode) = False Then
                    Return False
                End If
                '短縮番号(0～9999)
                If Me.AbbrNo.Equals(.AbbrNo) = False Then
                    Return False
                End If
                'グループ短縮番号(0～39)
                If Me.GroupAbbrNo.Equals(.GroupAbbrNo) = False Then
                    Return False
                End If
            End With
            ' Reached only when all nine members reported equality.
            Return True
        End Function
#End Region
    End Class
#End Region
End Namespace
