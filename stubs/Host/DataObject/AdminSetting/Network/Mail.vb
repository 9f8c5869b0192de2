' Stand-in for the host application's data model (DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network):
' e-mail sending (SMTP) and receiving (POP) settings.
Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
    <Serializable()> Public Class CMailSend : Inherits CEnableSetting
        Public Property ScanSending As String = ""
        Public Property StatusNotify As String = ""
        Public Property TotalCounterNotify As String = ""
        Public Property ServerAddress As String = ""
        Public Property PortNo As String = ""
        Public Property From As String = ""
        Public Property ReplyTo As String = ""
        Public Property UserSslTsl As String = ""
        Public Property SslTslPortNo As String = ""
        Public Property TimeOut As String = ""
        Public Property ServerLimit As New Parameter.CMailServerLimit
        Public Property Authentication As New Parameter.CMailSendAuthentication
        Public Property BinaryDivision As New Parameter.CBinaryDivision
        Public Property IsScanSending As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(ScanSending)
            End Get
            Set(value As Boolean)
                ScanSending = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
        Public Property IsStatusNotify As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(StatusNotify)
            End Get
            Set(value As Boolean)
                StatusNotify = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
        Public Property IsTotalCounterNotify As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(TotalCounterNotify)
            End Get
            Set(value As Boolean)
                TotalCounterNotify = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
        Public Property IsUserSslTsl As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(UserSslTsl)
            End Get
            Set(value As Boolean)
                UserSslTsl = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
    End Class

    <Serializable()> Public Class CMailReceive : Inherits CEnableSetting
        Public Property ServerAddress As String = ""
        Public Property PortNo As String = ""
        Public Property User As String = ""
        Public Property Password As String = ""
        Public Property IsPasswordEnable As Boolean
        Public Property TimeOut As String = ""
        Public Property Apop As String = ""
        Public Property UserSslTsl As String = ""
        Public Property SslTslPortNo As String = ""
        Public Property IsApop As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(Apop)
            End Get
            Set(value As Boolean)
                Apop = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
        Public Property IsUserSslTsl As Boolean
            Get
                Return DRADEVIO.Stubs.IsTrue(UserSslTsl)
            End Get
            Set(value As Boolean)
                UserSslTsl = DRADEVIO.Stubs.OnText(value)
            End Set
        End Property
    End Class
End Namespace

Namespace DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.Parameter
    ''' <summary>Size limit of the SMTP server (MB).</summary>
    <Serializable()> Public Class CMailServerLimit : Inherits CEnableSetting
        Public Property LimitSize As String = ""
    End Class

    ''' <summary>Splitting of binary attachments (size in kbyte).</summary>
    <Serializable()> Public Class CBinaryDivision : Inherits CEnableSetting
        Public Property DivisionSize As String = ""

        ''' <summary>The division size as the screens show and enter it: in hundreds of kbyte.</summary>
        Public Property DispDivisionSize As String
            Get
                Return If(DivisionSize = "", "", CStr(CInt(DivisionSize) \ 100))
            End Get
            Set(value As String)
                DivisionSize = If(value = "", "", CStr(CInt(value) * 100))
            End Set
        End Property
    End Class

    <Serializable()> Public Class CMailSendAuthentication
        Public Property Type As String = ""
        Public Property PopBeforeSmtpSetting As String = ""
        Public Property SmtpAuthSetting As New CSmtpAuthSetting
    End Class

    <Serializable()> Public Class CSmtpAuthSetting
        Public Property User As String = ""
        Public Property Password As String = ""
        Public Property IsPasswordEnable As Boolean
        Public Property Realm As String = ""
    End Class
End Namespace
