' Holds the state that one run of the authentication-mode wizard shares between CWizardControl and
' the wizard's screens. CWizardControl creates it with the template list, then fills in the
' device, management info, folder paths, key and message title. The wizard form and the
' write-start panel each expose a WizardSetting property of this type, so they read and replace
' values on one shared instance. Every property is a plain pass-through with no validation.
Namespace GUI.Main.ChangeAuthMode
    Public Class CWizardSetting

#Region "プロパティ"

        Private m_ManagementInfo As DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement.CDeviceManagementInfo
        Public Property ManagementInfo() As DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement.CDeviceManagementInfo
            Get
                Return Me.m_ManagementInfo
            End Get
            Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement.CDeviceManagementInfo)
                Me.m_ManagementInfo = Value
            End Set
        End Property


        Private m_Device As DRADEVIO.bt.psa.v2.DataObject.CDevice
        Public Property Device() As DRADEVIO.bt.psa.v2.DataObject.CDevice
            Get
                Return Me.m_Device
            End Get
            Set(ByVal Value As DRADEVIO.bt.psa.v2.DataObject.CDevice)
                Me.m_Device = Value
            End Set
        End Property

        Private m_AuthTemplateList As DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.Template.CAuthSettingCollection
        Public Property AuthTemplateList() As DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.Template.CAuthSettingCollection
            Get
                Return m_AuthTemplateList
            End Get
            Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.Template.CAuthSettingCollection)
                m_AuthTemplateList = Value
            End Set
        End Property


        Public EndWithSuccess As Boolean = False

#End Region

#Region "dusp100xd用 プロパティ"

        ''' <summary>
        ''' Starts at 0 and is stored as given; nothing ties it to the count of AuthTemplateList, so
        ''' code that indexes the list with it must guard the range itself.
        ''' </summary>
        Private m_SelectedIndex As Integer = 0
        Public Property SelectedIndex() As Integer
            Get
                Return Me.m_SelectedIndex
            End Get
            Set(ByVal value As Integer)
                Me.m_SelectedIndex = value

            End Set
        End Property

#End Region

#Region "ログフォルダパス"
        Public LogFolderPath As String
        ''' <summary>
        ''' Filled from CInterfaceUtility.GetLogFileName as each CWizardSetting is constructed, and
        ''' can be replaced later through LogFilename.
        ''' </summary>
        Private m_logFileName As String = DRADEVIO.bt.psa.v2.Library.AppSetting.CInterfaceUtility.GetLogFileName()
        Public Property LogFilename() As String
            Get
                Return Me.m_logFileName
            End Get
            Set(ByVal value As String)
                Me.m_logFileName = value
            End Set
        End Property
#End Region

#Region "データフォルダパス"
        Public DataFolderPath As String
#End Region

#Region "暗号化Key"
        Public CryptoKey As String
#End Region

#Region "タイトル"
        Public MessageBoxTitle As String
#End Region

        ''' <summary>
        ''' Only the template list is taken here, and its reference is stored as passed;
        ''' CWizardControl assigns the other fields after construction.
        ''' </summary>
        Public Sub New(ByVal _AuthTemplateList As DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.Template.CAuthSettingCollection)

            Me.m_AuthTemplateList = _AuthTemplateList

        End Sub

    End Class
End Namespace
