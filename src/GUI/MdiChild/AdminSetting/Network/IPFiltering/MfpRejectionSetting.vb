' Implements the administrator settings view for rejection-type IP filtering: one enable switch
' plus five start/end address-range panels, each shown as a row of the list view lstSetting. The
' constructor builds a shared CControl helper, docks every panel to fill the same area, sets up
' the list, then copies the device's Rejection settings into the panels via DispData and attaches
' DataChanged handlers. Picking a list row hides all panels and shows only the one matched through
' myTypeList. Each edit is reported to CControl.DataChengedProcess with its setting type,
' GUIToObject copies the panels back into a settings object, and ResetObjectToGUI reloads the
' values with handlers detached.
Option Explicit On
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.DeviceManagement

'''------------------------------------------------------------------------------------
'''<summary>
'''    MFP管理者設定フォームクラス
'''</summary>
'''<remarks></remarks>
'''------------------------------------------------------------------------------------
Namespace GUI.MdiChild.AdminSetting.Network.IPFiltering
	Partial Public Class MfpRejectionSetting
		Inherits GUI.MdiChild.AbstractMfpView

#Region "Enum"
#End Region

#Region "Define"
#End Region

#Region "Member"

		''' <summary>
		''' Built once in myInit using m_ParameterInfo.MessageBoxTitle, so it exists only after the
		''' constructor has run.
		''' </summary>
		Private myMessageBox As CMessageBox

		'共通処理クラス
		Private myControl As GUI.MdiChild.AdminSetting.Common.CControl

		'設定項目配列
		Private myTypeList() As CConst.TypeAdminSetting

