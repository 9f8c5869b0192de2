' Holds the parameters and results shared by one wizard run: device and management data, folder
' paths, a crypto key, a log file name and a success flag. The properties pass values straight
' through with no validation or copying. Whoever sets an object here and whoever reads it share
' the same instance, and Nothing is stored as given. EndWithSuccess starts False and changes only
' when other code assigns it.
Option Explicit On 
Option Strict On

Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement

Namespace GUI.Main.ChangeCounterArea
    ''' <summary>
    ''' [ClassOverview]
    ''' 　ウィザードパラメータ設定
    ''' </summary>
    ''' <remarks>
    ''' [Notes]
    ''' 　なし
    ''' </remarks>
    ''' <history>
    ''' </history>
    Public Class CWizardSetting

        ''' <summary>管理情報。</summary>
        Private m_ManagementInfo As CDeviceManagementInfo

        ''' <summary>装置情報。</summary>
        Private m_Device As CDevice

        ''' <summary>ログファイル名</summary>
        Private m_logFileName As String

        ''' <summary>処理が成功終了しているかどうかを表します。</summary>
        Public EndWithSuccess As Boolean = False

        ''' <summary>ログファイル格納フォルダパス</summary>
        Public LogFolderPath As String

        ''' <summary>データファイル格納フォルダパス</summary>
        Public DataFolderPath As String

        ''' <summary>暗号化キー</summary>
        Public CryptoKey As String

        ''' <summary>
        ''' 管理情報
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ManagementInfo() As CDeviceManagementInfo
            Get
                Return m_ManagementInfo
            End Get
            Set(ByVal Value As CDeviceManagementInfo)
                ' Replacing the management info here is what a caller such as CWizardControl later
                ' sees through ResultManagementInfo.
                m_ManagementInfo = Value
            End Set
        End Property

        ''' <summary>
        ''' ログファイル名
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property LogFilename() As String
            Get
                Return m_logFileName
            End Get
            Set(ByVal Value As String)
                ' The log file name stays Nothing until something assigns it.
                m_logFileName = Value
            End Set
        End Property

        ''' <summary>
        ''' 装置情報
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Device() As CDevice
            Get
                Return m_Device
            End Get
            Set(ByVal Value As CDevice)
                ' ResultDevice returns whatever device was last assigned here.
                m_Device = Value
            End Set
        End Property


    End Class

End Namespace
