' Implements the host's plugin-action contract on a device view form and runs its load, reload and
' write sequences against the device. The host calls SetTargetDevice, then Init, then Execute,
' which starts the first load; closing the form raises an edit-lock event, closes the plugin
' session and raises OnExit. Each begin method blocks closing, raises an edit-lock event and an
' OnAccess start event stamped with StartDatetime, then arms a one-shot 300 ms timer whose
' callback does the work. The matching end method stamps EndDatetime and Status, raises OnAccess
' with IsEnd set and restores the UI. MfpLoad1st_Worker sets the current thread's UI culture,
' marshals UI calls through Invoke, and leaves its outcome in the shared error-level, message,
' description and status fields that the end methods read.
Imports System.Threading
Imports DRADEVIO.bt.psda
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.DataObject

Namespace GUI.Main
    Partial Public Class FDeviceView
        Inherits System.Windows.Forms.Form

#Region "閾申Φ變焙?"

#End Region

#Region "螳壽焚"

#End Region

#Region "繝ｭ繝ｼ繝臥畑Thread"

#End Region

#Region "GsLpPh20蜈?鬆ｭ螳｣險?"

#End Region


#Region "begin "
        ''' <summary>
        ''' Captures the UI culture for later worker use, shortens the timer interval for local-file
        ''' management and starts the first load. It returns True as soon as the load is armed, so
        ''' the result says nothing about whether the load succeeded; that outcome arrives later
        ''' through GetLastErrorLevel and the OnAccess end event.
        ''' </summary>
        Public Function Execute(ByVal parent As System.Windows.Forms.Form) As Boolean Implements DRADEVIO.bt.psda.pluginAction.PluginImpl.pluginAction.Execute
            ' Builds a new CultureInfo from the culture name, so myCulture is a separate object
            ' rather than the CurrentUICulture instance itself.
            Dim culture As New System.Globalization.CultureInfo(Globalization.CultureInfo.CurrentUICulture.Name)
            Try
                myCulture = culture
            Catch ex As Exception
            End Try
            ' m_TimerInterVal is changed only for local-file management; otherwise it keeps
            ' whatever value it already had.
            If m_DeviceManagementInfo.IsLocalFileManagement Then
                m_TimerInterVal = 50
            End If

            'Device蜿門ｾ玲?ｦ逅??蜻ｼ縺ｳ蜃ｺ縺?
            beginLoad()
            Return True
        End Function
        Public ReadOnly Property ExtensionId() As String Implements DRADEVIO.bt.psda.pluginAction.PluginImpl.pluginAction.ExtensionId
            Get
                Return m_ExtensionID
            End Get
        End Property
        Public Function GetLastErrorLevel() As String Implements DRADEVIO.bt.psda.pluginAction.PluginImpl.pluginAction.GetLastErrorLevel
            Return m_ErrorLevel
        End Function
        Public Function GetLastErrorMessage() As String Implements DRADEVIO.bt.psda.pluginAction.PluginImpl.pluginAction.GetLastErrorMessage
            Return m_ErrorMessage
        End Function
        ''' <summary>
        ''' Must follow SetTargetDevice, because it reads m_TargetDevice for the device key; called
        ''' first, that field is Nothing and the key lookup throws. It copies the plugin, extension
        ''' and action IDs from the application context and stamps the device key onto the
        ''' access-info bean. Load, write and cancel are disabled until a load finishes, and cancel
        ''' stays visible while disabled.
        ''' </summary>
        <CLSCompliant(False)> _
        Public Function Init(ByVal AppContext As Core.DataContainer.BeanDefine.Bean, ByVal accessInfoBean As Core.DataContainer.BeanDefine.Bean) As Boolean Implements DRADEVIO.bt.psda.pluginAction.PluginImpl.pluginAction.Init

            m_AccessInfoBean = accessInfoBean
            m_PluginID = AppContext.GetValueAsString(DEF_PLUGINID)
            m_ExtensionID = AppContext.GetValueAsString(DEF_EXTENSIONID)
            m_ActionID = AppContext.GetValueAsString(DEF_ACTIONID)
            Dim DeviceName As String = Me.m_TargetDevice.GetValueAsString("RegistrationName")

            ' Every DeviceAccessEventArgs in this class wraps this same m_AccessInfoBean, so the
            ' key set here travels with all later access and exit events.
            m_AccessInfoBean.SetValue("Key", m_TargetDevice.GetValueAsString("Key"))


            Me.btnLoad_AcsD.Enabled = False
            Me.btnWrite_AcsD.Enabled = False
            Me.btnCancel_AcsD.Enabled = False
            Me.btnCancel_AcsD.Visible = True

            setMDIChidStyle(Me)

            Return True
        End Function
        ''' <summary>
        ''' Always reports True; no state is checked.
        ''' </summary>
        Public Function IsAlive() As Boolean Implements DRADEVIO.bt.psda.pluginAction.PluginImpl.pluginAction.IsAlive
            Return True
        End Function

        Public ReadOnly Property PluginId() As String Implements DRADEVIO.bt.psda.pluginAction.PluginImpl.pluginAction.PluginId
            Get
                Return m_PluginID
            End Get
        End Property

        ''' <summary>
        ''' Holds exactly the one key added by SetTargetDevice, and is Nothing until that method has
        ''' run.
        ''' </summary>
        Public ReadOnly Property TargetDeviceList() As System.Collections.Specialized.StringCollection Implements DRADEVIO.bt.psda.pluginAction.PluginImpl.pluginAction.TargetDeviceList
            Get
                Return m_TargetDeviceKeyList
            End Get
        End Property
        ''' <summary>
        ''' A new collection is built on each call, so repeated calls replace the list rather than
        ''' append to it.
        ''' </summary>
        <CLSCompliant(False)> _
        Public Sub SetTargetDevice(ByVal device As Core.DataContainer.BeanDefine.Bean) Implements DRADEVIO.bt.psda.pluginAction.PluginImpl.pluginAction.SetTargetDevice
            m_TargetDevice = device
            m_TargetDeviceKeyList = New System.Collections.Specialized.StringCollection
            m_TargetDeviceKeyList.Add(m_TargetDevice.GetValueAsString("Key"))
        End Sub

        ''' <summary>
        ''' Sends the edit-lock event with True as its last argument; the begin methods send False.
        ''' It then closes the plugin session identified by MAC and host address before raising
        ''' OnExit with the access bean as last stamped.
        ''' </summary>
        Private Sub CMdiEditForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
            Dim pluginEvent As New Core.PluginAppInterface.pluginEvent.EditLockEventArgs(m_TargetDevice.GetValueAsString("Key"), m_PluginID, m_ExtensionID, m_ActionID, True)
            RaiseEvent OnDeviceInfoEditLock(Me, pluginEvent)

            '壹?霑?
            Dim exitPluginEvent As New Core.PluginAppInterface.pluginEvent.DeviceAccessEventArgs(m_AccessInfoBean)
            m_GsLpPh20Plugin.ClosePlugin(m_DeviceManagementInfo.MacAddress, m_DeviceManagementInfo.HostAddress)
            RaiseEvent OnExit(Me, exitPluginEvent)
        End Sub
#End Region


#Region "able"
        ''' <summary>
        ''' Starts the first load. Closing is blocked and myCancelEnd is reset before the timer is
        ''' armed. The timer is held in m_StartTimer, so the object stays referenced until its
        ''' single callback fires.
        ''' </summary>
        Private Sub beginLoad()
            CanClose = False
            myCancelEnd = False

            '逡ｪ蜿ｷ逋ｻ骭イUI縺ｮEditlock菫晄ｭ?
            SetLock(False)
            Dim pluginEvent As New Core.PluginAppInterface.pluginEvent.EditLockEventArgs(m_TargetDevice.GetValueAsString("Key"), m_PluginID, m_ExtensionID, m_ActionID, False)
            RaiseEvent OnDeviceInfoEditLock(Me, pluginEvent)

            '蜈厄ｼ貞ｮ悟?縺ｪ縺ｮ縺ｧ霑ｽ蜉?'蜻ｼ縺ｳDB逋ｻ骭ｲ蟇?'
            m_AccessInfoBean.SetValue("StartDatetime", Now)
            Dim acs As New Core.PluginAppInterface.pluginEvent.DeviceAccessEventArgs(m_AccessInfoBean)
            acs.IsEnd = False
            RaiseEvent OnAccess(Me, acs)

            ' The backup must be taken before the timer starts. On success the load replaces
            ' m_DeviceManagementInfo, and endLoad compares the two to find the credential settings
            ' that changed.
            bkDeviceManagementInfo = m_DeviceManagementInfo.Copy

            'GsLpPh20plugin繧ｨ繧｣繧ｯ繧ｹ繝√Ξ繝ｼ繧ｷ繝ｧ繝ｳ縺ｯComplete縺ｾ縺ｧ??ｫ辭懃ｶ?
            m_StartTimer = New Threading.Timer(New TimerCallback(AddressOf startByTimer), Nothing, 300, Timeout.Infinite)
        End Sub
        ''' <summary>
        ''' Finishes the first load. On the informational error level it records status 0 and writes
        ''' changed admin and OpenAPI credential settings back into m_TargetDevice. On any other
        ''' level it records myAccessStatus. It then raises the OnAccess end event and either
        ''' enables the view or closes the form.
        ''' </summary>
        Private Sub endLoad()
            Dim pevent As Core.PluginAppInterface.pluginEvent.DeviceAccessEventArgs

            '蜈厄ｼ貞ｮ悟?縺ｪ縺ｮ縺ｧ霑ｽ蜉?'繝ｭ繝ｼ繝臥ｵ先棡謖?､輔??縺｣縺ｺ蛣ｲ縺?'
            If m_ErrorLevel = DEF_LASTERRORLEVEL_INFOMATION Then
                m_AccessInfoBean.SetValue("EndDatetime", Now)
                m_AccessInfoBean.SetValue("Status", 0)
                m_AccessInfoBean.SetValue("Description1", m_Discription1)

                'DeviceManagementInfo 蟇ｾ蠢懷?縺ｪ謚倶ク翫￡蜃ｦ逅?(繧､繝吶Φ繝育匑荵?
                Try
                    ' With local-file management, or when the management info equals the backup,
                    ' no write-back or change event happens.
                    If Not m_DeviceManagementInfo.IsLocalFileManagement Then
                        If Not m_DeviceManagementInfo.Equals(bkDeviceManagementInfo) Then
                            'Device諠??縺梧峇謠帙＆繧後◆蝣ｴ蜷醍匑荵励??驕句喧

                            Dim DeviceInfoChanged As Boolean = False
                            Dim DeviceItemNameKey As New System.Collections.Specialized.StringCollection

                            '邂｡逅?帙?繧ｹ繝ｯ繝ｼ繝芽ｧ｣髯､ 遨ｺ譁?ｭ玲署蜈･繧剃ｸ榊庄縺ｨ繝昴Μ繧ｷ繝ｼ
                            If m_DeviceManagementInfo.AdminInfo.SavePassword Then
                                If (m_DeviceManagementInfo.AdminInfo.SavePassword.Equals(bkDeviceManagementInfo.AdminInfo.SavePassword) = False) Then
                                    m_TargetDevice.SetValue("IsAdminPasswordSaved", m_DeviceManagementInfo.AdminInfo.SavePassword)
                                    DeviceItemNameKey.Add("IsAdminPasswordSaved")
                                    DeviceInfoChanged = True
                                End If
                                If m_DeviceManagementInfo.AdminInfo.Password.Equals(bkDeviceManagementInfo.AdminInfo.Password) = False Then
                                    m_TargetDevice.SetValue("AdministratorPassword", m_DeviceManagementInfo.AdminInfo.Password)
                                    DeviceItemNameKey.Add("AdministratorPassword")
                                    DeviceInfoChanged = True
                                End If
                            End If

                            'OpenAPI諠??謚倶ク翫￡蜃ｦ逅?
                            If m_DeviceManagementInfo.OpenApiInfo.SaveOpenApiUserPassword Then
                                ' OpenAPI values live in a nested bean, so their names go into the
                                ' change list with an "OpenAPI." prefix, as in
                                ' "OpenAPI.OpenApiLoginName". As with admin, nothing is compared
                                ' unless saving is currently on.
                                Dim openApiBean As Core.DataContainer.BeanDefine.Bean = m_TargetDevice.GetValueAsBean("OpenAPI")
                                If (m_DeviceManagementInfo.OpenApiInfo.SaveOpenApiUserPassword.Equals(bkDeviceManagementInfo.OpenApiInfo.SaveOpenApiUserPassword) = False) Then
                                    openApiBean.SetValue("IsOpenApiPasswordSaved", m_DeviceManagementInfo.OpenApiInfo.SaveOpenApiUserPassword)
                                    DeviceItemNameKey.Add("OpenAPI.IsOpenApiPasswordSaved")
                                    DeviceInfoChanged = True
                                End If
                                If m_DeviceManagementInfo.OpenApiInfo.OpenApiUserName.Equals(bkDeviceManagementInfo.OpenApiInfo.OpenApiUserName) = False Then
                                    openApiBean.SetValue("OpenApiLoginName", m_DeviceManagementInfo.OpenApiInfo.OpenApiUserName)
                                    DeviceItemNameKey.Add("OpenAPI.OpenApiLoginName")
                                    DeviceInfoChanged = True
                                End If
                                If m_DeviceManagementInfo.OpenApiInfo.OpenApiPassword.Equals(bkDeviceManagementInfo.OpenApiInfo.OpenApiPassword) = False Then
                                    openApiBean.SetValue("OpenApiPassword", m_DeviceManagementInfo.OpenApiInfo.OpenApiPassword)
                                    DeviceItemNameKey.Add("OpenAPI.OpenApiPassword")
                                    DeviceInfoChanged = True
                                End If
                            End If

                            ' 謇矩?縺咲匳骭イ←螟画峩鬆??蝣ｴ蜷亥､画峩謇矩?繧堤匳骭イ
                            If DeviceInfoChanged Then
                                Dim ea As New Core.PluginAppInterface.pluginEvent.DeviceInfoChangedEventArgs(m_TargetDevice, DeviceItemNameKey)
                                RaiseEvent OnDeviceInfoChanged(Me, ea)
                            End If
                        End If
                    End If
                Catch ex As Exception
                End Try

            Else
                ' On failure the status is myAccessStatus, which MfpLoad1st_Worker set from
                ' LoadControl.LastError.
                m_AccessInfoBean.SetValue("EndDatetime", Now)
                m_AccessInfoBean.SetValue("Status", myAccessStatus)
                m_AccessInfoBean.SetValue("Description1", m_Discription1)

            End If

            '蜑榊?逅????ｫ蛯吶∴蜻ｼ縺ｳDB逋ｻ骭ｲ蟇?'
            pevent = New Core.PluginAppInterface.pluginEvent.DeviceAccessEventArgs(m_AccessInfoBean)
            pevent.IsEnd = True
            RaiseEvent OnAccess(Me, pevent)

            '菫晏ｭ伜?蜃ｦ逅?
            Try
                prgSequence.Visible = False
                CanClose = True
                SetLock(True)

                ' On success it builds the parameter view, shows the device-info root node and
                ' refreshes the tree. On failure, or on any exception in this block, the form
                ' closes, since there is no loaded data to show.
                If m_ErrorLevel = DEF_LASTERRORLEVEL_INFOMATION Then
                    btnLoad_AcsD.Enabled = True
                    btnCancel_AcsD.Enabled = False
                    btnCancel_AcsD.Visible = False

                    'MFP諠??隱ｭ縺ｿ霎ｼ縺ｿ(Acs)
                    'CParameterInfo蟋狗畑諠??
                    CreateParameter()

                    FormRefrash(CGsLpPh20PluginTypes.FunctionTreeNodeType.DeviceInfoRootType)

                    m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)

                    'AbstractMFP縺九ｉTabPage謚頑？??惠逕ｨ譚?蛣ｲ縺代ｒ謚頑？
                    MdiChild.AbstractMfpView.ButtonsEnabled(Me.GetTargetView, Me.SelectedFunction)

                Else
                    '謚倶ク翫￡蜃ｦ逅???ｨ臥函譎ゅ?Form邨ゆｺ??
                    If Not Me.IsDisposed = True AndAlso Not Me.Disposing = True Then
                        Me.Close()
                    End If
                End If

            Catch ex As Exception
                '謚倶ク翫￡蜃ｦ逅???ｨ臥函譎ゅ?Form邨ゆｺ??
                If Not Me.IsDisposed = True AndAlso Not Me.Disposing = True Then
                    Me.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Starts a reload. Any worker thread still alive is aborted first. Unlike beginLoad, it
        ''' takes no backup of the management info, so endReLoad does no credential write-back.
        ''' myTaskEnd and m_MfpAccessIsErrorEnd are reset so flags from an earlier run do not carry
        ''' into this one. The one-shot timer calls startByTimerReLoad.
        ''' </summary>
        Private Sub beginReLoad()
            '譌｢迴ｾ驕矩????縺磯???ｲ縺؟縺ｩ繧?
            Try
                If myThread IsNot Nothing AndAlso myThread.IsAlive Then
                    myThread.Abort()
                    myThread = Nothing
                End If

            Catch ex As Exception

            Finally
            End Try

            myCancelEnd = False

            '蜿門ｾ嶺ｸｭ縺ｯClose遖∵ｭ｢
            CanClose = False

            '逡ｪ蜿ｷ逋ｻ骭イUI縺ｮEditlock菫晄ｭ?
            SetLock(False)
            Dim pluginEvent As New Core.PluginAppInterface.pluginEvent.EditLockEventArgs(m_TargetDevice.GetValueAsString("Key"), m_PluginID, m_ExtensionID, m_ActionID, False)
            RaiseEvent OnDeviceInfoEditLock(Me, pluginEvent)

            '蜈厄ｼ貞ｮ悟?縺ｪ縺ｮ縺ｧ霑ｽ蜉?'蜻ｼ縺ｳDB逋ｻ骭ｲ蟇?'
            m_AccessInfoBean.SetValue("StartDatetime", Now)
            Dim acs As New Core.PluginAppInterface.pluginEvent.DeviceAccessEventArgs(m_AccessInfoBean)
            acs.IsEnd = False
            RaiseEvent OnAccess(Me, acs)

            '蜈厄ｼ貞ｮ悟?縺ｪ縺ｮ縺ｧ霑ｽ蜉?
            myTaskEnd = False

            m_MfpAccessIsErrorEnd = False

            'GsLpPh20plugin繧ｨ繧｣繧ｯ繧ｹ繝√Ξ繝ｼ繧ｷ繝ｧ繝ｳ縺ｯComplete縺ｾ縺ｧ??ｫ辭懃ｶ?
            m_StartTimer = New Threading.Timer(New TimerCallback(AddressOf startByTimerReLoad), Nothing, 300, Timeout.Infinite)
        End Sub

        ''' <summary>
        ''' Starts a write with the same abort, lock and access-start steps as beginReLoad. It also
        ''' reads the box-create option into m_AutoCreate before arming the one-shot timer for
        ''' startByTimerWrite.
        ''' </summary>
        Private Sub beginWrite()
            '譌｢迴ｾ驕矩????縺磯???ｲ縺؟縺ｩ繧?
            Try
                If myThread IsNot Nothing AndAlso myThread.IsAlive Then
                    myThread.Abort()
                    myThread = Nothing
                End If

            Catch ex As Exception

            Finally
            End Try

            myCancelEnd = False

            '蜿門ｾ嶺ｸｭ縺ｯClose遖∵ｭ｢
            CanClose = False

            '逡ｪ蜿ｷ逋ｻ骭イUI縺ｮEditlock菫晄ｭ?
            SetLock(False)
            Dim pluginEvent As New Core.PluginAppInterface.pluginEvent.EditLockEventArgs(m_TargetDevice.GetValueAsString("Key"), m_PluginID, m_ExtensionID, m_ActionID, False)
            RaiseEvent OnDeviceInfoEditLock(Me, pluginEvent)

            '蜈厄ｼ貞ｮ悟?縺ｪ縺ｮ縺ｧ霑ｽ蜉?'蜻ｼ縺ｳDB逋ｻ骭ｲ蟇?'
            m_AccessInfoBean.SetValue("StartDatetime", Now)
            Dim acs As New Core.PluginAppInterface.pluginEvent.DeviceAccessEventArgs(m_AccessInfoBean)
            acs.IsEnd = False
            RaiseEvent OnAccess(Me, acs)

            'AppOption縺ｮBoxCreateOption蜿門ｾ豢ｻ髣?
            Dim appOption As InterfaceDefine.AppOption.CAppOption
            ' If reading AppOptionInfo throws, for example because it returns Nothing,
            ' m_AutoCreate falls back to False, so the write proceeds without automatic creation.
            Try
                appOption = m_GsLpPh20Plugin.AppOptionInfo
                If appOption.BoxCreateOption = InterfaceDefine.AppOption.CAppOption.EBoxCreateOption.AutoCreate Then
                    m_autoCreate = True
                Else
                    m_autoCreate = False
                End If
            Catch ex As Exception
                m_autoCreate = False
            End Try

            '蜈厄ｼ貞ｮ悟?縺ｪ縺ｮ縺ｧ霑ｽ蜉?
            myTaskEnd = False

            m_MfpAccessIsErrorEnd = False

            'GsLpPh20plugin繧ｨ繧｣繧ｯ繧ｹ繝√Ξ繝ｼ繧ｷ繝ｧ繝ｳ縺ｯComplete縺ｾ縺ｧ??ｫ辭懃ｶ?
            m_StartTimer = New Threading.Timer(New TimerCallback(AddressOf startByTimerWrite), Nothing, 300, Timeout.Infinite)
        End Sub

#End Region


#Region "螳溯｡檎ｵゆｺ??(閾ｪ霄ｫ縺ｪ繧翫?蜍墓?)"
        ''' <summary>
        ''' This is the function node that endReLoad and endWrite refresh to. endLoad refreshes to
        ''' the device-info root node instead.
        ''' </summary>
        Private Property TargetFunction() As CGsLpPh20PluginTypes.FunctionTreeNodeType
            Get
                Return myTargetFunction
            End Get
            Set(ByVal value As CGsLpPh20PluginTypes.FunctionTreeNodeType)
                myTargetFunction = value
            End Set
        End Property
        ''' <summary>
        ''' The begin methods set this False for the length of an access, and the end methods set it
        ''' True once the UI is restored.
        ''' </summary>
        Public Property CanClose() As Boolean
            Get
                Return myCanClose
            End Get
            Set(ByVal value As Boolean)
                myCanClose = value
            End Set
        End Property

        '隱ｭ霎ｼ邨ゆｺ????
        Private Sub endReLoad()

            ' Finishes a reload. Unlike endLoad and endWrite, the UI refresh below runs whatever
            ' the error level is; the level only picks the recorded status. The plugin is told the
            ' last access date, and admin settings are validated when DoAdminSetting returns True.
            Dim pevent As Core.PluginAppInterface.pluginEvent.DeviceAccessEventArgs


            '蜈厄ｼ貞ｮ悟?縺ｪ縺ｮ縺ｧ霑ｽ蜉?'繝ｭ繝ｼ繝臥ｵ先棡謖?､輔??縺｣縺ｺ蛣ｲ縺?'
            m_AccessInfoBean.SetValue("EndDatetime", Now)
            If m_ErrorLevel = DEF_LASTERRORLEVEL_INFOMATION Then
                m_AccessInfoBean.SetValue("Status", 0)
                m_AccessInfoBean.SetValue("Description1", m_Discription1)
            Else
                m_AccessInfoBean.SetValue("Status", myAccessStatus)
                m_AccessInfoBean.SetValue("Description1", m_Discription1)

            End If

            '蜑榊?逅????ｫ蛯吶∴蜻ｼ縺ｳDB逋ｻ骭ｲ蟇?'
            pevent = New Core.PluginAppInterface.pluginEvent.DeviceAccessEventArgs(m_AccessInfoBean)
            pevent.IsEnd = True
            RaiseEvent OnAccess(Me, pevent)

            '菫晏ｭ伜?蜃ｦ逅?
            Try
                '謚倶ク翫￡蜃ｦ逅?
                btnLoad_AcsD.Enabled = True

                btnCancel_AcsD.Enabled = False
                btnCancel_AcsD.Visible = False
                ' SetLock(True) here is the counterpart of the SetLock(False) in beginReLoad.
                SetLock(True)

                m_GsLpPh20Plugin.NotifyLastAccessDate(m_DeviceManagementInfo)

                '邂｡逅?ｺ?ャサDMIN蜿門ｾ悟ｮ悟?譎ゅ??蜊ｳ蠎ｧ縺ｫ謚倥ｊ霎ｼ縺ｿ
                If DoAdminSetting() Then
                    CAdmin.AllValidator(m_DeviceInfo.DeviceData.DeviceAdminSetting, m_ParameterInfo, CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, m_DeviceInfo)
                End If

                'DeviceInfo諠??蜿門ｾ嶺ｸｭDean菴懈?
                m_ParameterInfo.CreateListColumn(m_DeviceInfo)

                '譖ｸ霎ｼ縺ｿ繝懊ち繝ｳ縺ｮ辟｡蝨ｨ蛹?
                m_ParameterInfo.SetEnabledWriteButton(False)

                FormRefrash(TargetFunction)
                m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)

                ' Hiding the progress bar also ends the wait loop in MfpLoad1st_Worker, which
                ' stops once the bar is no longer visible.
                prgSequence.Visible = False
                CanClose = True

                Dim count As Integer
                ' Collects each generation from 0 up to MaxGeneration. For example, when
                ' MaxGeneration is 2 this makes three calls: 0, 1 and 2.
                For count = 0 To System.GC.MaxGeneration
                    System.GC.Collect(count)
                Next

            Catch ex As Exception
                ' Even if the refresh throws, the progress bar is hidden and closing is allowed
                ' again, so the form does not stay locked.
                prgSequence.Visible = False
                CanClose = True
            End Try
        End Sub

        '譖ｸ霎ｼ邨ゆｺ????
        Private Sub endWrite()

            ' Finishes a write. On the informational level it validates admin settings, rebuilds
            ' the columns, disables the write button and refreshes the view. On any other level it
            ' only re-enables the write button and skips the refresh.
            Dim pevent As Core.PluginAppInterface.pluginEvent.DeviceAccessEventArgs


            '蜈厄ｼ貞ｮ悟?縺ｪ縺ｮ縺ｧ霑ｽ蜉?'譖ｸ霎ｼ縺ｿ邨先棡謖?､輔??縺｣縺ｺ蛣ｲ縺?'
            m_AccessInfoBean.SetValue("EndDatetime", Now)
            If m_ErrorLevel = DEF_LASTERRORLEVEL_INFOMATION Then
                m_AccessInfoBean.SetValue("Status", 0)
                m_AccessInfoBean.SetValue("Description1", m_Discription1)
            Else
                m_AccessInfoBean.SetValue("Status", myAccessStatus)
                m_AccessInfoBean.SetValue("Description1", m_Discription1)
            End If

            '蜑榊?逅????ｫ蛯吶∴蜻ｼ縺ｳDB逋ｻ骭ｲ蟇?'
            pevent = New Core.PluginAppInterface.pluginEvent.DeviceAccessEventArgs(m_AccessInfoBean)
            pevent.IsEnd = True
            RaiseEvent OnAccess(Me, pevent)

            '菫晏ｭ伜?蜃ｦ逅?
            Try
                '謚倶ク翫￡蜃ｦ逅?
                btnLoad_AcsD.Enabled = True

                btnCancel_AcsD.Enabled = False
                btnCancel_AcsD.Visible = False
                SetLock(True)

                If m_ErrorLevel = DEF_LASTERRORLEVEL_INFOMATION Then
                    '邂｡逅?ｺ?ャサDMIN蜿門ｾ悟ｮ悟?譎ゅ??蜊ｳ蠎ｧ縺ｫ謚倥ｊ霎ｼ縺ｿ
                    If DoAdminSetting() Then
                        CAdmin.AllValidator(m_DeviceInfo.DeviceData.DeviceAdminSetting, m_ParameterInfo, CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, m_DeviceInfo)
                    End If

                    'DeviceInfo諠??蜿門ｾ嶺ｸｭDean菴懈?
                    m_ParameterInfo.CreateListColumn(m_DeviceInfo)

                    '譖ｸ霎ｼ縺ｿ繝懊ち繝ｳ縺ｮ辟｡蝨ｨ蛹?
                    m_ParameterInfo.SetEnabledWriteButton(False)

                    FormRefrash(TargetFunction)
                    m_ParameterInfo.UpdateTree(m_DeviceInfo, False, False)

                Else
                    m_ParameterInfo.SetEnabledWriteButton(True)
                End If
                prgSequence.Visible = False
                CanClose = True

                Dim count As Integer
                For count = 0 To System.GC.MaxGeneration
                    System.GC.Collect(count)
                Next

            Catch ex As Exception
                prgSequence.Visible = False
                CanClose = True
            End Try
        End Sub
#End Region


#Region "MFP謚倩ｾｼ??逅?Method(蛻晏屓謚倩ｾｼ蜑榊?逅?"

        ''' <summary>
        ''' Loads device settings through a CMfpLoadControl and records the outcome in shared fields
        ''' for the end methods. Afterwards it waits until the progress bar is full, the bar is
        ''' hidden, or 80 seconds have passed.
        ''' </summary>
        Private Sub MfpLoad1st_Worker()
            'Thead逶ｴ豺九∈縺ｮ譌･譛ｬ隱槭Λ繧､繝悶Λ繝ｪ縺ｮ蜿ら?
            Try
                ' The culture captured in Execute is applied here because a thread's UI culture is
                ' set per thread; resource lookups on this thread then use the UI language.
                Thread.CurrentThread.CurrentUICulture = myCulture
            Catch ex As Exception

            End Try

            ' The status is reset so a successful run reports 0 rather than an earlier run's
            ' error.
            myAccessStatus = 0

            Dim AccessIsErrorEnd As Boolean = True

            Dim LoadControl As New Plugin.GsLpPh20Plugin.MainControl.CMfpLoadControl(m_DeviceManagementInfo, m_GsLpPh20Plugin.DataFolderPath, m_LogFolderPath, m_GsLpPh20Plugin.HelpFolderPath, m_GsLpPh20Plugin, Me, False)

            myTaskEnd = False
            m_EnableCancelBtn = False

            ' Invoke is synchronous and runs these methods on the thread that owns the form, so
            ' the progress maximum is set before the load begins.
            Me.Invoke(New CallDelegate(AddressOf SetProgressMaxValue))
            Me.Invoke(New CallDelegate(AddressOf setMenuDisable))

            m_MfpAccessIsErrorEnd = False
            Try
                ' An exception is turned into Nothing, so a single check below handles both a
                ' thrown error and an empty result.
                m_DeviceInfo = LoadControl.LoadDeviceSetting
            Catch ex As Exception
                m_DeviceInfo = Nothing
            End Try

            Me.Invoke(New CallDelegate(AddressOf DisableCancelBotton))

            ' The error branch stores the same LastError value as text in m_ErrorMessage and as
            ' the access status. It sets m_MfpAccessIsErrorEnd and a resource message as
            ' Description1.
            If m_DeviceInfo Is Nothing Then

                m_ErrorLevel = DEF_LASTERRORLEVEL_ERROR
                m_ErrorMessage = LoadControl.LastError.ToString
                m_MfpAccessIsErrorEnd = True

                m_Discription1 = Library.CResource.GetResource("Message_LoadError", "", "")

                myAccessStatus = LoadControl.LastError
            Else
                ' This level is the value all three end methods test to choose their success path.
                m_ErrorLevel = DEF_LASTERRORLEVEL_INFOMATION
                m_ErrorMessage = ""

                m_Discription1 = ""

                ' On success the management info is replaced with the load control's copy, which
                ' endLoad compares against the backup taken in beginLoad.
                m_DeviceManagementInfo = LoadControl.DeviceManagementInfo
            End If

            Dim PositiveLogTime As Date = Now
            ' A TimeSpan of 0 hours, 0 minutes and 80 seconds caps the wait below at 80 seconds.
            Dim LoadTimeTimeSpan As New TimeSpan(0, 0, 80)

            While prgSequence.Value < prgSequence.Maximum
                Thread.Sleep(1)

                Dim AfterLogTime As Date = Now
                ' For example, after 81 seconds the difference exceeds 80 seconds and the loop
                ' exits even if the bar never reaches its maximum.
                If (AfterLogTime.Subtract(PositiveLogTime) > LoadTimeTimeSpan) Then
                    Exit While
                End If
                If Not prgSequence.Visible Then
                    Exit While
                End If
            End While

        End Sub

#End Region

#Region "About thread"

#End Region

#Region "Device邂｡逅??(繧､繝吶Φ繝育匑荵嶺ｻ倩ｭｲ逕ｨ)"
#End Region

    End Class

End Namespace
