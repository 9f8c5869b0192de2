' Assembles a send configuration from a SendGroup item and three nested objects:
' CNotificationMode, CEmailInfo and CAddressInfo. Copy assigns the item directly but calls Copy on
' each nested object, and Equals hands each nested comparison to that type's own Equals. Through
' CNotificationMode, the chain reaches CEmailMode as well. All four fields start as new instances,
' which Copy and Equals rely on because neither checks for Nothing.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.Abbr
    ''' <summary>
    ''' SendConfiguration Define
    ''' </summary>
    Public Class CSendConfiguration

#Region "Declaration and Definition"

        Private mySendGroup As CDefineItem = New CDefineItem
        Public Property SendGroup() As CDefineItem
            Get
                Return mySendGroup
            End Get
            Set(ByVal value As CDefineItem)
                mySendGroup = value
            End Set
        End Property

        ''' <summary>
        ''' Setting this to Nothing makes Copy fail at NotificationMode.Copy and makes Equals fail
        ''' when calling NotificationMode.Equals.
        ''' </summary>
        Private myNotificationMode As CNotificationMode = New CNotificationMode
        Public Property NotificationMode() As CNotificationMode
            Get
                Return myNotificationMode
            End Get
            Set(ByVal value As CNotificationMode)
                myNotificationMode = value
            End Set
        End Property

        Private myEmailInfo As CEmailInfo = New CEmailInfo
        Public Property EmailInfo() As CEmailInfo
            Get
                Return myEmailInfo
            End Get
            Set(ByVal value As CEmailInfo)
                myEmailInfo = value
            End Set
        End Property

        Private myAddressInfo As CAddressInfo = New CAddressInfo
        Public Property AddressInfo() As CAddressInfo
            Get
                Return Me.myAddressInfo
            End Get
            Set(ByVal value As CAddressInfo)
                Me.myAddressInfo = value
            End Set
        End Property

#End Region

#Region "Copy"

        ''' <summary>
        ''' Copy object CSendConfiguration
        ''' </summary>
        ''' <returns>New object CSendConfiguration</returns>
        Public Function Copy() As CSendConfiguration
            ' Define new CSendConfiguration
            Dim objDes As CSendConfiguration = New CSendConfiguration
            ' Copy property
            With objDes
                .SendGroup = Me.SendGroup
                ' The three nested objects are copied through their own Copy methods in the order
                ' NotificationMode, EmailInfo, AddressInfo; only SendGroup above is taken as-is.
                .NotificationMode = Me.NotificationMode.Copy
                .EmailInfo = Me.EmailInfo.Copy
                .AddressInfo = Me.AddressInfo.Copy
            End With
            ' Return CSendConfiguration
            Return objDes
        End Function

#End Region

#Region "Compare"

        ''' <summary>
        ''' Compare CSendConfiguration
        ''' </summary>
        ''' <param name="objInfo">Another object CSendConfiguration</param>
        ''' <returns>True: when equals/False: when others</returns>
        Public Function Equals(ByVal objInfo As CSendConfiguration) As Boolean

            ' A Nothing argument raises NullReferenceException when objSrc.SendGroup is read.
            Dim objSrc As CSendConfiguration = objInfo

            If Not Me.SendGroup.Equals(objSrc.SendGroup) Then Return False
            ' Reached only after SendGroup matched; a mismatch inside the nested notification
            ' settings, for example in its EmailMode, surfaces here as False and skips EmailInfo
            ' and AddressInfo.
            If Not Me.NotificationMode.Equals(objSrc.NotificationMode) Then Return False
            If Not Me.EmailInfo.Equals(objSrc.EmailInfo) Then Return False
            If Not Me.AddressInfo.Equals(objSrc.AddressInfo) Then Return False

            Return True
        End Function

#End Region

    End Class ' ClassEnd
End Namespace
