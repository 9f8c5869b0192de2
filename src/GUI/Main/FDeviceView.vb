' Declares the fields, constructor and disposal of a Windows Forms window that also implements
' pluginAction, so a host can drive it and subscribe to its four events. The state falls into four
' groups: the designer controls (menus, buttons, panels and status bar), the device data being
' edited together with the m_MfpView edit screens, the inputs and outputs exchanged with the host,
' and the timers and flags that drive progress. Construction runs InitializeComponent before
' myInit. Dispose releases the components container before handing off to the base Form.
Imports System.Threading
Imports System.Globalization
Imports System.Collections.Specialized
Imports System.IO.Path
Imports System.IO.Directory
Imports System.IO.File

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.CGsLpPh20PluginFrameBase
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.InputFileImport
Imports DRADEVIO.bt.psa.v2.OutputMain
Imports DRADEVIO.bt.psa.v2.OutputFileName
Imports DRADEVIO.bt.psa.v2.OutputCsvFile
Imports DRADEVIO.bt.psa.v2.OutputFileValid
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement

Imports DRADEVIO.bt.psa.v2.Lib.ImportData
Imports DRADEVIO.bt.psa.v2.Lib.CsvParser

Imports DRADEVIO.bt.psda.Core.PluginAppInterface
Imports DRADEVIO.bt.psda.Core.Common.Utility.Constant
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.pluginAction.PluginImpl
Imports DRADEVIO.bt.psda.Core.Util

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.CGsLpPh20PluginTypes
Imports TypeConst = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.CGsLpPh20PluginTypes.TypeConst

Namespace GUI.Main
	Partial Public Class FDeviceView
        Inherits Form
        Implements pluginAction

