' Groups a Notification item with a nested CEmailMode, and its Copy and Equals treat the two
' differently: the item is assigned and compared directly, while the email settings are handed to
' CEmailMode's own Copy and Equals.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.Abbr
    ''' <summary>
    ''' NotificationMode Define
    ''' </summary>
    Public Class CNotificationMode

#Region "Declaration and Definition"

        Private myNotification As CDefineItem = New CDefineItem
        Public Property Notification() As CDefineItem
            Get
                Return myNotification
            End Get
            Set(ByVal value As CDefineItem)
                myNotification = value
            End Set
        End Property

        ''' <summary>
        ''' Starts as a new CEmailMode so Copy can call EmailMode.Copy on a fresh instance; setting
        ''' it to Nothing makes both Copy and Equals raise NullReferenceException.
        ''' </summary>
        Private myEmailMode As CEmailMode = New CEmailMode
        Public Property EmailMode() As CEmailMode
            Get
                Return myEmailMode
            End Get
            Set(ByVal value As CEmailMode)
                myEmailMode = value
            End Set
        End Property

#End Region

#Region "Copy"

        ''' <summary>
        ''' Copy object CNotificationMode
        ''' </summary>
        ''' <returns>New object CNotificationMode</returns>
        Public Function Copy() As CNotificationMode
            ' Define new CNotificationMode
            Dim objDes As CNotificationMode = New CNotificationMode
            ' Copy property
            With objDes
                .Notification = Me.Notification
                ' Uses the result of CEmailMode.Copy rather than the instance held here, unlike
                ' Notification on the line above, which is assigned as-is.
                .EmailMode = Me.EmailMode.Copy
            End With
            ' Return CNotificationMode
            Return objDes
        End Function

#End Region

#Region "Compare"

        ''' <summary>
        ''' Compare CNotificationMode
        ''' </summary>
        ''' <param name="objInfo">Another object CNotificationMode</param>
        ''' <returns>True: when equals/False: when others</returns>
        Public Function Equals(ByVal objInfo As CNotificationMode) As Boolean

            Dim objSrc As CNotificationMode = objInfo

            If Not Me.Notification.Equals(objSrc.Notification) Then Return False
            ' Only reached when Notification matched; the outcome then rests entirely on
            ' CEmailMode.Equals.
            If Not Me.EmailMode.Equals(objSrc.EmailMode) Then Return False

            Return True
        End Function

#End Region

    End Class ' ClassEnd
End Namespace
