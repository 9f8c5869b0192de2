' Gathers fourteen fax sections of the permanent settings into one object, each behind a plain
' read/write property. The constructor creates every section. Copy and Equals visit all fourteen
' sections in the same fixed order and hand each one to that section's own Copy or Equals. To add
' a section safely, it must be added to the constructor, to Copy and to Equals together.
Option Explicit On

Imports System
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DevicePermanentSetting.Parameter.Fax


Namespace Define.Objects.DevicePermanentSetting
    Public Class CFax

        'FaxID
        Private myFaxID As CFaxID
        Public Property FaxID() As CFaxID
            Set(value As CFaxID)
                myFaxID = value
            End Set
            Get
                Return myFaxID
            End Get
        End Property

        'Information
        Private myInformation As CInformation
        Public Property Information() As CInformation
            Set(value As CInformation)
                myInformation = value
            End Set
            Get
                Return myInformation
            End Get
        End Property

        'CircuitParameter
        Private myCircuitParameter As CFaxCircuitParameter
        Public Property CircuitParameter() As CFaxCircuitParameter
            Set(value As CFaxCircuitParameter)
                myCircuitParameter = value
            End Set
            Get
                Return myCircuitParameter
            End Get
        End Property

        'SendReceiveMode
        Private mySendReceiveMode As CSendReceiveMode
        Public Property SendReceiveMode() As CSendReceiveMode
            Set(value As CSendReceiveMode)
                mySendReceiveMode = value
            End Set
            Get
                Return mySendReceiveMode
            End Get
        End Property

        'PBX
        Private myPbx As CPbx
        Public Property Pbx() As CPbx
            Set(value As CPbx)
                myPbx = value
            End Set
            Get
                Return myPbx
            End Get
        End Property

        'Report
        Private myReport As CReport
        Public Property Report() As CReport
            Set(value As CReport)
                myReport = value
            End Set
            Get
                Return myReport
            End Get
        End Property

        'FaxFunctionInfo
        Private myFunctionInfo As CFaxFunctionInfo
        Public Property FunctionInfo() As CFaxFunctionInfo
            Set(value As CFaxFunctionInfo)
                myFunctionInfo = value
            End Set
            Get
                Return myFunctionInfo
            End Get
        End Property

        'Forwarding
        Private myForwarding As CForwarding
        Public Property Forwarding() As CForwarding
            Set(value As CForwarding)
                myForwarding = value
            End Set
            Get
                Return myForwarding
            End Get
        End Property

        'DialIn
        Private myDialIn As CDialIn
        Public Property DialIn() As CDialIn
            Set(value As CDialIn)
                myDialIn = value
            End Set
            Get
                Return myDialIn
            End Get
        End Property

        'RemoteOn
        Private myRemoteOn As CRemoteOn
        Public Property RemoteOn() As CRemoteOn
            Set(value As CRemoteOn)
                myRemoteOn = value
            End Set
            Get
                Return myRemoteOn
            End Get
        End Property

        'Memory Receive
        Private myMemoryReceive As CMemoryReceive
        Public Property MemoryReceive() As CMemoryReceive
            Set(value As CMemoryReceive)
                myMemoryReceive = value
            End Set
            Get
                Return myMemoryReceive
            End Get
        End Property

        'Resend
        Private myResend As CResend
        Public Property Resend() As CResend
            Set(value As CResend)
                myResend = value
            End Set
            Get
                Return myResend
            End Get
        End Property

        'Close Receive
        Private myCloseReceive As CCloseReceive
        Public Property CloseReceive() As CCloseReceive
            Set(value As CCloseReceive)
                myCloseReceive = value
            End Set
            Get
                Return myCloseReceive
            End Get
        End Property

        'MultiLinesSetting
        Private myMultiLinesSetting As CMultiLinesSetting
        Public Property MultiLinesSetting() As CMultiLinesSetting
            Set(value As CMultiLinesSetting)
                myMultiLinesSetting = value
            End Set
            Get
                Return myMultiLinesSetting
            End Get
        End Property

        ''' <summary>
        ''' Every section is created here, so Copy and Equals can call into each one without
        ''' checking for Nothing. A section left out of this list would make those calls throw.
        ''' </summary>
        Public Sub New()
            myFaxID = New CFaxID
            myInformation = New CInformation
            myCircuitParameter = New CFaxCircuitParameter
            mySendReceiveMode = New CSendReceiveMode
            myPbx = New CPbx
            myReport = New CReport
            myFunctionInfo = New CFaxFunctionInfo
            myForwarding = New CForwarding
            myDialIn = New CDialIn
            myRemoteOn = New CRemoteOn
            myMemoryReceive = New CMemoryReceive
            myResend = New CResend
            myCloseReceive = New CCloseReceive
            myMultiLinesSetting = New CMultiLinesSetting
        End Sub

        ''' <summary>
        ''' Each section goes through its own Copy. The new object therefore shares no section
        ''' object with the source, and how deep each copy goes is up to that section's Copy. The
        ''' sections that the constructor made for dstInfo are replaced one by one.
        ''' </summary>
        Public Function Copy() As CFax
            Dim dstInfo As CFax = New CFax()
            With dstInfo
                .FaxID = Me.FaxID.Copy()
                .Information = Me.Information.Copy()
                .CircuitParameter = Me.CircuitParameter.Copy()
                .SendReceiveMode = Me.SendReceiveMode.Copy()
                .Pbx = Me.Pbx.Copy()
                .Report = Me.Report.Copy()
                .FunctionInfo = Me.FunctionInfo.Copy()
                .Forwarding = Me.Forwarding.Copy()
                .DialIn = Me.DialIn.Copy()
                .RemoteOn = Me.RemoteOn.Copy()
                .MemoryReceive = Me.MemoryReceive.Copy()
                .Resend = Me.Resend.Copy()
                .CloseReceive = Me.CloseReceive.Copy()
                ' A section that is missing from this list keeps the fresh default from the
                ' constructor instead of the source's values.
                .MultiLinesSetting = Me.MultiLinesSetting.Copy()
            End With

            Return dstInfo
        End Function

        ''' <summary>
        ''' Compares the sections in declaration order and returns False at the first mismatch. For
        ''' example, if two objects differ only in Resend, the eleven checks from FaxID through
        ''' MemoryReceive pass and the twelfth returns False. A Nothing argument throws on the first
        ''' property read.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CFax) As Boolean
            With objInfo
                If Not Me.FaxID.Equals(.FaxID) Then : Return False : End If
                If Not Me.Information.Equals(.Information) Then : Return False : End If
                If Not Me.CircuitParameter.Equals(.CircuitParameter) Then : Return False : End If
                If Not Me.SendReceiveMode.Equals(.SendReceiveMode) Then : Return False : End If
                If Not Me.Pbx.Equals(.Pbx) Then : Return False : End If
                If Not Me.Report.Equals(.Report) Then : Return False : End If
                If Not Me.FunctionInfo.Equals(.FunctionInfo) Then : Return False : End If
                If Not Me.Forwarding.Equals(.Forwarding) Then : Return False : End If
                If Not Me.DialIn.Equals(.DialIn) Then : Return False : End If
                If Not Me.RemoteOn.Equals(.RemoteOn) Then : Return False : End If
                If Not Me.MemoryReceive.Equals(.MemoryReceive) Then : Return False : End If
                If Not Me.Resend.Equals(.Resend) Then : Return False : End If
                If Not Me.CloseReceive.Equals(.CloseReceive) Then : Return False : End If
                ' Only when all fourteen checks pass does the method reach Return True; a section
                ' left out here is ignored when comparing.
                If Not Me.MultiLinesSetting.Equals(.MultiLinesSetting) Then : Return False : End If
            End With

            Return True
        End Function

    End Class
End Namespace
