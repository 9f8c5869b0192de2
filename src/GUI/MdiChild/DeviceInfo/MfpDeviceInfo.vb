Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminInfo.Status

Namespace GUI.MdiChild.DeviceInfo
Partial Public Class MfpDeviceInfo
    Inherits AbstractMfpView

    ''' <summary>
    ''' The three arguments go unchanged to the AbstractMfpView constructor. myInit then reads
    ''' m_ParameterInfo, and updateDisplay reads m_DeviceManagementInfo when the form loads.
    ''' </summary>
    Public Sub New( _
        ByVal _DeviceManagementInfo As DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement.CDeviceManagementInfo, _
        ByVal _DeviceInfo As DRADEVIO.bt.psa.v2.DataObject.CDevice, _
        ByVal _ParameterInfo As CParameterInfo)
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' Must run after InitializeComponent, because it styles controls created there, and after
        ' MyBase.New, because it reads m_ParameterInfo.
        myInit()
    End Sub

    ''' <summary>
    ''' The status heading is stamped with DateTime.Now once, here at construction, so it does not
    ''' change when the display is refreshed later.
    ''' </summary>
    Private Sub myInit()
        'フォーム初期設定
        CFormUtility.SetControlStyle(Me, ToolTip1)
        ' All three lists get the same style call before their columns are rebuilt below from the
        ' column settings held in m_ParameterInfo.
        CFormUtility.SetListViewStyle(lstDeviceBasicInfo, Nothing, Nothing, False)
        CFormUtility.SetListViewStyle(lstLastAccess, Nothing, Nothing, False)
        CFormUtility.SetListViewStyle(lstDeviceStatus, Nothing, Nothing, False)
        'ヘッダをリサイズ
        CDeviceBasicInfo.ResetListColumns(Me.m_ParameterInfo.DeviceBasicInfoColumn, lstDeviceBasicInfo)
        '装置情報
        CDeviceBasicInfo.ResetListColumns(Me.m_ParameterInfo.DeviceLastAccessInfoColumn, lstLastAccess)
        '最終アクセス日時
        CDeviceBasicInfo.ResetListColumns(Me.m_ParameterInfo.DeviceStatusInfoColumn, lstDeviceStatus)
        '現在のステータス

        '現在のステータステキスト
        grpDeviceStatus.Text = String.Format( _
            CResource.GetResource("Message_DeviceCurrentStatus", "", ""), _
            DateTime.Now.ToString)

    End Sub


    ''' <summary>
    ''' Within this class, updateDisplay is called only from Load. The lists therefore show the
    ''' management info as it stood when the form was first loaded.
    ''' </summary>
    Private Sub MfpDeviceInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        updateDisplay()
    End Sub

    ''' <summary>
    ''' 装置情報、機能ごとの最終アクセス日時、現在のステータスを表示する。ステータスは最後の
    ''' アクセスに失敗していればエラー、そうでなければ待機中とする。
    ''' </summary>
    Private Sub updateDisplay()
        ' All three lists are filled from the one management object. Each list is cleared before
        ' rows are added, so a second call replaces the rows rather than appending duplicates. The
        ' BeginUpdate and EndUpdate pairs hold back repainting while the rows are added.
        With m_DeviceManagementInfo
            lstDeviceBasicInfo.BeginUpdate()
            lstDeviceBasicInfo.Items.Clear()
            ' Five rows are added in a fixed order. Each row shows a label looked up by resource
            ' key and then the raw property value as its second column.
            AddInfoRow(lstDeviceBasicInfo, "DeviceInfo_RegisterName", .RegisterName)
            AddInfoRow(lstDeviceBasicInfo, "DeviceInfo_ModelName", .ModelName)
            AddInfoRow(lstDeviceBasicInfo, "DeviceInfo_HostAddress", .HostAddress)
            AddInfoRow(lstDeviceBasicInfo, "DeviceInfo_MacAddress", .MacAddress)
            AddInfoRow(lstDeviceBasicInfo, "DeviceInfo_FWVersion", .FWVersion)
            lstDeviceBasicInfo.EndUpdate()

            lstLastAccess.BeginUpdate()
            lstLastAccess.Items.Clear()
            ' LoadConfigList is walked by index. An empty list leaves lstLastAccess with no rows.
            ' Two entries of the same kind would each add their own row.
            For i As Integer = 0 To .LoadConfigList.Count - 1
                Dim config As CLoadConfig = .LoadConfigList.Item(i)
                Dim strName As String = ""
                Select Case config.FunctionKind
                    Case DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.CEnumDefine.EFunction.Address
                        strName = CResource.GetResource("Message_LastAccess_AddressSetting", "", "")
                    Case DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.CEnumDefine.EFunction.Admin
                        strName = CResource.GetResource("Message_LastAccess_AdminSetting", "", "")
                    Case DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.CEnumDefine.EFunction.Authentication
                        strName = CResource.GetResource("Message_LastAccess_AuthSetting", "", "")
                    ' Any FunctionKind other than Address, Admin or Authentication skips the rest
                    ' of the loop body. Such entries add no row at all.
                    Case Else
                        Continue For
                End Select
                ' The row is created only after a name has been chosen, so skipped kinds never
                ' leave a blank row. SetAccessTime then fills the row's second column.
                Dim objItem As ListViewItem = lstLastAccess.Items.Add(strName)
                SetAccessTime(objItem, config)
            Next
            lstLastAccess.EndUpdate()

            ' Every FaultStatus other than None, whatever its value, sets both printer and scanner
            ' to ERROR_OTHER. Otherwise both stay READY, so only these two values ever reach the
            ' status list here. With no fault both rows get icon 0; with any fault both get icon
            ' 2.
            Dim blnFault As Boolean = (.FaultStatus <> CDeviceManagementInfo.EFaultStatus.None)
            Dim enmPrinter As CPrinterStatus.EDevicePrinterStatus = CPrinterStatus.EDevicePrinterStatus.READY
            Dim enmScanner As CScannerStatus.EDeviceScannerStatus = CScannerStatus.EDeviceScannerStatus.READY
            If blnFault Then
                enmPrinter = CPrinterStatus.EDevicePrinterStatus.ERROR_OTHER
                enmScanner = CScannerStatus.EDeviceScannerStatus.ERROR_OTHER
            End If
            lstDeviceStatus.BeginUpdate()
            lstDeviceStatus.Items.Clear()
            ' The status text key is built from the enum name; for example, READY gives
            ' "DeviceStatus_READY". AddInfoRow returns the new item, so its StateImageIndex can be
            ' set in the same statement through the getIconIndex overload that matches the enum
            ' type.
            AddInfoRow(lstDeviceStatus, "DeviceStatus_Printer", CResource.GetResource("DeviceStatus_" & enmPrinter.ToString, "", "")).StateImageIndex = getIconIndex(enmPrinter)
            AddInfoRow(lstDeviceStatus, "DeviceStatus_Scanner", CResource.GetResource("DeviceStatus_" & enmScanner.ToString, "", "")).StateImageIndex = getIconIndex(enmScanner)
            lstDeviceStatus.EndUpdate()
        End With
    End Sub

    ''' <summary>項目名（リソース）と値の一行を追加する</summary>
    Private Function AddInfoRow(ByVal lstView As System.Windows.Forms.ListView, ByVal strNameResource As String, ByVal strValue As String) As System.Windows.Forms.ListViewItem
        ' The label is found by resource key, and the value is added exactly as passed. Callers
        ' rely on the returned item to set further properties such as the state image.
        Dim objItem As System.Windows.Forms.ListViewItem = lstView.Items.Add(CResource.GetResource(strNameResource, "", ""))
        objItem.SubItems.Add(strValue)
        Return objItem
    End Function

    ''' <summary>
    ''' Either branch adds exactly one subitem, so the access-time column stays aligned.
    ''' </summary>
    Private Sub SetAccessTime(ByRef targetItem As System.Windows.Forms.ListViewItem, ByVal config As CLoadConfig)
        ' IsNoAccess chooses between the resource text for no access and the formatted
        ' LastAccessDate. Either way the row gets its one time column.
        If config.IsNoAccess() Then
            targetItem.SubItems.Add(CResource.GetResource("Message_NoAccess", "", ""))
        Else
            ' The date is shown with its default ToString formatting, with no explicit format
            ' string.
            targetItem.SubItems.Add(config.LastAccessDate.ToString)
        End If
    End Sub

    'ステータスが更新された場合の情報アイコン更新処理
    Private Function getIconIndex(ByVal currentStatus As CPrinterStatus.EDevicePrinterStatus) As Integer
        ' The returned index picks an image from imgStatus, which lstDeviceStatus uses as its
        ' StateImageList: 0 for ready or normal, 1 while trying to communicate, 2 for any error.
        ' UNKNOWN, SLEEP and any unlisted value fall back to 0, so they look the same as ready.
        Select Case currentStatus
            ' PRINTING maps to 0, the same as READY, so an active job does not change the icon.
            ' Only TRYCOMM gives 1.
            Case CPrinterStatus.EDevicePrinterStatus.READY
                Return 0
            Case CPrinterStatus.EDevicePrinterStatus.PRINTING
                Return 0
            Case CPrinterStatus.EDevicePrinterStatus.PRINTING_ERROR
                Return 2
            Case CPrinterStatus.EDevicePrinterStatus.ERROR_OTHER
                Return 2
            Case CPrinterStatus.EDevicePrinterStatus.UNSUPPORTED_ERROR
                Return 2
            Case CPrinterStatus.EDevicePrinterStatus.UNKNOWN
                Return 0
            Case CPrinterStatus.EDevicePrinterStatus.TRYCOMM
                Return 1
            Case CPrinterStatus.EDevicePrinterStatus.SLEEP
                Return 0
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Keep this mapping in step with the printer overload and with the image order in imgStatus.
    ''' </summary>
    Private Function getIconIndex(ByVal currentStatus As CScannerStatus.EDeviceScannerStatus) As Integer

        ' SCANNING maps to 0 like READY. SCANNING_ERROR, ERROR_OTHER and UNSUPPORTED_ERROR give 2,
        ' and TRYCOMM gives 1. From updateDisplay, only READY or ERROR_OTHER arrive here.
        Select Case currentStatus
            Case CScannerStatus.EDeviceScannerStatus.READY
                Return 0
            Case CScannerStatus.EDeviceScannerStatus.SCANNING
                Return 0
            Case CScannerStatus.EDeviceScannerStatus.SCANNING_ERROR
                Return 2
            Case CScannerStatus.EDeviceScannerStatus.ERROR_OTHER
                Return 2
            Case CScannerStatus.EDeviceScannerStatus.UNSUPPORTED_ERROR
                Return 2
            Case CScannerStatus.EDeviceScannerStatus.UNKNOWN
                Return 0
            Case CScannerStatus.EDeviceScannerStatus.TRYCOMM
                Return 1
            Case CScannerStatus.EDeviceScannerStatus.SLEEP
                Return 0
            Case Else
                Return 0
        End Select
    End Function


End Class
End Namespace
