' Runs a change-counter wizard as a modal dialog over a parent form, then exposes the device and
' management data afterwards. The constructor packs all inputs into one CWizardSetting. Execute
' hands that same instance to the wizard form, and the two result properties read back from it.
' The results therefore reflect only what the form leaves in that setting.
Option Explicit On 
Option Strict On

Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement

Namespace GUI.Main.ChangeCounterArea

    ''' <summary>
    ''' [ClassOverview]
    ''' 　ウィザード制御クラス
    ''' </summary>
    ''' <remarks>
    ''' [Notes]
    ''' 　なし
    ''' </remarks>
    ''' <history>
    ''' </history>
Public Class CWizardControl

    ''' <summary>保持設定。</summary>
    Private m_WizardSetting As CWizardSetting

    ''' <summary>親となるフォーム。</summary>
    Private m_ParentForm As Form

    ''' <summary>ヘルプファイル格納フォルダパス</summary>
    Private m_HelpFolderPath As String

    ''' <summary>
    ''' コンストラクタ。
    ''' </summary>
    ''' <param name="_DeviceManagementInfo">管理情報。</param>
    ''' <param name="_Device">装置情報。</param>
    ''' <param name="_Parent">親となるフォーム。</param>
    Public Sub New(ByVal _DeviceManagementInfo As CDeviceManagementInfo, ByVal _Device As CDevice,
                   ByVal _Parent As Form, ByVal _LogFolderPath As String, ByVal _DataFolderPath As String, ByVal _CryptoKey As String, ByVal _HelpFolderPath As String)
        m_ParentForm = _Parent
        m_WizardSetting = New CWizardSetting()

        ' Copy is called directly on both arguments, so a Nothing management info or device throws
        ' here before the wizard can open.
        m_WizardSetting.ManagementInfo = _DeviceManagementInfo.Copy
        m_WizardSetting.Device = _Device.Copy
        m_WizardSetting.LogFolderPath = _LogFolderPath
        m_WizardSetting.DataFolderPath = _DataFolderPath
        m_WizardSetting.CryptoKey = _CryptoKey

        m_HelpFolderPath = _HelpFolderPath
    End Sub

    ''' <summary>
    ''' ウィザードを起動する。
    ''' </summary>
    ''' <returns>ウィザードの結果を返します。</returns>
    Public Function Execute() As Boolean
        Using wizard As New FWizardMain(m_HelpFolderPath)
        ' The setting is a reference type, so the form works on the same instance this class later
        ' reads its results from.
        wizard.WizardSetting = m_WizardSetting
        wizard.StartPosition = FormStartPosition.CenterParent

        ' Only Cancel counts as failure; any other dialog result, such as OK, returns True, and
        ' Using disposes the form on either path.
        If (wizard.ShowDialog(m_ParentForm) = DialogResult.Cancel) Then
            Return False
        End If

        Return True
        End Using
    End Function


    ''' <summary>
    ''' 処理後の装置情報を取得
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ResultDevice() As CDevice
        Get
            Return m_WizardSetting.Device
        End Get
    End Property

    ''' <summary>
    ''' 処理後の管理情報を取得
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ResultManagementInfo() As CDeviceManagementInfo
        Get
            Return m_WizardSetting.ManagementInfo
        End Get
    End Property


End Class
End Namespace
