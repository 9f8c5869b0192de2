' Holds four settings, Host, User, Password and Folder, each a CDefineItem created with the
' object. Copy moves the four items into a new CSmbMode, and Equals compares them in the same
' order, stopping at the first difference.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter

Namespace Define.Objects.Address.Parameter.Abbr
    ''' <summary>
    ''' SmbMode Define
    ''' </summary>
    Public Class CSmbMode

#Region "Declaration and Definition"

        ''' <summary>
        ''' Because every field is initialized, a new CSmbMode can be passed to Copy or Equals
        ''' straight away.
        ''' </summary>
        Private myHost As CDefineItem = New CDefineItem
        Public Property Host() As CDefineItem
            Get
                Return myHost
            End Get
            Set(ByVal value As CDefineItem)
                myHost = value
            End Set
        End Property

        Private myUser As CDefineItem = New CDefineItem
        Public Property User() As CDefineItem
            Get
                Return myUser
            End Get
            Set(ByVal value As CDefineItem)
                myUser = value
            End Set
        End Property

        ''' <summary>
        ''' Like the other fields, the setter stores any value, including Nothing, which would then
        ''' make Equals throw when it calls Password.Equals.
        ''' </summary>
        Private myPassword As CDefineItem = New CDefineItem
        Public Property Password() As CDefineItem
            Get
                Return myPassword
            End Get
            Set(ByVal value As CDefineItem)
                myPassword = value
            End Set
        End Property

        Private myFolder As CDefineItem = New CDefineItem
        Public Property Folder() As CDefineItem
            Get
                Return myFolder
            End Get
            Set(ByVal value As CDefineItem)
                myFolder = value
            End Set
        End Property

#End Region

#Region "Copy"

        ''' <summary>
        ''' Copy object CSmbMode
        ''' </summary>
        ''' <returns>New object CSmbMode</returns>
        Public Function Copy() As CSmbMode
            ' Define new CSmbMode
            Dim objDes As CSmbMode = New CSmbMode
            ' Copy property
            With objDes
                ' The items are assigned directly, with no Copy call on CDefineItem, replacing the
                ' new object's initial items.
                .Host = Me.Host
                .User = Me.User
                .Password = Me.Password
                .Folder = Me.Folder
            End With
            ' Return CSmbMode
            Return objDes
        End Function

#End Region

#Region "Compare"

        ''' <summary>
        ''' Compare CSmbMode
        ''' </summary>
        ''' <param name="objInfo">Another object CSmbMode</param>
        ''' <returns>True: when equals/False: when others</returns>
        Public Function Equals(ByVal objInfo As CSmbMode) As Boolean

            ' No Nothing check; passing Nothing raises NullReferenceException at objSrc.Host.
            Dim objSrc As CSmbMode = objInfo

            ' Example: two objects differing only in Folder pass Host, User and Password and
            ' return False at the fourth check; a Host mismatch returns after one check.
            If Not Me.Host.Equals(objSrc.Host) Then Return False
            If Not Me.User.Equals(objSrc.User) Then Return False
            If Not Me.Password.Equals(objSrc.Password) Then Return False
            If Not Me.Folder.Equals(objSrc.Folder) Then Return False

            Return True
        End Function

#End Region

    End Class ' ClassEnd
End Namespace
