' Shows a device's system information: whether optional hardware is installed and which firmware
' versions it reports, in two list views. The constructor hands the three info objects to the base
' view, builds the designer controls, then myInit styles both lists and sets their columns from
' the plugin parameter info. Rows are added only later, when the Load event calls updateDisplay.
' updateDisplay reads the device's detail info and adds one option row for HDD, Fax1 and Fax2,
' plus one firmware row per reported version.
#Region " Imports "

Imports System.ComponentModel
Imports DRADEVIO.PSLibrary
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.User
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address
Imports DRADEVIO.bt.psa.v2.DataObject.Device.ApplicationRegistration
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Authority
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.NameSetting
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.DetailInfo
Imports DRADEVIO.bt.psa.v2.DataObject.Device.BoxInfo
Imports DRADEVIO.bt.psa.v2.DataObject.Device.JobTotalInfo
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.DeviceInfo.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility

#End Region

Namespace GUI.MdiChild.DeviceInfo
''' <summary>
''' システム情報画面
''' </summary>
Public Class MfpSystemInfo
    Inherits AbstractMfpView

#Region " constructor "

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="_DeviceManagementInfo">装置管理情報</param>
    ''' <param name="_DeviceInfo">デバイス共通情報</param>
    ''' <param name="_ParameterInfo">プラグインパラメーター情報</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, ByVal _DeviceInfo As bt.psa.v2.DataObject.CDevice, ByVal _ParameterInfo As CParameterInfo)
        ' In a VB constructor the base call must come first, so the base view receives the objects
        ' before any control is created.
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        myInit()
    End Sub

#End Region

#Region " private functions "
#Region " Class Method "
    ''' <summary>
    ''' 初始化处理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub myInit()
        ' カスタムコントロールのスタイル
        CFormUtility.SetControlStyle(Me, ToolTip1)
        ' 装置オプションリスト
        CFormUtility.SetListViewStyle(lstDeviceOption, Nothing, Nothing, False)
        ' FWバージョン
        CFormUtility.SetListViewStyle(lstFirmwareVersion, Nothing, Nothing, False)
        ' Column layouts come from the parameter info; this runs during construction, before Load
        ' adds any rows.
        CDeviceSystemInfo.ResetListColumns(m_ParameterInfo.DeviceOptionInfoColumn, lstDeviceOption)
        CDeviceSystemInfo.ResetListColumns(m_ParameterInfo.DeviceFWVersionInfoColumn, lstFirmwareVersion)
    End Sub

#Region "event Handle"

    ''' <summary>
    ''' Form Load时处理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MfpSystemInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' updateDisplay adds rows without clearing either list, so calling it again would append
        ' duplicate rows.
        Me.updateDisplay()
    End Sub

#End Region
#Region "method"

    ''' <summary>
    ''' データ更新
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateDisplay()
        '
        ' オプションデバイスの各ステータス取得
        '
        Dim tmpSupportFunction As CSupportFunction = m_DeviceInfo.DeviceDataB02.DeviceAdminSetting.DeviceDetailInfo.SupportFunction
        Dim tmpLoadingOption As CLoadingOption = m_DeviceInfo.DeviceDataB02.DeviceAdminSetting.DeviceDetailInfo.LoadingOption

        ' Both labels are looked up once and reused as the status text for every option row.
        Dim installed As String = CResource.GetResource("Message_DeviceOption_Installed", "", "")
        Dim notInstalled As String = CResource.GetResource("Message_DeviceOption_NotInstalled", "", "")

        ' 表示
        Dim listTempHDD As ListViewItem = Me.lstDeviceOption.Items.Add(CResource.GetResource("Message_DeviceOption_HDD", "", ""))
        ' The comparison ignores case, so "true" or "TRUE" counts as installed, while any other
        ' text, including an empty string, gives not installed.
        If tmpLoadingOption.Hdd.Installed.ToUpper().Equals(Boolean.TrueString.ToUpper()) Then
            listTempHDD.SubItems.Add(installed)
        Else
            listTempHDD.SubItems.Add(notInstalled)
        End If

        ' Fax1 and Fax2 are read from the supported functions rather than the loading options, but
        ' use the same "True" test as HDD.
        Dim listTempFax1 As ListViewItem = Me.lstDeviceOption.Items.Add(CResource.GetResource("Message_DeviceOption_Fax1", "", ""))
        If tmpSupportFunction.Fax.ToUpper().Equals(Boolean.TrueString.ToUpper()) Then
            listTempFax1.SubItems.Add(installed)
        Else
            listTempFax1.SubItems.Add(notInstalled)
        End If

        Dim listTempFax2 As ListViewItem = Me.lstDeviceOption.Items.Add(CResource.GetResource("Message_DeviceOption_Fax2", "", ""))
        ' Fax2 is a separate flag, so a device can report it independently of Fax1.
        If tmpSupportFunction.Fax2.ToUpper().Equals(Boolean.TrueString.ToUpper()) Then
            listTempFax2.SubItems.Add(installed)
        Else
            listTempFax2.SubItems.Add(notInstalled)
        End If

        ' デバイスバージョン情報取得
        Dim tmpVersionInfoDevice As CVersionCollection = m_DeviceInfo.DeviceDataB02.DeviceAdminSetting.DeviceDetailInfo.DeviceGeneralInfo.VersionList

        ' バージョン情報表示
        Dim i As Integer
        ' An empty version list gives Count 0, so the loop does not run and the firmware list
        ' stays empty.
        For i = 0 To tmpVersionInfoDevice.Count - 1
            ' Each version adds one row, with its name in the first column and its code in the
            ' second.
            Dim listTemp As ListViewItem = Me.lstFirmwareVersion.Items.Add(tmpVersionInfoDevice.Item(i).Name)
            listTemp.SubItems.Add(tmpVersionInfoDevice.Item(i).Code)
        Next i
    End Sub
#End Region

#End Region
#End Region    'End of "private functions"

End Class
End Namespace