#Region "Wrapper property"
        ''' <summary>
        ''' Container that the form's Dispose releases, but only when disposing is True and the
        ''' container exists.
        ''' </summary>
        Private components As System.ComponentModel.IContainer
        ''' <summary>
        ''' WithEvents lets handler methods bind to these controls through Handles clauses.
        ''' Assigning a different control to one of these fields moves the bound handlers to the new
        ''' control.
        ''' </summary>
        Friend WithEvents StatusBar1 As StatusStrip
        Friend WithEvents StatusBarPanel1 As ToolStripStatusLabel
        Friend WithEvents pnlButton As Panel
        Friend WithEvents btnLoad_AcsD As Button
        Friend WithEvents btnWrite_AcsD As Button
        Friend WithEvents pnlMain As Panel
        Friend WithEvents ToolTip1 As ToolTip
        Friend WithEvents mnuMain As MenuStrip
        Friend WithEvents mnuFile As ToolStripMenuItem
        Friend WithEvents mnuLoadFromDevice As ToolStripMenuItem
        Friend WithEvents mnuWriteToDevice As ToolStripMenuItem
        Friend WithEvents mnuLineReadWrite As ToolStripSeparator
        Friend WithEvents mnuFileImport As ToolStripMenuItem
        Friend WithEvents mnuFileImportFromFile As ToolStripMenuItem
        Friend WithEvents mnuFileImportFromLDAP As ToolStripMenuItem
        Friend WithEvents mnuFileImportFromDevice As ToolStripMenuItem
        Friend WithEvents mnuFileExport As ToolStripMenuItem
        Friend WithEvents mnuFileExportUser As ToolStripMenuItem
        Friend WithEvents mnuFileExportTrack As ToolStripMenuItem
        Friend WithEvents mnuFileExportAddress As ToolStripMenuItem
        Friend WithEvents mnuLineClose As ToolStripSeparator
        Friend WithEvents mnuFileClose As ToolStripMenuItem
        Friend WithEvents mnuEdit As ToolStripMenuItem
        Friend WithEvents mnuEditCopy As ToolStripMenuItem
        Friend WithEvents mnuEditPaste As ToolStripMenuItem
        Friend WithEvents mnuEditRemove As ToolStripMenuItem
        Friend WithEvents mnuEditSearch As ToolStripMenuItem
        Friend WithEvents mnuListColumnSetting As ToolStripMenuItem
        Friend WithEvents mnuAddressSettingClear As ToolStripMenuItem
        Friend WithEvents imgForTree As ImageList
        Friend WithEvents pnlLeft As Panel
        Friend WithEvents Splitter1 As Splitter
        Friend WithEvents pnlView As Panel
        Friend WithEvents pnlTitle As Panel
#End Region

#Region "Field of class"
        ''' <summary>Component object of CGsLpPh20Plugin</summary>
        Private m_GsLpPh20Plugin As CGsLpPh20Plugin
        ''' <summary>Parameter information</summary>
        Private m_ParameterInfo As CParameterInfo
        ''' <summary>Device list infomation </summary>
        Private m_DeviceManagementInfo As CDeviceManagementInfo
        ''' <summary>Device information</summary>
        Private m_DeviceInfo As CDevice
        ''' <summary>Screen for edit</summary>
        Private m_MfpView() As AbstractMfpView
        ''' <summary>Log folder</summary>
        Private m_LogFolderPath As String
        ''' <summary>Message output class</summary>
        Private m_MessageBox As CMessageBox

        Private m_KeyIndex As Integer
        ''' <summary>Cancel Close of form</summary>
        Private m_CloseCancel As Boolean = False
#End Region

#Region "Field for plugin"
        '--------------------------------------------------------------------------------------------------
        'This part is Plugin feature
        '--------------------------------------------------------------------------------------------------
        ' constant when use with catalog and product option.
        Public Const DEF_PLUGINID As String = "pluginid"            ' PluginId
        ''' <summary>
        ''' These keys, together with DEF_PLUGINID, are Public constants so that callers can build
        ''' catalog and product option entries with exactly the same key strings.
        ''' </summary>
        Public Const DEF_EXTENSIONID As String = "extensionid"      ' ExtentionId
        Public Const DEF_ACTIONID As String = "actionid"            ' ActionId
        ' constant for command key argument.
        Public Const DEF_WINDOW_STYLE As String = "WindowStyle"
        ' constant of parameter define.
        Public Const DEF_APPLICATION_FOLDER As String = "ApplicationFolder"
        ''' <summary>
        ''' Public key names for host parameters. They cover folders, language, host identity,
        ''' autoprotect settings and the LDAP and SNMP search lists, so a typo on either side would
        ''' make a key fail to match.
        ''' </summary>
        Public Const DEF_APPSYSTEM_FOLDER As String = "AppSystemFolder"
        Public Const DEF_DOCUMENT_FOLDER As String = "DocumentFolder"
        Public Const DEF_PLUGIN_FOLDER As String = "PluginFolder"
        Public Const DEF_IS_GENERIC As String = "IsGeneric"
        Public Const DEF_LANGUAGE As String = "Language"
        Public Const DEF_SMB_HOST_NAME As String = "SmbHostName"
        Public Const DEF_HOST_MAC_ADDRESS As String = "HostMacAddress"
        Public Const DEF_LOGIN_USER_NAME As String = "LoginUserName"
        Public Const DEF_AUTOPROTECT_ENABLE As String = "AutoprotectEnable"
        Public Const DEF_AUTOPROTECT_PASSWORD As String = "AutoprotectPassword"
        Public Const DEF_AUTOPROTECT_TIMEOUT As String = "AutoprotectTimeout"
        Public Const DEF_LDAPSERVER_LIST As String = "LdapServerList"
        Public Const DEF_SNMPSEARCHSETTING_LIST As String = "SnmpSearchSettingList"

        ' Private Members
        Private myAccessStatus As Integer
        Private myThread As Thread
        ' Local Parameters

        ' Parameter for inputs.
        Private m_TargetDevice As Bean
        ''' <summary>
        ''' Written fully qualified, although System.Collections.Specialized is already imported, so
        ''' it names the same StringCollection type.
        ''' </summary>
        Private m_TargetDeviceKeyList As System.Collections.Specialized.StringCollection
        Private m_PluginID As String

        Private m_ExtensionID As String
        Private m_ActionID As String

        ' Parameter for outputs.
        Private m_ErrorMessage As String = ""
        Private m_Discription1 As String = ""
        ''' <summary>
        ''' Starts at the information level "I". The warning "W" and error "E" constants declared
        ''' further down are the other levels defined in this class. A VB constant can be referenced
        ''' before the line that declares it.
        ''' </summary>
        Private m_ErrorLevel As String = DEF_LASTERRORLEVEL_INFOMATION
        ' Connection infomation.
        Private m_AccessInfoBean As Bean

        ''' <summary>
        ''' The Dispose override shown here neither reads nor sets this flag.
        ''' </summary>
        Private disposedValue As Boolean = False        ' For detecting redundant calls.

        ''' <summary>Function type for tree node</summary>
        Private myTargetFunction As FunctionTreeNodeType

        ''' <summary>Step value</summary>
        Private m_StepValue As Integer = 0

        ''' <summary>Timer for Progress</summary>
        Private m_ProgressTimer As System.Threading.Timer
        ''' <summary>Timer for start Backgroundworker</summary>
        Private m_StartTimer As System.Threading.Timer

        ''' <summary>Thread end flag</summary>
        Private myTaskEnd As Boolean
        ''' <summary>Cancel flag</summary>
        Private myCancelEnd As Boolean

        ''' <summary>Processing time</summary>
        Private m_ProcessingTime As Integer = 30
        ''' <summary>Interval of timer</summary>
        Private Const TIMER_INTERVAL As Integer = 100
        ''' <summary>progress value by timer interval</summary>
        Private Const PROGRESS_VALUE As Integer = 10
        ''' <summary>Interval of timer</summary>
        Private m_TimerInterVal As Integer = TIMER_INTERVAL

        ''' <summary>Flag of Enable to cancel in backgroundworker</summary>
        Private m_EnableCancelBtn As Boolean = False

        ''' <summary>Flag for auto create</summary>
        Private m_autoCreate As Boolean = False

        ''' <summary>Error Level Warning "W"</summary>
        Private Const DEF_LASTERRORLEVEL_WARNING As String = "W"
        ''' <summary>Error Level Error "E"</summary>
        Private Const DEF_LASTERRORLEVEL_ERROR As String = "E"
        ''' <summary>Error Level Information "I"</summary>
        Private Const DEF_LASTERRORLEVEL_INFOMATION As String = "I"
        ''' <summary>CultureInfo</summary>
        Private myCulture As CultureInfo

        ''' <summary>
        ''' These four events implement the pluginAction interface through Implements clauses.
        ''' OnAccess and OnExit both carry DeviceAccessEventArgs, so a handler written for that
        ''' argument type can serve either event.
        ''' </summary>
        Public Event OnAccess As EventHandler(Of pluginEvent.DeviceAccessEventArgs) Implements pluginAction.OnAccess
        Public Event OnDeviceInfoChanged As EventHandler(Of pluginEvent.DeviceInfoChangedEventArgs) Implements pluginAction.OnDeviceInfoChanged
        Public Event OnDeviceInfoEditLock As EventHandler(Of pluginEvent.EditLockEventArgs) Implements pluginAction.OnDeviceInfoEditLock
        Public Event OnExit As EventHandler(Of pluginEvent.DeviceAccessEventArgs) Implements pluginAction.OnExit

        ''' <summary> Flag to indicate the form is allowed to close</summary>
        Private myCanClose As Boolean = False

