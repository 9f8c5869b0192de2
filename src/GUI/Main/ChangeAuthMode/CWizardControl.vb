' Runs the authentication-mode change wizard as a modal dialog over a parent form and hands back
' the edited device data. The constructor packs the caller's inputs into one CWizardSetting,
' storing what Copy returns for the device and management info. Execute gives that same setting
' object to a new FWizardMain. ResultDevice and ResultManagementInfo then read whatever the wizard
' left in it. Construct first, call Execute, then read the results.
Namespace GUI.Main.ChangeAuthMode
    Public Class CWizardControl
        Private m_WizardSetting As CWizardSetting
        Private m_ParentForm As Form
        Private m_HelpFolderPath As String

        Public Sub New(ByVal _DeviceManagementInfo As DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement.CDeviceManagementInfo, ByVal _Device As DRADEVIO.bt.psa.v2.DataObject.CDevice, ByVal _Template As DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.Template.CTemplate, ByVal _Parent As Form, ByVal _LogFolderPath As String, ByVal _DataFolderPath As String, ByVal _CryptoKey As String, ByVal _MessageBoxTitle As String, ByVal _HelpFolderPath As String)
            Me.m_ParentForm = _Parent

            Me.m_WizardSetting = New CWizardSetting(_Template.AuthSettingTemplateList)

            ' Both arguments are dereferenced for Copy, so a Nothing management info or device
            ' fails here in the constructor.
            Me.m_WizardSetting.ManagementInfo = _DeviceManagementInfo.Copy
            Me.m_WizardSetting.Device = _Device.Copy()

            Me.m_WizardSetting.LogFolderPath = _LogFolderPath
            Me.m_WizardSetting.DataFolderPath = _DataFolderPath
            Me.m_WizardSetting.CryptoKey = _CryptoKey
            'メッセージボックスにつけるタイトルを設定
            Me.m_WizardSetting.MessageBoxTitle = _MessageBoxTitle
            Me.m_HelpFolderPath = _HelpFolderPath


        End Sub

        Public Function Execute() As Boolean

            Dim frmWizardMain As FWizardMain = New FWizardMain(Me.m_HelpFolderPath)

            frmWizardMain.WizardSetting = Me.m_WizardSetting
            frmWizardMain.StartPosition = FormStartPosition.CenterParent
            ' ShowDialog blocks until the wizard closes; the form is disposed right after because
            ' a form shown modally is not disposed when it closes.
            Dim result As DialogResult = frmWizardMain.ShowDialog(Me.m_ParentForm)
            frmWizardMain.Dispose()

            '最後にキャンセルボタン押下した場合False返す。
            If result = Windows.Forms.DialogResult.Cancel Then
                ' Only Cancel maps to False; OK or any other dialog result counts as success.
                Return False
            End If

            Return True

        End Function

        '20081008 設定した情報取得メソッド
        Public ReadOnly Property ResultDevice() As DRADEVIO.bt.psa.v2.DataObject.CDevice
            Get
                ' Returns whatever device the setting holds at the time, even after a cancelled
                ' Execute; only Execute's return value tells the two cases apart.
                Return Me.m_WizardSetting.Device
            End Get
        End Property
        Public ReadOnly Property ResultManagementInfo() As DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement.CDeviceManagementInfo
            Get
                Return Me.m_WizardSetting.ManagementInfo
            End Get
        End Property
    End Class
End Namespace
