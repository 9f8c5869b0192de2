' Stand-in for the host application's setting templates (DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.Template):
' named, reusable settings (authentication modes, new users and accounts, IP filters, weekly timers) that the user
' picks from a list or saves from a device's current settings; kept in one file.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports DRADEVIO.bt.psa.v2.DataObject.Device

Namespace DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.Template
    <Serializable()>
    Public Class CTemplate
        ''' <summary>The file Save writes to.</summary>
        Public Property FilePath As String = ""
        ''' <summary>True: a new user/account takes the default template without asking.</summary>
        Public Property UserTemplateAutoApply As Boolean
        Public Property TrackTemplateAutoApply As Boolean
        Public Property AuthSettingTemplateList As New CAuthSettingCollection
        Public Property UserTemplateList As New CTemplateCollection(Of CUserSettingTemplate)
        Public Property TrackTemplateList As New CTemplateCollection(Of CTrackSettingTemplate)
        Public Property IPFilteringTemplateList As New CTemplateCollection(Of CIPFilteringTemplate)
        Public Property WeeklyTimerTemplateList As New CTemplateCollection(Of CWeeklyTimerTemplate)

        ''' <summary>The system templates: one per simple authentication mode, and a default new user and account.</summary>
        Public Sub New()
            AddAuthMode("None", "None")
            AddAuthMode("None", "AccountPassword")
            AddAuthMode("None", "Password")
            AddAuthMode("Device", "None")
            AddAuthMode("Device", "OnWithUserAuthentication")
            UserTemplateList.Add(New CUserSettingTemplate With {.IsDefault = True, .IsSystemTemplate = True, .TemplateName = "Default", .Template = New UserAuth.CUserInfo})
            TrackTemplateList.Add(New CTrackSettingTemplate With {.IsDefault = True, .IsSystemTemplate = True, .TemplateName = "Default", .Template = New UserAuth.CTrackInfo})
        End Sub

        Private Sub AddAuthMode(ByVal authType As String, ByVal trackType As String)
            Dim setting As New UserAuth.CAuthSetting
            setting.AuthMode.AuthType = authType
            setting.TrackMode.TrackType = trackType
            AuthSettingTemplateList.Add(New CAuthSettingTemplate With {.IsSystemTemplate = True, .TemplateName = setting.SimpleAuthenticateMode.ToString(), .Template = setting})
        End Sub

        ''' <summary>The templates saved in the file, or the system templates (to be saved there) when there is no file yet.</summary>
        Public Shared Function Load(ByVal filePath As String) As CTemplate
            Dim result As CTemplate
            If File.Exists(filePath) Then
                Using stream As FileStream = File.OpenRead(filePath)
                    result = DirectCast(New BinaryFormatter().Deserialize(stream), CTemplate)
                End Using
            Else
                result = New CTemplate
            End If
            result.FilePath = filePath
            Return result
        End Function

        Public Sub Save()
            Using stream As FileStream = File.Create(FilePath)
                Call New BinaryFormatter().Serialize(stream, Me)
            End Using
        End Sub

        Public Function Copy() As CTemplate
            Return DRADEVIO.Stubs.DeepCopy(Me)
        End Function
    End Class

    ''' <summary>What every template has besides its settings.</summary>
    <Serializable()>
    Public MustInherit Class CTemplateBase
        Public Property IsDefault As Boolean
        Public Property IsSystemTemplate As Boolean
        Public Property TemplateName As String = ""
    End Class

    ''' <summary>A template of settings of type TData; Copy gives a deep copy of the same template type.</summary>
    <Serializable()>
    Public MustInherit Class CTemplateItem(Of TSelf As CTemplateItem(Of TSelf, TData), TData)
        Inherits CTemplateBase
        Public Property Template As TData

        Public Function Copy() As TSelf
            Return DRADEVIO.Stubs.DeepCopy(DirectCast(CObj(Me), TSelf))
        End Function
    End Class

    <Serializable()>
    Public Class CTemplateCollection(Of T As CTemplateBase)
        Inherits List(Of T)

        ''' <summary>Position of the default template; -1 when there is none.</summary>
        Public ReadOnly Property DefaultIndex As Integer
            Get
                Return FindIndex(Function(item) item.IsDefault)
            End Get
        End Property
    End Class

    <Serializable()>
    Public Class CAuthSettingTemplate
        Inherits CTemplateItem(Of CAuthSettingTemplate, UserAuth.CAuthSetting)
    End Class

    <Serializable()>
    Public Class CAuthSettingCollection
        Inherits CTemplateCollection(Of CAuthSettingTemplate)
    End Class

    <Serializable()>
    Public Class CUserSettingTemplate
        Inherits CTemplateItem(Of CUserSettingTemplate, UserAuth.CUserInfo)
    End Class

    <Serializable()>
    Public Class CTrackSettingTemplate
        Inherits CTemplateItem(Of CTrackSettingTemplate, UserAuth.CTrackInfo)
    End Class

    <Serializable()>
    Public Class CIPFilteringTemplate
        Inherits CTemplateItem(Of CIPFilteringTemplate, AdminSetting.Network.CIPFiltering)
    End Class

    <Serializable()>
    Public Class CWeeklyTimerTemplate
        Inherits CTemplateItem(Of CWeeklyTimerTemplate, AdminSetting.Permanent.CWeeklyTimer)
    End Class
End Namespace
