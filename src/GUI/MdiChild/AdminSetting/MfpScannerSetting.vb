' A form for viewing and editing three scanner admin settings: the TWAIN panel lock time, mono
' compression and JPEG compression. The constructor builds the helper objects and docks the
' controls. On Load, ObjectToGUI copies the device's permanent scan settings into the three user
' controls, builds the list rows and then attaches the change handlers. Selecting a row hides
' every control and asks myControl to show the one mapped through myTypeList. GUIToObject copies
' the control values back into a caller-supplied admin setting object.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.DefineUI
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl

Namespace GUI.MdiChild.AdminSetting
Public Class MfpScannerSetting
    Inherits DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AbstractMfpView

#Region " メンバー変数 "
    Private myMessageBox As CMessageBox
    Private myControl As CControl
    ''' <summary>
    ''' Passed to each CreateViewSubItem call. The selection handler indexes it by the selected row,
    ''' so entry i must correspond to list row i.
    ''' </summary>
    Private myTypeList() As CConst.TypeAdminSetting
#End Region


#Region " New "
    Public Sub New(ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, ByVal _DeviceInfo As DataObject.CDevice, ByVal _ParameterInfo As CParameterInfo)
        MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '演算処理
        myInit()
    End Sub
#End Region

#Region " 初期化 "
    Private Sub myInit()
        'メンバー初期化
        myMessageBox = New CMessageBox(m_ParameterInfo.MessageBoxTitle)
        ' The -1 passed here matches the argument later given to ReviewSubItem.
        myControl = New CControl(Me, m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, lstSetting, m_ParameterInfo, -1)

        'コントロール設定
        CFormUtility.SetControlStyle(Me, ToolTip1)
        '-- Title初期化
        UserComponent.CTitle.InitPanel(lblName, lblTitle_Acs, lblDetail)

        'コントロール共通処理　コントロール初期化
        myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminScanType, m_ParameterInfo)

        '初期化
        AllInitialize()

        'ListView作成
        myControl.InitListView(22, False)
    End Sub
#End Region

#Region " ListView作成 "
    Private Sub InitForm()
        'ListView作成処理
        With myControl
            'Update停止
            .BeginUpdateListView()
            ' Rows are added in this order, so a row's position is what the selection handler uses
            ' as its index into myTypeList.
            .CreateViewSubItem("ColumnName_TwainLockTime", CConst.TypeAdminSetting.ctlTwainLockTime, myTypeList)
            .CreateViewSubItem("ColumnName_CompressMono", CConst.TypeAdminSetting.ctlCompressMono, myTypeList)
            .CreateViewSubItem("ColumnName_CompressJPEG", CConst.TypeAdminSetting.ctlCompressJPEG, myTypeList)

            'Update開始
            .EndUpdateListView()
        End With
    End Sub
#End Region

#Region " データ→ユーザーインターフェース変換 "
    Private Sub ObjectToGUI()
        With m_DeviceInfo.DeviceData.DeviceAdminSetting.PermanentSetting.Scan
            'Twainパネルロック時間
            ctlTwainLockTime.SetData(.ScanFunction.RealTwainDefault.PanelLockTimeOut)
            '白黒2値圧縮方法
            ctlCompressMono.SetData(.CompressMono)
            'jpeg圧縮方法
            ctlCompressJPEG.SetData(.CompressJpeg)

        End With

        'フォーム生成
        InitForm()
        ' Handlers are attached only after SetData has filled the controls, so loading the initial
        ' values cannot raise DataChanged and reach DataChengedProcess. Running this method a
        ' second time would attach each handler again.
        AddHandlerProcess()
    End Sub
#End Region

#Region "ユーザーインターフェース→データ変換"
    Public Sub GUIToObject(ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)

        ' The values are written into the Scan object reached through the argument, so the caller
        ' sees the changes through that same object.
        Dim objAdminSettingUT As DataObject.Device.AdminSetting.Permanent.CScan = objDeviceAdminSetting.PermanentSetting.Scan

        'Twainパネルロック時間
        ctlTwainLockTime.GetData(objAdminSettingUT.ScanFunction.RealTwainDefault.PanelLockTimeOut)
        '白黒2値圧縮方法
        ctlCompressMono.GetData(objAdminSettingUT.CompressMono)
        'jpeg圧縮方法
        ctlCompressJPEG.GetData(objAdminSettingUT.CompressJpeg)

    End Sub

#End Region

#Region " ListView SelectedIndexChanged "
    Private Sub lstSetting_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSetting.SelectedIndexChanged

        'リストビュー未選択の場合
        If (lstSetting.SelectedIndices.Count <= 0) Then
            ' When the selection is cleared, this exits early and leaves the currently visible
            ' control as it is.
            Exit Sub
        End If

        ' All controls are hidden before the target is shown, so the previous selection's control
        ' does not stay visible.
        Call AllOff()

        '選択されたコントロールのみを表示
        myControl.VisibleTargetPanel(myTypeList(lstSetting.SelectedIndices.Item(0)))
    End Sub
#End Region

#Region " 機能 "
    Private Sub AllOff()

        'Twainパネルロック時間
        ctlTwainLockTime.Visible = False
        '白黒2値圧縮方法
        ctlCompressMono.Visible = False
        'jpeg圧縮方法
        ctlCompressJPEG.Visible = False
    End Sub
#End Region

#Region " 初期化 "
    Private Sub AllInitialize()

        ' All three controls fill the same area and overlap, so only their Visible flags decide
        ' which one the user sees.
        ctlTwainLockTime.Dock = DockStyle.Fill
        ctlCompressMono.Dock = DockStyle.Fill
        ctlCompressJPEG.Dock = DockStyle.Fill
    End Sub
#End Region

#Region "AddHandler"
    Private Sub AddHandlerProcess()
        'ユーザーコントロール-データ変更時
        AddHandler ctlTwainLockTime.DataChanged, AddressOf ctlTwainLockTime_DataChanged
        AddHandler ctlCompressMono.DataChanged, AddressOf ctlCompressMono_DataChanged
        AddHandler ctlCompressJPEG.DataChanged, AddressOf ctlCompressJPEG_DataChanged

    End Sub

    Private Sub ctlTwainLockTime_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Each handler passes its own setting type, which tells the shared change processing which
        ' value was edited.
        myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlTwainLockTime, m_ParameterInfo, m_DeviceInfo)
    End Sub
    Private Sub ctlCompressMono_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlCompressMono, m_ParameterInfo, m_DeviceInfo)
    End Sub
    Private Sub ctlCompressJPEG_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlCompressJPEG, m_ParameterInfo, m_DeviceInfo)
    End Sub

#End Region

    Private Sub MfpScannerSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'データ→ユーザーインターフェース変換
        ObjectToGUI()
    End Sub

    ''' <summary>
    ''' 外部アプリ用に設定した値を元に戻す
    ''' </summary>
    Public Function ReviewSubItem() As DataObject.Device.Common.CEnumDefine.EEditFlag
        ' Delegates to myControl with the same -1 argument used when it was constructed and
        ' returns its edit flag.
        Return myControl.ReviewSubItem(-1)
    End Function


End Class
End Namespace