#End Region

#Region "Field for Progress"
        ''' <summary>Next progress value</summary>
        Private m_NextProgressValue As Integer

        ''' <summary>Flag of error in MFP Access</summary>
        Private m_MfpAccessIsErrorEnd As Boolean = False
#End Region

        ''' <summary>
        ''' Deviceinfo backup(Access before swith to edit screen)
        ''' </summary>
        Private bkDeviceManagementInfo As CDeviceManagementInfo

        ''' <summary>
        ''' The plugin object reaches myInit only after InitializeComponent has run, so every
        ''' WithEvents control field is already assigned by the time myInit executes. Swapping these
        ''' two calls would leave those fields Nothing during myInit.
        ''' </summary>
        Public Sub New(ByVal _GsLpPh20Plugin As CGsLpPh20Plugin)
            InitializeComponent()
            myInit(_GsLpPh20Plugin)
        End Sub

        ''' <summary>
        ''' This is the standard Form dispose pattern. The disposing argument is True for an
        ''' explicit Dispose call and False when the call comes from finalization.
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' AndAlso short-circuits, so components is only checked when disposing is True.
            ' Managed components are left alone on the finalization path, and a form whose
            ' designer added no components, leaving the field Nothing, is skipped without a null
            ' dereference.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            ' Runs whether or not the components were disposed, so the base Form always releases
            ' its own resources. Omitting this call would leave the window handle to the
            ' finalizer.
            MyBase.Dispose(disposing)
        End Sub

    End Class
End Namespace