#End Region

		#Region "Constructor"
		''' --------------------------------------------------------------------------------
		''' <summary>
		'''     コンストラクタ
		''' </summary>
		''' <param name="_DeviceManagementInfo">[IN]デバイス管理情報</param>
		''' <param name="_DeviceInfo">[IN]デバイス情報</param>
		''' <param name="_ParameterInfo">[IN]パラメータ情報</param>
		''' <remarks></remarks>
		''' --------------------------------------------------------------------------------
		Public Sub New(_DeviceManagementInfo As CDeviceManagementInfo, _DeviceInfo As DataObject.CDevice, _ParameterInfo As CParameterInfo)
			' myInit reads m_ParameterInfo and m_DeviceInfo, which are not declared in this class
			' and come through AbstractMfpView from these same arguments, so the base constructor
			' must run before myInit.
			MyBase.New(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
			' この呼び出しは、Windows フォーム デザイナで必要です。
			InitializeComponent()
			' myInit needs the designer-created controls (lstSetting, ToolTip1, the title labels
			' and the six setting panels), which is why it comes after InitializeComponent; it
			' ends by filling the panels and attaching handlers, so the form is fully loaded when
			' New returns.
			myInit()
		End Sub
		#End Region

		#Region "Initialize"
		''' --------------------------------------------------------------------------------
		''' <summary> 
		'''     初期処理
		''' </summary>
		''' <remarks></remarks>
		''' --------------------------------------------------------------------------------
		Private Sub myInit()

			'メッセージボックス
			myMessageBox = New CMessageBox(m_ParameterInfo.MessageBoxTitle)

			'共通処理クラス
			myControl = New GUI.MdiChild.AdminSetting.Common.CControl( _
			Me, _
			m_DeviceInfo.DeviceDataB02.DeviceAdminSetting, _
			lstSetting, _
			m_ParameterInfo, _
			-1 _
			)

			'共通フォーム部品Style設定
			CFormUtility.SetControlStyle(Me, ToolTip1)

			'共通見出しパネルの初期化
			UserComponent.CTitle.InitPanel(lblName, lblTitle_Acs, lblDetail)

			' Registers this view's tree-node type with the helper before the panels are docked
			' and the list view is prepared; the later InitListView, ReviewSubItem and
			' DataChengedProcess calls all go through this same helper instance.
			myControl.InitControl(CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRejectionType, m_ParameterInfo)

			'***** コントロールの初期化 START ********************************
			AllInitialize()
			'***** コントロールの初期化 E N D ********************************

			'***** リストビューの初期化 START ********************************
			'リストビューの初期化
			myControl.InitListView(22, False)

			'***** リストビューの初期化 E N D ********************************

			'GUI表示
			ObjectToGUI()

		End Sub

		''' --------------------------------------------------------------------------------
		''' <summary> 
		''' 	表示データフォーム設定処理
		''' </summary>
		''' <remarks></remarks>
		''' --------------------------------------------------------------------------------
		Private Sub InitForm()

			' Builds the six list rows in one batch, in the order enable, range 1 to range 5.
			' myTypeList, which the selection handler indexes by row position, is passed to each
			' call, so reordering these calls changes which panel a row opens.
			With myControl

				' Opened before the rows are added and closed by EndUpdateListView below; keep any
				' new CreateViewSubItem call between the two.
				.BeginUpdateListView()

				' Each call pairs a column-name resource key with the CConst.TypeAdminSetting
				' value of the panel that row stands for; the type must match the panel, because
				' the same values are used by VisibleTargetPanel and DataChengedProcess.
				.CreateViewSubItem("ColumnName_IPFilteringRejectionEnable", CConst.TypeAdminSetting.ctlIPFilteringRejectionEnable, myTypeList)
				.CreateViewSubItem("ColumnName_IPFilteringRejectionRange1", CConst.TypeAdminSetting.ctlIPFilteringRejectionRange1, myTypeList)
				.CreateViewSubItem("ColumnName_IPFilteringRejectionRange2", CConst.TypeAdminSetting.ctlIPFilteringRejectionRange2, myTypeList)
				.CreateViewSubItem("ColumnName_IPFilteringRejectionRange3", CConst.TypeAdminSetting.ctlIPFilteringRejectionRange3, myTypeList)
				.CreateViewSubItem("ColumnName_IPFilteringRejectionRange4", CConst.TypeAdminSetting.ctlIPFilteringRejectionRange4, myTypeList)
				.CreateViewSubItem("ColumnName_IPFilteringRejectionRange5", CConst.TypeAdminSetting.ctlIPFilteringRejectionRange5, myTypeList)

				.EndUpdateListView()

			End With

		End Sub

		''' --------------------------------------------------------------------------------
		''' <summary> 
		'''     GUIオブジェクト表示処理
		''' </summary>
		''' <remarks></remarks>
		''' --------------------------------------------------------------------------------
		Private Sub ObjectToGUI()

			'表示
			DispData(m_DeviceInfo.DeviceData.DeviceAdminSetting)

			'フォームコントロール表示設定
			InitForm()

			'----------
			'使用不能値のコントロールを使用不能に設定
			'----------
			SetControlEnable(ctlIPFilteringRejectionEnable.chkData_Acs.Checked)

			'リストビュー再描画設定
			myControl.ReviewSubItem(-1)

			' イベントハンドラー追加処理
			Call AddHandlerProcess()

		End Sub

		''' --------------------------------------------------------------------------------
		''' <summary>
		'''     GUIオブジェクト再表示処理
		''' </summary>
		'''<param name="objDeviceAdminSetting">[IN]管理者設定情報</param>
		''' <remarks></remarks>
		''' --------------------------------------------------------------------------------
		Public Sub ResetObjectToGUI(objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)

			' Handlers are detached first so that any DataChanged event the panels raise while
			' SetData writes new values does not reach DataChengedProcess and get recorded as a
			' user edit; AddHandlerProcess below restores them. RemoveHandler on a handler that is
			' not attached raises no error in VB.
			Call RemoveHandlerProcess()

			' Unlike ObjectToGUI, this reloads only the panel values; the list rows built by
			' InitForm and the docked layout stay as they are.
			Call DispData(objDeviceAdminSetting)

			' イベントハンドラー追加処理
			Call AddHandlerProcess()

		End Sub

		''' --------------------------------------------------------------------------------
		''' <summary>
		'''     オブジェクト表示処理
		''' </summary>
		''' <param name="objDeviceAdminSetting">[IN]管理者設定情報</param>
		''' <remarks></remarks>
		''' --------------------------------------------------------------------------------
		Private Sub DispData(ByVal objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)

			' The Rejection node is reached through NetworkSetting.IPFiltering; every value shown
			' on this form is read from this one node.
			Dim objRejection As DataObject.Device.AdminSetting.Network.Parameter.CRejection = objDeviceAdminSetting.NetworkSetting.IPFiltering.Rejection
			' Reassigned on each loop pass to the range being displayed; nothing carries over
			' between iterations.
			Dim objFilteringAddressRange As DataObject.Device.AdminSetting.Network.Parameter.CFilteringAddressRange

			' IPフィルタリング（拒否）を有効にする
			ctlIPFilteringRejectionEnable.SetData(objRejection.IsEnable)

			' 指定アドレス範囲
			For intNo As Integer = 1 To 5

				' Ranges are looked up by string key, so the counter is converted: intNo = 3 gives
				' key "3", whose StartAddress and EndAddress fill ctlIPFilteringRejectionRange3.
				' The loop covers keys 1 to 5, one per range panel.
				objFilteringAddressRange = objRejection.GetItemByIndex(intNo.ToString)

				' The panels are separate designer fields, not a collection, so the counter is
				' mapped to its panel by Select Case; adding a sixth range means a new panel plus
				' matching entries here, in GUIToObject, AllOff, AllInitialize, both handler lists
				' and InitForm.
				Select Case intNo
					Case 1
						ctlIPFilteringRejectionRange1.SetData(objFilteringAddressRange.StartAddress, objFilteringAddressRange.EndAddress)
					Case 2
						ctlIPFilteringRejectionRange2.SetData(objFilteringAddressRange.StartAddress, objFilteringAddressRange.EndAddress)
					Case 3
						ctlIPFilteringRejectionRange3.SetData(objFilteringAddressRange.StartAddress, objFilteringAddressRange.EndAddress)
					Case 4
						ctlIPFilteringRejectionRange4.SetData(objFilteringAddressRange.StartAddress, objFilteringAddressRange.EndAddress)
					Case 5
						ctlIPFilteringRejectionRange5.SetData(objFilteringAddressRange.StartAddress, objFilteringAddressRange.EndAddress)
				End Select

			Next intNo

		End Sub

		''' --------------------------------------------------------------------------------
		''' <summary>
		'''     オブジェクト格納処理
		''' </summary>
		''' <param name="objDeviceAdminSetting">[OUT]管理者設定情報</param>
		''' <remarks></remarks>
		''' --------------------------------------------------------------------------------
		Public Sub GUIToObject(ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)

			' Reverse of DispData: the same Rejection node and keys are used, but values flow from
			' the panels into the settings object. The object reference itself is not replaced, so
			' the caller sees the changes through its members.
			Dim objRejection As DataObject.Device.AdminSetting.Network.Parameter.CRejection = objDeviceAdminSetting.NetworkSetting.IPFiltering.Rejection
			Dim objFilteringAddressRange As DataObject.Device.AdminSetting.Network.Parameter.CFilteringAddressRange

			' IPフィルタリング（拒否）を有効にする
			ctlIPFilteringRejectionEnable.GetData(objRejection.IsEnable)

			' Panel n writes into the range stored under key n, e.g. ctlIPFilteringRejectionRange5
			' into GetItemByIndex("5"); keep this mapping identical to DispData so a range is
			' saved to the same slot it was read from.
			For intNo As Integer = 1 To 5

				objFilteringAddressRange = objRejection.GetItemByIndex(intNo.ToString)

				Select Case intNo
					Case 1
						ctlIPFilteringRejectionRange1.GetData(objFilteringAddressRange.StartAddress, objFilteringAddressRange.EndAddress)
					Case 2
						ctlIPFilteringRejectionRange2.GetData(objFilteringAddressRange.StartAddress, objFilteringAddressRange.EndAddress)
					Case 3
						ctlIPFilteringRejectionRange3.GetData(objFilteringAddressRange.StartAddress, objFilteringAddressRange.EndAddress)
					Case 4
						ctlIPFilteringRejectionRange4.GetData(objFilteringAddressRange.StartAddress, objFilteringAddressRange.EndAddress)
					Case 5
						ctlIPFilteringRejectionRange5.GetData(objFilteringAddressRange.StartAddress, objFilteringAddressRange.EndAddress)
				End Select

			Next intNo

		End Sub

		#End Region

		#Region "List View Function"
		''' --------------------------------------------------------------------------------
		''' <summary>
		'''     リストビュー Selectionchangeイベント処理
		''' </summary>
		''' <param name="sender"></param>
		''' <param name="e"></param>
		''' <remarks></remarks>
		''' --------------------------------------------------------------------------------
		Private Sub lstSetting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSetting.SelectedIndexChanged

			' A WinForms ListView raises SelectedIndexChanged also when a selection is cleared,
			' for example between deselecting one row and selecting another; this check skips that
			' case so SelectedIndices(0) is never read from an empty collection and the current
			' panel stays visible. Otherwise, selecting row 0 shows the panel for the type in
			' myTypeList(0).
			If lstSetting.SelectedIndices.Count > 0 Then

				'全データ非表示
				AllOff()

				'該当するパネルのみ表示
				myControl.VisibleTargetPanel(myTypeList(lstSetting.SelectedIndices(0)))
			End If

		End Sub
		#End Region

		#Region "Control Enable Setting Function"
		''' --------------------------------------------------------------------------------
		''' <summary>
		'''     クリック後コントロールの活性・非活性よう設定処理
		''' </summary>
		''' <param name="blnEnable">[IN]:使用可否</param>
		''' <remarks>クリックした後に、使用不能項目のコントロールの使用可否情報を設定する。</remarks>
		''' --------------------------------------------------------------------------------
		Private Sub SetControlEnable(ByVal blnEnable As Boolean)

		End Sub
		#End Region

		#Region "Panel Visible"
		''' --------------------------------------------------------------------------------
		''' <summary>
		'''     全てのサブパネルを非表示にする。
		''' </summary>
		''' <remarks></remarks>
		''' --------------------------------------------------------------------------------
		Private Sub AllOff()

            ' All six panels are docked to fill the same area (see AllInitialize), so they
            ' overlap; hiding every one before VisibleTargetPanel shows the chosen one leaves only
            ' that panel visible.
            ctlIPFilteringRejectionEnable.Visible = False
            ctlIPFilteringRejectionRange1.Visible = False
            ctlIPFilteringRejectionRange2.Visible = False
            ctlIPFilteringRejectionRange3.Visible = False
            ctlIPFilteringRejectionRange4.Visible = False
            ctlIPFilteringRejectionRange5.Visible = False

        End Sub
        ''' --------------------------------------------------------------------------------
        ''' <summary>
        '''     全てのサブパネルを親コントロール全体に配置する。
        ''' </summary>
        ''' <remarks></remarks>
        ''' --------------------------------------------------------------------------------
        Private Sub AllInitialize()

            ' Docking every panel with Fill stacks them in the same space; which one the user sees
            ' is then chosen only through Visible, in AllOff and the selection handler.
            ctlIPFilteringRejectionEnable.Dock = DockStyle.Fill
            ctlIPFilteringRejectionRange1.Dock = DockStyle.Fill
            ctlIPFilteringRejectionRange2.Dock = DockStyle.Fill
            ctlIPFilteringRejectionRange3.Dock = DockStyle.Fill
            ctlIPFilteringRejectionRange4.Dock = DockStyle.Fill
            ctlIPFilteringRejectionRange5.Dock = DockStyle.Fill

        End Sub
#End Region

#Region "Handler Processing"
        ''' --------------------------------------------------------------------------------
        ''' <summary>
        '''     イベントハンドラー追加処理
        ''' </summary>
        ''' <remarks></remarks>
        ''' --------------------------------------------------------------------------------
        Private Sub AddHandlerProcess()

            ' Called from ObjectToGUI after the first load and from ResetObjectToGUI after each
            ' reload; every AddHandler must be balanced by the matching RemoveHandler, since a
            ' second AddHandler without removal makes the handler run twice per change.
            AddHandler ctlIPFilteringRejectionEnable.DataChanged, AddressOf ctlIPFilteringRejectionEnable_DataChanged
            AddHandler ctlIPFilteringRejectionRange1.DataChanged, AddressOf ctlIPFilteringRejectionRange1_DataChanged
            AddHandler ctlIPFilteringRejectionRange2.DataChanged, AddressOf ctlIPFilteringRejectionRange2_DataChanged
            AddHandler ctlIPFilteringRejectionRange3.DataChanged, AddressOf ctlIPFilteringRejectionRange3_DataChanged
            AddHandler ctlIPFilteringRejectionRange4.DataChanged, AddressOf ctlIPFilteringRejectionRange4_DataChanged
            AddHandler ctlIPFilteringRejectionRange5.DataChanged, AddressOf ctlIPFilteringRejectionRange5_DataChanged

        End Sub
        ''' --------------------------------------------------------------------------------
        ''' <summary>
        '''     イベントハンドラー削除処理
        ''' </summary>
        ''' <remarks></remarks>
        ''' --------------------------------------------------------------------------------
        Private Sub RemoveHandlerProcess()

            ' Uses the same AddressOf targets as AddHandlerProcess; VB matches these delegates by
            ' method and instance, so this detaches exactly the handlers added there.
            RemoveHandler ctlIPFilteringRejectionEnable.DataChanged, AddressOf ctlIPFilteringRejectionEnable_DataChanged
            RemoveHandler ctlIPFilteringRejectionRange1.DataChanged, AddressOf ctlIPFilteringRejectionRange1_DataChanged
            RemoveHandler ctlIPFilteringRejectionRange2.DataChanged, AddressOf ctlIPFilteringRejectionRange2_DataChanged
            RemoveHandler ctlIPFilteringRejectionRange3.DataChanged, AddressOf ctlIPFilteringRejectionRange3_DataChanged
            RemoveHandler ctlIPFilteringRejectionRange4.DataChanged, AddressOf ctlIPFilteringRejectionRange4_DataChanged
            RemoveHandler ctlIPFilteringRejectionRange5.DataChanged, AddressOf ctlIPFilteringRejectionRange5_DataChanged

        End Sub

        ''' --------------------------------------------------------------------------------
        ''' <summary>
        '''     コントロール名：ctlIPFilteringRejectionEnable データ変更処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        ''' --------------------------------------------------------------------------------
        Private Sub ctlIPFilteringRejectionEnable_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            'IPフィルタリング（拒否）を有効にする
            SetControlEnable(ctlIPFilteringRejectionEnable.chkData_Acs.Checked)
            ' Runs after SetControlEnable so dependent controls are updated before the change is
            ' reported; the helper receives the enable setting's type together with the parameter
            ' and device info.
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlIPFilteringRejectionEnable, m_ParameterInfo, m_DeviceInfo)
        End Sub
        ''' --------------------------------------------------------------------------------
        ''' <summary>
        '''     コントロール名：ctlIPFilteringRejectionRange1 データ変更処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        ''' --------------------------------------------------------------------------------
        Private Sub ctlIPFilteringRejectionRange1_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' Each range handler reports its own TypeAdminSetting value; passing another panel's
            ' value would record the change against a different list row.
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlIPFilteringRejectionRange1, m_ParameterInfo, m_DeviceInfo)
        End Sub
        ''' --------------------------------------------------------------------------------
        ''' <summary>
        '''     コントロール名：ctlIPFilteringRejectionRange2 データ変更処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        ''' --------------------------------------------------------------------------------
        Private Sub ctlIPFilteringRejectionRange2_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlIPFilteringRejectionRange2, m_ParameterInfo, m_DeviceInfo)
        End Sub
        ''' --------------------------------------------------------------------------------
        ''' <summary>
        '''     コントロール名：ctlIPFilteringRejectionRange3 データ変更処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        ''' --------------------------------------------------------------------------------
        Private Sub ctlIPFilteringRejectionRange3_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlIPFilteringRejectionRange3, m_ParameterInfo, m_DeviceInfo)
        End Sub
        ''' --------------------------------------------------------------------------------
        ''' <summary>
        '''     コントロール名：ctlIPFilteringRejectionRange4 データ変更処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        ''' --------------------------------------------------------------------------------
        Private Sub ctlIPFilteringRejectionRange4_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlIPFilteringRejectionRange4, m_ParameterInfo, m_DeviceInfo)
        End Sub
        ''' --------------------------------------------------------------------------------
        ''' <summary>
        '''     コントロール名：ctlIPFilteringRejectionRange5 データ変更処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        ''' --------------------------------------------------------------------------------
        Private Sub ctlIPFilteringRejectionRange5_DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' Last of the five range handlers; like the others it differs only in the setting type
            ' it passes, which must name the panel whose event it handles.
            myControl.DataChengedProcess(CConst.TypeAdminSetting.ctlIPFilteringRejectionRange5, m_ParameterInfo, m_DeviceInfo)
        End Sub

#End Region

#Region "Form Load"
        ''' --------------------------------------------------------------------------------
        ''' <summary>
        '''     フォームロード処理
        ''' </summary>
        ''' <remarks></remarks>
        ''' --------------------------------------------------------------------------------
        Private Sub MfpIpFilterringRejection_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        End Sub
#End Region

        ''' --------------------------------------------------------------------------------
        ''' <summary>
        '''     変更チェック処理
        ''' </summary>
        ''' <remarks></remarks>
        ''' --------------------------------------------------------------------------------
        Public Function ReviewSubItem() As DataObject.Device.Common.CEnumDefine.EEditFlag
            ' Returns the helper's edit flag for the whole view; the -1 argument is the same value
            ' given to the CControl constructor and to ReviewSubItem in ObjectToGUI, so callers
            ' get the same check the form runs after loading.
            Return myControl.ReviewSubItem(-1)
        End Function

    End Class
End Namespace
