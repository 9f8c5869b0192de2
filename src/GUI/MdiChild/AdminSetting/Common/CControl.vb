Option Strict On

Imports psav2 = DRADEVIO.bt.psa.v2
Imports gspl = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin
Imports adminset = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting
Imports process = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common.Process
Imports pwrmng = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common.Process.PowerManage
Imports net = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common.Process.Network
Imports fax = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common.Process.Fax
Imports ipfilter = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common.Process.Network.IPFiltering
Imports ldap = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common.Process.Network.LDAP

Namespace GUI.MdiChild.AdminSetting.Common
	''' <summary>
	''' 各設定画面・処理の共通処理クラス
	''' </summary>
	Public Class CControl
#Region "Members"
		''' <summary>設定内容表示用ListView</summary>
		Private mySettingList As ListView
		''' <summary>設定パネル</summary>
		Private myControl As Control
		''' <summary>保存しているデータ（比較用）</summary>
		Private myOriginalDeviceAdminSetting As psav2.DataObject.Device.CDeviceAdminSetting
		''' <summary>表示されているページ番号（スクロールバー用）</summary>
		Private mySelectedIndex As Integer
		''' <summary>パラメーター情報</summary>
		Private myParameterInfo As gspl.GUI.CParameterInfo
		''' <summary>LDAPのIndex</summary>
		Private myLdapIndex As Integer
#End Region

#Region "Constructor"
		''' <summary>コンストラクタ</summary>
		Public Sub New(ByVal objControl As Control, ByVal objOriginalDeviceAdminSetting As psav2.DataObject.Device.CDeviceAdminSetting, _
						ByVal objSettingList As ListView, ByVal objParameterInfo As gspl.GUI.CParameterInfo, Optional intLdapIndex As Integer = -1)
			' The original settings are the saved copy, used only as the baseline in
			' GetDefaultData; edits are written to the device passed to DataChengedProcess
			' instead. intLdapIndex defaults to -1, which matches no LDAP server case in
			' GetTreeType, so the LDAP server fields resolve only when an index from 0 to 4 is
			' given.
			myControl = objControl
			' Every GetDefaultData case reads this saved settings object, so it is the baseline
			' that each row's current control value is compared with when GetEditMode decides
			' between NoEdit and IsChanged.
			myOriginalDeviceAdminSetting = objOriginalDeviceAdminSetting
			' The methods in this class all work on this one ListView. CreateViewSubItem adds
			' rows, ReviewSubItem rewrites them, and BeginUpdateListView and EndUpdateListView
			' clear it and restore the selection around a refill.
			mySettingList = objSettingList
			' This parameter info supplies the error list that GetEditMode searches and the status
			' texts for changed and error rows. DataChengedProcess and InitControl use the
			' parameter info passed to them instead of this field.
			myParameterInfo = objParameterInfo
			' The index stays fixed for the life of the instance and goes into every GetTreeType
			' call and every error lookup. One instance therefore serves at most one LDAP server,
			' and another server needs another instance.
			myLdapIndex = intLdapIndex
		End Sub
#End Region

#Region "Method"
#Region "Common"
#Region "ListView"
		''' <summary>選択データ一覧を初期化する</summary>
		Public Sub InitListView(ByVal intScrollBarWidth As Integer, Optional blnReadOnly As Boolean = False)
			' 列が詰まって見えるのを防止するため、 
			' あらかじめ ListView の幅を ColumnHeader の組込幅分増やしておく
			Dim dblListViewWidth As Double = mySettingList.Width - intScrollBarWidth
			Dim intStatusColumnWidth As Integer
			Dim intItemColumnWidth As Integer
			Dim intValueColumnWidth As Integer
			Dim intResultColumnWidth As Integer

			' Both layouts total 745 pixels: 75+120+200+350 when editable, 0+200+545+0 when
			' read-only. The zero widths are never applied, because the read-only layout does not
			' add the Status and Result columns.
			If blnReadOnly = False Then
				' The Result column is the widest because GetEditMode can fill it with a resource
				' message followed by a detail string.
				intStatusColumnWidth = 75
				intItemColumnWidth = 120
				intValueColumnWidth = 200
				intResultColumnWidth = 350

			Else
				intStatusColumnWidth = 0
				' Without the Status and Result columns, the item and value columns take the freed
				' width, and the value column grows from 200 to 545.
				intItemColumnWidth = 200
				intValueColumnWidth = 545
				intResultColumnWidth = 0

			End If

			' BeginUpdate and EndUpdate hold off repainting while the properties and columns
			' change. Columns are appended, so calling this twice on the same ListView doubles
			' them.
			With mySettingList
				' The With block runs from this call to EndUpdate. If a resource lookup between
				' them throws, EndUpdate is not reached and the list stays in update mode.
				.BeginUpdate()
				' ビューをリスト形式に
				.View = View.Details
				' 単数選択のみ可能
				.MultiSelect = False
				' 枠線を表示する
				.GridLines = True
				' チェックボックスを表示しない
				.CheckBoxes = False
				' フォーカスが外れても選択を表示する
				.HideSelection = False
				' ヘッダをクリック不可にする
				.HeaderStyle = ColumnHeaderStyle.Nonclickable
				' 行選択
				.FullRowSelect = True
				' マウスホバー選択を行わない
				.HoverSelection = False

				' In the editable layout the first column shows each row's item text, which
				' CreateViewSubItem fills with the status.
				If blnReadOnly = False Then

					' Columns are numbered in the order they are added, so in the editable layout
					' this Status column is column 0, and the sub-item numbers used by
					' ReviewSubItem depend on that order.
					.Columns.Add(Library.CResource.GetResource("ColumnName_Status", "", ""), intStatusColumnWidth, HorizontalAlignment.Left)
				End If
				' Item and Value are added in both layouts, so they are the only two columns of a
				' read-only list.
				.Columns.Add(Library.CResource.GetResource("ColumnName_Item", "", ""), intItemColumnWidth, HorizontalAlignment.Left)
				.Columns.Add(Library.CResource.GetResource("ColumnName_Value", "", ""), intValueColumnWidth, HorizontalAlignment.Left)
				If blnReadOnly = False Then
					' The Result column is added last, so in the editable layout the error text
					' appears at the far right, after the value.
					.Columns.Add(Library.CResource.GetResource("ColumnName_Result", "", ""), intResultColumnWidth, HorizontalAlignment.Left)
				End If

				' All four columns are in place by this point, and the list repaints once with the
				' new layout and properties.
				.EndUpdate()
			End With

		End Sub

		''' <summary>表示するListViewの初期化処理</summary>
		Public Sub BeginUpdateListView()
			' The selection is read before Clear, which removes the items and the selection with
			' them. With nothing selected the index falls back to 0, so the first row is selected
			' afterwards. MultiSelect is off, so there is at most one index.
			mySelectedIndex = 0
			' A positive count means at least one row is selected, so the first entry of
			' SelectedIndices exists and can be read without a range check.
			If mySettingList.SelectedItems.Count > 0 Then
				' The saved number is a row position, not a setting type. After a refill,
				' EndUpdateListView selects whatever row now sits at that position, so the same
				' setting is selected again only if the rows are added in the same order.
				mySelectedIndex = mySettingList.SelectedIndices(0)
			End If
			' Clear removes only the rows. The columns created by InitListView stay, so the list
			' can be refilled through CreateViewSubItem without building the layout again.
			mySettingList.Items.Clear()	'ListViewをクリアする
		End Sub

		''' <summary>最後に選択されていた項目を選択されている状態にする（初期化している場合に、ListView上は選択されている状態を維持するため）</summary>
		Public Sub EndUpdateListView()
			' Call this only after the list has been refilled. Items throws
			' ArgumentOutOfRangeException if the list now has fewer than mySelectedIndex + 1 rows,
			' including when it is empty.
			mySettingList.Items(mySelectedIndex).Selected = True
		End Sub

		''' <summary>選択データ一覧を作成する</summary>
		Public Sub CreateViewSubItem(ByVal strNameResource As String, ByVal enmType As CConst.TypeAdminSetting, ByRef intListIndex() As CConst.TypeAdminSetting)
			'表示する用の一時変数
			Dim strDisplayItem As String = Library.CResource.GetResource(strNameResource, "", "")
			' The status, value and result are taken from the controls when the row is added;
			' ReviewSubItem recomputes them later for every row.
			Dim strDisplayValue As String = GetDisplayValue(enmType)
			' The result text starts empty and is filled only through the ByRef argument of
			' GetEditMode. If GetEditMode catches an exception before setting it, the row's Result
			' column stays empty.
			Dim strDisplayResult As String = ""

			Dim enmLevel As psav2.DataObject.Device.Common.CEnumDefine.EEditFlag
			' GetEditMode returns the status text used as the item text, and fills
			' strDisplayResult and enmLevel through ByRef.
			Dim objListViewItem As ListViewItem = mySettingList.Items.Add( _
				 GetEditMode(enmType, myParameterInfo.AdminErrorList, strDisplayResult, enmLevel, myLdapIndex))

			' The item text set by Items.Add is the status string, so the first visible column of
			' each row holds the status and not the setting name.
			With objListViewItem
				' After the status at index 0, the sub-items go Item, Value, Result at indexes 1,
				' 2 and 3, which ReviewSubItem writes by number. The Tag keeps the setting type so
				' ReviewSubItem can find the handler for each row.
				With .SubItems	'項目列
					' The Item column shows the text looked up from strNameResource, not the enum
					' name, so two setting types with the same resource name look alike in the
					' list.
					.Add(strDisplayItem)
					' This value is taken from the controls at the moment the row is added. It
					' changes only when ReviewSubItem runs again.
					.Add(strDisplayValue)	'値列
					' For a row with no error this is empty, because GetEditMode clears the
					' message for both changed and unchanged settings.
					.Add(strDisplayResult)	'結果列
				End With

				'Tagに種別を設定
				.Tag = enmType

			End With	'With objListViewItem

			'intListIndex数を求める
			Dim intIndex As Integer = 0
			' intListIndex grows by one entry per call, and a Nothing array starts at index 0.
			' With three entries already (UBound 2), the new type goes to index 3 and the array
			' becomes four long.
			If intListIndex Is Nothing = False Then
				' UBound gives the highest index, so adding one gives the next free slot. For a
				' zero-length array UBound is -1, so that case also starts at index 0.
				intIndex = UBound(intListIndex) + 1
			End If

			'TreeNodeの左側情報を設定（Tag=要素のコントロール、Index=intListIndexのインデックス（起点0））
			With GetControl(enmType)
				' The control's Tag stores that array position as a string, linking the control
				' back to its entry in intListIndex. GetControl must return a control for enmType,
				' since a Nothing result throws here.
				.Tag = intIndex.ToString
				'一覧を作成
				ReDim Preserve intListIndex(intIndex)
				' Each call appends. Adding the same type twice records it at two positions, and
				' the Tag of the control returned for that type keeps only the later position.
				intListIndex(intIndex) = enmType
			End With
		End Sub

#End Region

#Region "Function"
		''' <summary>表示項目と取得値の確認を行う</summary>
		Public Function ReviewSubItem(Optional ByVal intIndex As Integer = -1) As psav2.DataObject.Device.Common.CEnumDefine.EEditFlag
			' This holds the flag for the current row only. GetEditMode writes it through ByRef,
			' and the merge at the end of the loop folds it into the running result.
			Dim enmTreeEditFlag As psav2.DataObject.Device.Common.CEnumDefine.EEditFlag
			' Starting at NoEdit lets the first row's flag replace the running value
			' unconditionally, so a single-row list returns that row's flag.
			Dim enmTopEditFlag As psav2.DataObject.Device.Common.CEnumDefine.EEditFlag = psav2.DataObject.Device.Common.CEnumDefine.EEditFlag.NoEdit
			' The type is read back from the row's Tag, which CreateViewSubItem set to the setting
			' type. Rows need that Tag for the handler lookups below to find their setting.
			Dim enmReviewType As CConst.TypeAdminSetting
			' The review text is shared across rows, so after the loop it holds the message of the
			' last row processed.
			Dim strReviewText As String = ""

			'全てのListViewItemに対して
			Dim objListViewItem As ListViewItem
			' Rows are updated in place. strReviewText and enmTreeEditFlag are shared by all rows
			' and overwritten by each GetEditMode call.
			For Each objListViewItem In mySettingList.Items
				' Each call rebuilds status, value, result and colour for every row from the live
				' controls and the error list. The cost therefore grows with the number of rows,
				' and a change to one control is reflected everywhere at once.
				With objListViewItem

					'エラー項目の取得
					enmReviewType = CType(.Tag, CConst.TypeAdminSetting)

					'現在有効になっているコントロールを表示
					.SubItems(0).Text = GetEditMode(enmReviewType, myParameterInfo.AdminErrorList, strReviewText, enmTreeEditFlag, myLdapIndex)
					' Index 2 is the Value column and index 3 the Result column, matching the
					' order in CreateViewSubItem.
					.SubItems(2).Text = GetDisplayValue(enmReviewType)

					' Sub-item 1, the setting name, is never rewritten here, so the names set when
					' the rows were created stay as they were.
					.SubItems(3).Text = strReviewText
					' A disabled control greys out its row, but the row still counts toward the
					' returned flag.
					If GetControl(enmReviewType).Enabled Then
						' In Windows Forms a control reports Enabled as false when its parent
						' container is disabled, so rows whose control sits on a disabled panel
						' are greyed out too.
						.ForeColor = SystemColors.WindowText
					Else
						' ControlDark and WindowText are system colours, so both the greyed and
						' normal looks follow the user's Windows colour scheme.
						.ForeColor = SystemColors.ControlDark
					End If

					' The worst flag across all rows wins. While the running value is still
					' NoEdit, each row's flag replaces it; after that only IsError can replace it.
					' For rows NoEdit, IsChanged, NoEdit, IsError the running value goes NoEdit,
					' IsChanged, IsChanged, IsError.
					If enmTopEditFlag = psav2.DataObject.Device.Common.CEnumDefine.EEditFlag.NoEdit Then
						' A NoEdit running value means no earlier row was changed or in error, so
						' taking the current row's flag loses nothing.
						enmTopEditFlag = enmTreeEditFlag
					ElseIf enmTreeEditFlag = psav2.DataObject.Device.Common.CEnumDefine.EEditFlag.IsError AndAlso _
							enmTopEditFlag <> psav2.DataObject.Device.Common.CEnumDefine.EEditFlag.IsError Then
						' The check that the running value is not yet IsError only avoids writing
						' the same value again. An IsChanged row after an IsChanged running value
						' changes nothing.
						enmTopEditFlag = enmTreeEditFlag
					End If

				End With
			Next

			' The result is NoEdit when the list has no rows.
			Return enmTopEditFlag
		End Function

		''' <summary>選択データ一覧の編集モードを取得する</summary>
		Public Function GetEditMode(ByVal enmType As CConst.TypeAdminSetting, ByVal objErrorList As ErrorList.CErrorItemCollection, ByRef strResultMessage As String, _
																ByRef enmTreeEditFlag As psav2.DataObject.Device.Common.CEnumDefine.EEditFlag, ByVal intLdapIndex As Integer) As String
			' This is a local variable despite the my prefix. Only the IsChanged and IsError paths
			' give it a non-empty status.
			Dim myStatusMessage As String

			Dim strError As String = ""
			Dim strErros As String = ""
			' The Try covers the error lookup, both data reads and the status lookups, so an
			' exception in any handler blanks only this row's status and lets ReviewSubItem go on
			' with the next row.
			Try
				' On a hit, strError is used as a resource name for the message, and strErros is
				' appended after one space when it is not empty. For example, a name that resolves
				' to "Invalid value" with detail "1-65535" gives "Invalid value 1-65535".
				If objErrorList.IsFoundError(enmType, strError, strErros, intLdapIndex) = False Then
					' Both strings are produced through GetTreeType with myLdapIndex, not with the
					' intLdapIndex argument of this method. The argument reaches only
					' IsFoundError, so the two agree only when the caller passes the instance's
					' index, as the calls in this class do.
					Dim strCurrentData As String = GetDisplayData(enmType)
					' For an LDAP server field the baseline comes from the server slot picked by
					' myLdapIndex. With an index of 2, for example, GetDefaultData reads server
					' slot 2 of the saved copy.
					Dim strDefaultData As String = GetDefaultData(enmType)

					'エラーでない場合、変更した物があるかを調べ、あれば警告マークに設定する
					If strCurrentData <> strDefaultData Then
						'エラーではないが変更した項目がある
						enmTreeEditFlag = psav2.DataObject.Device.Common.CEnumDefine.EEditFlag.IsChanged
						' The message is cleared even for a changed row, so a row that was in
						' error before loses its error text once IsFoundError no longer reports
						' it.
						strResultMessage = ""
						' Only IsChanged and IsError rows get a status text, and the result
						' message is empty unless there is an error.
						myStatusMessage = myParameterInfo.GetStatusMessage(psav2.DataObject.Device.Common.CEnumDefine.EEditFlag.IsChanged)
					Else
						'エラーでもないし変更もない
						enmTreeEditFlag = psav2.DataObject.Device.Common.CEnumDefine.EEditFlag.NoEdit
						' Clearing both outputs here also resets the values that ReviewSubItem
						' carried over from the previous row, since it passes the same variables
						' for every row.
						strResultMessage = ""
						myStatusMessage = ""
					End If
				Else
					'エラーがある
					enmTreeEditFlag = psav2.DataObject.Device.Common.CEnumDefine.EEditFlag.IsError
					' The error check comes first, so a row in error shows IsError even when its
					' value also differs from the saved one. The saved comparison is skipped for
					' such rows.
					strResultMessage = Library.CResource.GetResource(strError, "", "") 'エラーメッセージの設定
					If strErros <> "" Then
						strResultMessage = strResultMessage & Space(1) & strErros
					End If

					' The status text comes from the myParameterInfo field, while the error list
					' arrives as an argument. For the calls in this class both come from the same
					' parameter info.
					myStatusMessage = myParameterInfo.GetStatusMessage(psav2.DataObject.Device.Common.CEnumDefine.EEditFlag.IsError)
				End If
			Catch ex As Exception
				' Any exception returns an empty status text. The ByRef message and flag keep
				' whatever they held when it was thrown, which in ReviewSubItem can be the
				' previous row's values.
				Return ""
			End Try
			' Only the status text is returned. The flag and the result message reach the caller
			' through the ByRef parameters, which is why CreateViewSubItem and ReviewSubItem read
			' both after the call.
			Return myStatusMessage
		End Function

		''' <summary>判定用の値を取得する</summary>
		Private Function GetDisplayData(ByVal enmType As CConst.TypeAdminSetting) As String
			Dim strResult As String = ""
			' This reads the current value from the controls, while GetDefaultData reads the same
			' setting from the saved copy. Both return strings so GetEditMode can compare them. A
			' tree type with no case here returns an empty string.
			Select Case GetTreeType(enmType, myLdapIndex)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRootType
					' The admin root group is the device name, serial number, location and the
					' administrator's name, phone and e-mail. The handler reads whichever of these
					' enmType names from the panel.
					strResult = process.CAdminSetting.GetDisplayData(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOnLineSupportType
					' The online-support group is the site name and information, the product,
					' corporate and online URLs, and the supply information.
					strResult = process.COnlineSupportSetting.GetDisplayData(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminScanType
					' Scanner rows are the TWAIN lock time and the mono and JPEG compression
					' settings.
					strResult = process.CScannerSetting.GetDisplayData(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxRootType
					' The first fax line's settings, from the fax ID and names through dial type,
					' receiving, redial and sound options, all go to this handler.
					strResult = process.CFaxSetting.GetDisplayData(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxMultiLineType
					strResult = process.Fax.CMultiLineSetting.GetDisplayData(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSecurityRootType
					' The security group is the security level, HDD and temporary overwrite, the
					' admin setting level and the password agreement.
					strResult = process.CSecurityInfo.GetDisplayData(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminPowerManageRootType
					strResult = process.CPawerManageInfo.GetDisplayData(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSleepSettingType
					' The sleep handler covers the power-save key, the low-power value and the
					' sleep mode.
					strResult = pwrmng.CSleepSetting.GetDisplayData(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminWeeklySettingType
					' The weekly timer handler covers the enable switch, one entry for each
					' weekday, lunch-time off, overtime and the overtime password.
					strResult = pwrmng.CWeeklyTimerSetting.GetDisplayData(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOperatingDaySettingType
					' The operating-day handler covers the year, month and day fields and their
					' enable switch.
					strResult = pwrmng.CRunSetting.GetDisplayData(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetworkRootType
					' The network root group is the IP definition method, IP address, subnet mask,
					' gateway and auto configuration.
					strResult = process.CNetworkInfo.GetDisplayData(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminDnsType
					' The DNS handler covers the host name, the domain name and its auto-obtain
					' switch, three search domains, the server auto-obtain switch, three DNS
					' servers and dynamic DNS.
					strResult = net.CDnsSetting.GetDisplayData(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRawType
					' The six raw port settings share one handler, and enmType tells it which port
					' to read.
					strResult = net.CRawSetting.GetDisplayData(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRootType

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterAdmissionType
					' The admission group is an enable switch plus five address ranges. The
					' rejection group below has the same shape with its own setting types.
					strResult = ipfilter.CAdmission.GetDisplayData(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRejectionType
					strResult = ipfilter.CRejection.GetDisplayData(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetWareType
					' The NetWare group covers the IPX switch, frame type, user authentication,
					' print mode and the print server and remote printer fields.
					strResult = net.CNetwereSetting.GetDisplayData(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIppType
					' All twenty IPP settings share this handler, including the eight printer URI
					' entries and the authentication setting.
					strResult = net.CIppSetting.GetDisplayData(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFtpType
					' The FTP group also includes the proxy server address and port number, so
					' those rows are read by this handler as well.
					strResult = net.CFtpSetting.GetDisplayData(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSnmpType
					' The nineteen SNMP settings, community names and user passwords among them,
					' come back as strings, because GetEditMode compares the current and saved
					' values as text.
					strResult = net.CSnmpSetting.GetDisplayData(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSmbType
					' The SMB group covers the print function, the NetBIOS, service and workgroup
					' names, the WINS settings, SMB sending and the NTLM options.
					strResult = net.CSmbSetting.GetDisplayData(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAppleTalkType
					strResult = net.CAppleTalkSetting.GetDisplayData(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminBonjourType
					strResult = net.CBonjourSetting.GetDisplayData(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapType
					' Only the LDAP enable switch and the default server map here. The per-server
					' fields go to the server types below.
					strResult = net.CLdapSetting.GetDisplayData(myControl, enmType)
				' All five LDAP server types share one handler because the value is read from
				' myControl; only the default side needs the server index.
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer1Type, _
					 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer2Type, _
					 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer3Type, _
					 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer4Type, _
					 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer5Type
					strResult = ldap.CServerSetting.GetDisplayData(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailSmtpType
					' The SMTP handler covers the mail-send fields, from the enable and
					' notification switches through server, ports, SSL/TLS, timeout, limit,
					' sender, authentication and binary division.
					strResult = net.CEmailSmtpSetting.GetDisplayData(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailPopType
					' The POP handler covers the mail-receive fields: server, ports, SSL/TLS, user
					' name, password, APOP and timeout.
					strResult = net.CEmailPopSetting.GetDisplayData(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTcpSocketType
					' The TCP socket group covers the enable switch, the plain and SSL ports, and
					' the ASCII mode with its own port.
					strResult = net.CTcpSocketSetting.GetDisplayData(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTimeCompensationType
					' The time-compensation group is the NTP enable switch, server address and
					' port number.
					strResult = net.CTimeCompensationSetting.GetDisplayData(myControl, enmType)
			End Select

			Return strResult
		End Function

		''' <summary>エラー判定を行うコントロール状態を返す</summary>
		Private Function GetDefaultData(ByVal enmType As CConst.TypeAdminSetting) As String
			' Unlike GetDisplayData, each handler here receives the saved settings as well as the
			' panel, so the baseline comes from the saved copy while the panel is also available
			' to the handler.
			Dim strResult As String = ""
			Select Case GetTreeType(enmType, myLdapIndex)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRootType
					' The string returned here must use the same format as the matching
					' GetDisplayData handler, since GetEditMode compares the two with a plain
					' string inequality.
					strResult = process.CAdminSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOnLineSupportType
					strResult = process.COnlineSupportSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminScanType
					strResult = process.CScannerSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxRootType
					strResult = process.CFaxSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxMultiLineType
					strResult = process.Fax.CMultiLineSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSecurityRootType
					strResult = process.CSecurityInfo.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminPowerManageRootType
					strResult = process.CPawerManageInfo.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSleepSettingType
					strResult = pwrmng.CSleepSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminWeeklySettingType
					strResult = pwrmng.CWeeklyTimerSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOperatingDaySettingType
					strResult = pwrmng.CRunSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetworkRootType
					' If a network root setting's saved value and panel text differ only in
					' formatting, GetEditMode still sees a difference and marks the row IsChanged.
					strResult = process.CNetworkInfo.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminDnsType
					strResult = net.CDnsSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRawType
					strResult = net.CRawSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRootType
					' The IP-filter root baseline is read by the network-level IP-filtering class,
					' not by one of the ipfilter admission or rejection classes.
					strResult = net.CIPFilteringInfo.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterAdmissionType
					strResult = ipfilter.CAdmission.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRejectionType
					strResult = ipfilter.CRejection.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetWareType
					strResult = net.CNetwereSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIppType
					strResult = net.CIppSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFtpType
					strResult = net.CFtpSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSnmpType
					strResult = net.CSnmpSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSmbType
					' The SMB call passes no panel, so its baseline depends only on the saved
					' settings and the setting type.
					strResult = net.CSmbSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAppleTalkType
					strResult = net.CAppleTalkSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminBonjourType
					strResult = net.CBonjourSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapType
					strResult = net.CLdapSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)
				' The index passed here must match the mapping in GetTreeType: Server1Type is
				' index 0 and Server5Type is index 4.
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer1Type
					' Each server type passes its own fixed slot number here, while the
					' display-side handlers for the five server types take no index at all.
					strResult = ldap.CServerSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl, 0)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer2Type
					strResult = ldap.CServerSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl, 1)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer3Type
					strResult = ldap.CServerSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl, 2)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer4Type
					strResult = ldap.CServerSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl, 3)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer5Type
					strResult = ldap.CServerSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl, 4)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailSmtpType
					strResult = net.CEmailSmtpSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailPopType
					strResult = net.CEmailPopSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTcpSocketType
					strResult = net.CTcpSocketSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTimeCompensationType
					strResult = net.CTimeCompensationSetting.GetDefaultData(myOriginalDeviceAdminSetting, enmType, myControl)
			End Select

			Return strResult
		End Function

#End Region

#End Region

#Region "ListView"
		''' <summary>各コントロールの値をListView表示用の値に変換する</summary>
		Private Function GetDisplayValue(ByVal enmType As CConst.TypeAdminSetting) As String
			' This text fills only the Value column. The comparison in GetEditMode never sees it,
			' so changing a format here does not affect the change flags.
			Dim strResult As String = ""
			' This text fills the Value column only. Change detection uses the GetDisplayData
			' text, so the two formats may differ.
			Select Case GetTreeType(enmType, myLdapIndex)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRootType
					' Each value handler reads the same panel as GetDisplayData but may format it
					' differently, for example to show a readable choice instead of a stored code.
					strResult = process.CAdminSetting.GetDisplayValue(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOnLineSupportType
					strResult = process.COnlineSupportSetting.GetDisplayValue(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminScanType
					strResult = process.CScannerSetting.GetDisplayValue(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxRootType
					strResult = process.CFaxSetting.GetDisplayValue(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxMultiLineType
					strResult = process.Fax.CMultiLineSetting.GetDisplayValue(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSecurityRootType
					strResult = process.CSecurityInfo.GetDisplayValue(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminPowerManageRootType
					strResult = process.CPawerManageInfo.GetDisplayValue(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSleepSettingType
					strResult = pwrmng.CSleepSetting.GetDisplayValue(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminWeeklySettingType
					strResult = pwrmng.CWeeklyTimerSetting.GetDisplayValue(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOperatingDaySettingType
					strResult = pwrmng.CRunSetting.GetDisplayValue(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetworkRootType
					strResult = process.CNetworkInfo.GetDisplayValue(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminDnsType
					strResult = net.CDnsSetting.GetDisplayValue(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRawType
					strResult = net.CRawSetting.GetDisplayValue(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRootType
					' The IP-filter root value is formatted by the same network-level class that
					' GetDefaultData and GetControl use for this type.
					strResult = net.CIPFilteringInfo.GetDisplayValue(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterAdmissionType
					strResult = ipfilter.CAdmission.GetDisplayValue(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRejectionType
					strResult = ipfilter.CRejection.GetDisplayValue(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetWareType
					strResult = net.CNetwereSetting.GetDisplayValue(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIppType
					strResult = net.CIppSetting.GetDisplayValue(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFtpType
					strResult = net.CFtpSetting.GetDisplayValue(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSnmpType
					strResult = net.CSnmpSetting.GetDisplayValue(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSmbType
					strResult = net.CSmbSetting.GetDisplayValue(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAppleTalkType
					strResult = net.CAppleTalkSetting.GetDisplayValue(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminBonjourType
					strResult = net.CBonjourSetting.GetDisplayValue(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapType
					strResult = net.CLdapSetting.GetDisplayValue(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer1Type, _
					 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer2Type, _
					 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer3Type, _
					 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer4Type, _
					 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer5Type
					' All five server types share one formatter, because the values come from the
					' panel bound to this instance, whichever server it edits.
					strResult = ldap.CServerSetting.GetDisplayValue(myControl, enmType)


				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailSmtpType
					strResult = net.CEmailSmtpSetting.GetDisplayValue(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailPopType
					strResult = net.CEmailPopSetting.GetDisplayValue(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTcpSocketType
					strResult = net.CTcpSocketSetting.GetDisplayValue(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTimeCompensationType
					strResult = net.CTimeCompensationSetting.GetDisplayValue(myControl, enmType)
			End Select

			Return strResult
		End Function
#End Region

#Region "Controls"
		''' <summary>各コントロールを取得する</summary>
		Private Function GetControl(ByVal enmType As CConst.TypeAdminSetting) As Control

			' Returns Nothing for a tree type with no case. CreateViewSubItem and ReviewSubItem
			' both use the result directly, so every setting type shown in the list needs a case
			' here.
			Select Case GetTreeType(enmType, myLdapIndex)
				' The control returned here is the one whose Tag CreateViewSubItem overwrites with
				' the array position and whose Enabled state ReviewSubItem uses to grey the row.
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRootType
					Return process.CAdminSetting.GetControl(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOnLineSupportType
					Return process.COnlineSupportSetting.GetControl(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminScanType
					Return process.CScannerSetting.GetControl(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxRootType
					Return process.CFaxSetting.GetControl(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxMultiLineType
					Return process.Fax.CMultiLineSetting.GetControl(myControl, enmType)


				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSecurityRootType
					Return process.CSecurityInfo.GetControl(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminPowerManageRootType
					Return process.CPawerManageInfo.GetControl(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSleepSettingType
					Return pwrmng.CSleepSetting.GetControl(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminWeeklySettingType
					Return pwrmng.CWeeklyTimerSetting.GetControl(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOperatingDaySettingType
					Return pwrmng.CRunSetting.GetControl(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetworkRootType
					Return process.CNetworkInfo.GetControl(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminDnsType
					Return net.CDnsSetting.GetControl(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRawType
					Return net.CRawSetting.GetControl(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRootType
					' The IP-filter root maps to a control like any other type, so a row for
					' ctlIPFiltering can be tagged and greyed in the same way.
					Return net.CIPFilteringInfo.GetControl(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterAdmissionType
					Return ipfilter.CAdmission.GetControl(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRejectionType
					Return ipfilter.CRejection.GetControl(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetWareType
					Return net.CNetwereSetting.GetControl(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIppType
					Return net.CIppSetting.GetControl(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFtpType
					Return net.CFtpSetting.GetControl(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSnmpType
					Return net.CSnmpSetting.GetControl(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSmbType
					Return net.CSmbSetting.GetControl(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAppleTalkType
					Return net.CAppleTalkSetting.GetControl(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminBonjourType
					Return net.CBonjourSetting.GetControl(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapType
					Return net.CLdapSetting.GetControl(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer1Type, _
					 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer2Type, _
					 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer3Type, _
					 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer4Type, _
					 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer5Type
					' The five server types return through one handler, so a single instance bound
					' to one server's panel serves whichever server type its index selects.
					Return ldap.CServerSetting.GetControl(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailSmtpType
					Return net.CEmailSmtpSetting.GetControl(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailPopType
					Return net.CEmailPopSetting.GetControl(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTcpSocketType
					Return net.CTcpSocketSetting.GetControl(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTimeCompensationType
					Return net.CTimeCompensationSetting.GetControl(myControl, enmType)
			End Select

			Return Nothing

		End Function

		''' <summary>表示するコントロールを一つに</summary>
		Public Sub VisibleTargetPanel(ByVal enmType As CConst.TypeAdminSetting)
			' A setting type that maps to no case falls through, and the panel is left as it is.
			' Each matching handler receives the whole panel and chooses what to show for enmType.
			Select Case GetTreeType(enmType, myLdapIndex)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRootType
					process.CAdminSetting.VisibleTargetPanel(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOnLineSupportType
					process.COnlineSupportSetting.VisibleTargetPanel(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminScanType
					process.CScannerSetting.VisibleTargetPanel(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxRootType
					process.CFaxSetting.VisibleTargetPanel(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxMultiLineType
					process.Fax.CMultiLineSetting.VisibleTargetPanel(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSecurityRootType
					process.CSecurityInfo.VisibleTargetPanel(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminPowerManageRootType
					process.CPawerManageInfo.VisibleTargetPanel(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSleepSettingType
					pwrmng.CSleepSetting.VisibleTargetPanel(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminWeeklySettingType
					pwrmng.CWeeklyTimerSetting.VisibleTargetPanel(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOperatingDaySettingType
					pwrmng.CRunSetting.VisibleTargetPanel(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetworkRootType
					process.CNetworkInfo.VisibleTargetPanel(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminDnsType
					net.CDnsSetting.VisibleTargetPanel(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRawType
					net.CRawSetting.VisibleTargetPanel(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRootType
					net.CIPFilteringInfo.VisibleTargetPanel(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterAdmissionType
					ipfilter.CAdmission.VisibleTargetPanel(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRejectionType
					ipfilter.CRejection.VisibleTargetPanel(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetWareType
					net.CNetwereSetting.VisibleTargetPanel(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIppType
					net.CIppSetting.VisibleTargetPanel(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFtpType
					net.CFtpSetting.VisibleTargetPanel(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSnmpType
					net.CSnmpSetting.VisibleTargetPanel(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSmbType
					net.CSmbSetting.VisibleTargetPanel(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAppleTalkType
					net.CAppleTalkSetting.VisibleTargetPanel(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminBonjourType
					net.CBonjourSetting.VisibleTargetPanel(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapType
					net.CLdapSetting.VisibleTargetPanel(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer1Type, _
					 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer2Type, _
					 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer3Type, _
					 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer4Type, _
					 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer5Type
					' For the server fields the handler gets the same panel whatever server index
					' the instance holds, so it decides what to show from enmType alone.
					ldap.CServerSetting.VisibleTargetPanel(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailSmtpType
					net.CEmailSmtpSetting.VisibleTargetPanel(myControl, enmType)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailPopType
					net.CEmailPopSetting.VisibleTargetPanel(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTcpSocketType
					net.CTcpSocketSetting.VisibleTargetPanel(myControl, enmType)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTimeCompensationType
					net.CTimeCompensationSetting.VisibleTargetPanel(myControl, enmType)
			End Select
		End Sub

		''' <summary>表示「データ変更」処理を行う</summary>
		Public Sub DataChengedProcess(ByVal enmType As CConst.TypeAdminSetting, ByVal objParameterInfo As gspl.GUI.CParameterInfo, ByVal objDevice As psav2.DataObject.CDevice)
			' The GUI values are copied into the working settings of objDevice, not into the saved
			' copy held by this class. Change detection therefore keeps comparing against the
			' saved values.
			With objDevice.DeviceData
				' An unmatched type copies nothing into the working settings, but the full
				' validation with the AdminAll node type and the tree update after the With block
				' still run for every call.
				Select Case GetTreeType(enmType, myLdapIndex)
					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRootType
						' Each handler copies the panel into the DeviceAdminSetting of the device
						' passed in, so that device must be the one whose tree and errors the
						' caller wants refreshed.
						process.CAdminSetting.GUIToObject(myControl, .DeviceAdminSetting)

					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOnLineSupportType
						process.COnlineSupportSetting.GUIToObject(myControl, .DeviceAdminSetting)

					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminScanType
						process.CScannerSetting.GUIToObject(myControl, .DeviceAdminSetting)

					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxRootType
						process.CFaxSetting.GUIToObject(myControl, .DeviceAdminSetting)
					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxMultiLineType
						process.Fax.CMultiLineSetting.GUIToObject(myControl, .DeviceAdminSetting)


					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSecurityRootType
						process.CSecurityInfo.GUIToObject(myControl, .DeviceAdminSetting)


					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminPowerManageRootType
						process.CPawerManageInfo.GUIToObject(myControl, .DeviceAdminSetting)
					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSleepSettingType
						pwrmng.CSleepSetting.GUIToObject(myControl, .DeviceAdminSetting)
					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminWeeklySettingType
						pwrmng.CWeeklyTimerSetting.GUIToObject(myControl, .DeviceAdminSetting)
					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOperatingDaySettingType
						pwrmng.CRunSetting.GUIToObject(myControl, .DeviceAdminSetting)

					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetworkRootType
						process.CNetworkInfo.GUIToObject(myControl, .DeviceAdminSetting)
					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminDnsType
						net.CDnsSetting.GUIToObject(myControl, .DeviceAdminSetting)
					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRawType
						net.CRawSetting.GUIToObject(myControl, .DeviceAdminSetting)
					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRootType
						' This is the only case with a step beyond the copy, and the tree refresh
						' needs the settings it has just written.
						net.CIPFilteringInfo.GUIToObject(myControl, .DeviceAdminSetting)
						' For the IP-filtering root, the IP-filter part of the tree is refreshed
						' from the settings just written, before the full validation below.
						objParameterInfo.UpDateIpfilteringTree(.DeviceAdminSetting)

					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterAdmissionType
						ipfilter.CAdmission.GUIToObject(myControl, .DeviceAdminSetting)
					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRejectionType
						ipfilter.CRejection.GUIToObject(myControl, .DeviceAdminSetting)
					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetWareType
						net.CNetwereSetting.GUIToObject(myControl, .DeviceAdminSetting)
					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIppType
						net.CIppSetting.GUIToObject(myControl, .DeviceAdminSetting)
					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFtpType
						net.CFtpSetting.GUIToObject(myControl, .DeviceAdminSetting)
					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSnmpType
						net.CSnmpSetting.GUIToObject(myControl, .DeviceAdminSetting)
					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSmbType
						net.CSmbSetting.GUIToObject(myControl, .DeviceAdminSetting)
					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAppleTalkType
						net.CAppleTalkSetting.GUIToObject(myControl, .DeviceAdminSetting)
					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminBonjourType
						net.CBonjourSetting.GUIToObject(myControl, .DeviceAdminSetting)

					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapType
						net.CLdapSetting.GUIToObject(myControl, .DeviceAdminSetting)
					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer1Type, _
						 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer2Type, _
						 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer3Type, _
						 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer4Type, _
						 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer5Type
						' All five server types use one call with no slot number, unlike
						' GetDefaultData, where each server type passes its own slot.
						ldap.CServerSetting.GUIToObject(myControl, .DeviceAdminSetting)

					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailSmtpType
						net.CEmailSmtpSetting.GUIToObject(myControl, .DeviceAdminSetting)
					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailPopType
						net.CEmailPopSetting.GUIToObject(myControl, .DeviceAdminSetting)

					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTcpSocketType
						net.CTcpSocketSetting.GUIToObject(myControl, .DeviceAdminSetting)

					Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTimeCompensationType
						net.CTimeCompensationSetting.GUIToObject(myControl, .DeviceAdminSetting)
				End Select

				'IsErrorの値を更新する
				Utility.CAdmin.AllValidator(.DeviceAdminSetting, objParameterInfo, CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAll, objDevice)
			End With

			'更新を行う
			objParameterInfo.UpdateTree(objDevice, False, False)
		End Sub

		''' <summary>FunctionTreeNodeTypeを取得する</summary>
		Public Shared Function GetTreeType(ByVal enmType As CConst.TypeAdminSetting, ByVal intArrayPoint As Integer) As CGsLpPh20PluginTypes.FunctionTreeNodeType
			' Setting types not listed below, and LDAP server fields with an index outside 0 to 4,
			' leave this at the enum's zero value.
			Dim enmFunctionTreeNodeType As CGsLpPh20PluginTypes.FunctionTreeNodeType

			' Select Case stops at the first matching case, so a setting type listed in two groups
			' would go to the earlier group only.
			Select Case enmType
				Case CConst.TypeAdminSetting.ctlDeviceName, _
						CConst.TypeAdminSetting.ctlSerialNumber, _
						CConst.TypeAdminSetting.ctlLocation, _
						CConst.TypeAdminSetting.ctlAdminName, _
						CConst.TypeAdminSetting.ctlAdminPhone, _
						CConst.TypeAdminSetting.ctlAdminEmail
					' The admin root settings come first, and each later group maps to exactly one
					' tree type, which all the dispatch methods then use in their own Select Case.
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRootType

				Case CConst.TypeAdminSetting.ctlSiteName, _
						CConst.TypeAdminSetting.ctlSiteInfo, _
						CConst.TypeAdminSetting.ctlProductURL, _
						CConst.TypeAdminSetting.ctlCorpURL, _
						CConst.TypeAdminSetting.ctlSupplyInfo, _
						CConst.TypeAdminSetting.ctlOnlineURL
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOnLineSupportType

				Case CConst.TypeAdminSetting.ctlTwainLockTime, _
						CConst.TypeAdminSetting.ctlCompressMono, _
						CConst.TypeAdminSetting.ctlCompressJPEG
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminScanType

				' No setting listed here maps to AdminPowerManageRootType. InitControl takes a
				' tree type directly, so it can still reach that case.
				Case CConst.TypeAdminSetting.ctlSavePowerKey, _
						CConst.TypeAdminSetting.ctlLowPowerValue, _
						CConst.TypeAdminSetting.ctlSleepMode
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSleepSettingType

				Case CConst.TypeAdminSetting.ctlFaxID, _
					CConst.TypeAdminSetting.ctlFaxIdName, _
					CConst.TypeAdminSetting.ctlTtiInfo, _
					CConst.TypeAdminSetting.ctlRtiInfo, _
					CConst.TypeAdminSetting.ctlDialType, _
					CConst.TypeAdminSetting.ctlReceiveType, _
					CConst.TypeAdminSetting.ctlNumberOfReceive, _
					CConst.TypeAdminSetting.ctlNumberOfRedial, _
					CConst.TypeAdminSetting.ctlIntervalOfRedial, _
					CConst.TypeAdminSetting.ctlAutoCircuitChange, _
					CConst.TypeAdminSetting.ctlAnsweringDevice, _
					CConst.TypeAdminSetting.ctlSoundEnable, _
					CConst.TypeAdminSetting.ctlSoundVolume
					' The fax root group has thirteen settings, the largest of the fax groups. The
					' second-line variants map separately to the multi-line type.
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxRootType

				Case CConst.TypeAdminSetting.ctlLine2Setting, _
					CConst.TypeAdminSetting.ctlDialType2nd, _
					CConst.TypeAdminSetting.ctlNumberOfReceive2nd, _
					CConst.TypeAdminSetting.ctlSoundEnable2nd
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxMultiLineType

				Case CConst.TypeAdminSetting.ctlSecurityLevel, _
						CConst.TypeAdminSetting.ctlHDDOverWrite, _
						CConst.TypeAdminSetting.ctlTempOverWrite, _
						CConst.TypeAdminSetting.ctlAdminSettingLevel, _
						CConst.TypeAdminSetting.ctlPasswordAgreement

					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSecurityRootType

				Case CConst.TypeAdminSetting.ctlWeeklyTimerEnable, _
						CConst.TypeAdminSetting.ctlWeeklyTimerMon, _
						CConst.TypeAdminSetting.ctlWeeklyTimerTue, _
						CConst.TypeAdminSetting.ctlWeeklyTimerWed, _
						CConst.TypeAdminSetting.ctlWeeklyTimerThu, _
						CConst.TypeAdminSetting.ctlWeeklyTimerFri, _
						CConst.TypeAdminSetting.ctlWeeklyTimerSat, _
						CConst.TypeAdminSetting.ctlWeeklyTimerSun, _
						CConst.TypeAdminSetting.ctlWeeklyTimerLunchTimeOff, _
						CConst.TypeAdminSetting.ctlWeeklyTimerOverTime, _
						CConst.TypeAdminSetting.ctlWeeklyTimerOverTimePassword
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminWeeklySettingType

				Case CConst.TypeAdminSetting.ctlWorkingDaySettingYear, _
				CConst.TypeAdminSetting.ctlWorkingDaySettingMonth, _
				CConst.TypeAdminSetting.ctlWorkingDaySettingDay, _
				CConst.TypeAdminSetting.ctlWorkingDaySettingEnable
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOperatingDaySettingType

				Case CConst.TypeAdminSetting.ctlIpDefinitionMethod, _
						CConst.TypeAdminSetting.ctlIpAddress, _
						CConst.TypeAdminSetting.ctlSubnetmask, _
						CConst.TypeAdminSetting.ctlGateway, _
						CConst.TypeAdminSetting.ctlAutoConfig
					' These network root settings are separate from the protocol groups below,
					' each of which maps to its own tree type.
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetworkRootType

				Case CConst.TypeAdminSetting.ctlDnsHostName, _
						CConst.TypeAdminSetting.ctlDnsDomainAutoObtain, _
						CConst.TypeAdminSetting.ctlDnsDomainName, _
						CConst.TypeAdminSetting.ctlDnsSearchDomainName1, _
						CConst.TypeAdminSetting.ctlDnsSearchDomainName2, _
						CConst.TypeAdminSetting.ctlDnsSearchDomainName3, _
						CConst.TypeAdminSetting.ctlDnsServerAutoObtain, _
						CConst.TypeAdminSetting.ctlDNSServerSetting1, _
						CConst.TypeAdminSetting.ctlDNSServerSetting2, _
						CConst.TypeAdminSetting.ctlDNSServerSetting3, _
						CConst.TypeAdminSetting.ctlDynamicDnsSetting
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminDnsType

				Case CConst.TypeAdminSetting.ctlRawPort1, _
				CConst.TypeAdminSetting.ctlRawPort2, _
				CConst.TypeAdminSetting.ctlRawPort3, _
				CConst.TypeAdminSetting.ctlRawPort4, _
				CConst.TypeAdminSetting.ctlRawPort5, _
				CConst.TypeAdminSetting.ctlRawPort6
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRawType

				' ctlIPFiltering is the only setting mapped to the IP-filtering root.
				Case CConst.TypeAdminSetting.ctlIPFiltering
					' With a single member, a change to ctlIPFiltering in DataChengedProcess is
					' the only path that reaches the IP-filtering tree refresh.
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRootType

				Case CConst.TypeAdminSetting.ctlIPFilteringAdmissionEnable, _
						CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange1, _
						CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange2, _
						CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange3, _
						CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange4, _
						CConst.TypeAdminSetting.ctlIPFilteringAdmissionRange5
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterAdmissionType

				Case CConst.TypeAdminSetting.ctlIPFilteringRejectionEnable, _
						CConst.TypeAdminSetting.ctlIPFilteringRejectionRange1, _
						CConst.TypeAdminSetting.ctlIPFilteringRejectionRange2, _
						CConst.TypeAdminSetting.ctlIPFilteringRejectionRange3, _
						CConst.TypeAdminSetting.ctlIPFilteringRejectionRange4, _
						CConst.TypeAdminSetting.ctlIPFilteringRejectionRange5
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRejectionType

				Case CConst.TypeAdminSetting.ctlIPXSettingEnable, _
						CConst.TypeAdminSetting.ctlNetworkSettingFrameType, _
						CConst.TypeAdminSetting.ctlUserAuthenticationSetting, _
						CConst.TypeAdminSetting.ctlNetWarePrintMode, _
						CConst.TypeAdminSetting.ctlPServerServerName, _
						CConst.TypeAdminSetting.ctlPServerPassword, _
						CConst.TypeAdminSetting.ctlPServerQueueScanRate, _
						CConst.TypeAdminSetting.ctlPServerMode, _
						CConst.TypeAdminSetting.ctlPServerFileServer, _
						CConst.TypeAdminSetting.ctlPServerNdsContext, _
						CConst.TypeAdminSetting.ctlPServerNdsTree, _
						CConst.TypeAdminSetting.ctlNPrinterPrinterName, _
						CConst.TypeAdminSetting.ctlNPrinterPrinterNo
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetWareType

				Case CConst.TypeAdminSetting.ctlIppSetting, _
						CConst.TypeAdminSetting.ctlIppAcceptingJob, _
						CConst.TypeAdminSetting.ctlIppPrintJob, _
						CConst.TypeAdminSetting.ctlIppJobEnable, _
						CConst.TypeAdminSetting.ctlIppJobCancel, _
						CConst.TypeAdminSetting.ctlIppJobAttribute, _
						CConst.TypeAdminSetting.ctlIppJobOperation, _
						CConst.TypeAdminSetting.ctlIppPrinterAttribute, _
						CConst.TypeAdminSetting.ctlIppPrinterName, _
						CConst.TypeAdminSetting.ctlIppLocation, _
						CConst.TypeAdminSetting.ctlIppInfo, _
						CConst.TypeAdminSetting.ctlIppPrinterUri1, _
						CConst.TypeAdminSetting.ctlIppPrinterUri2, _
						CConst.TypeAdminSetting.ctlIppPrinterUri3, _
						CConst.TypeAdminSetting.ctlIppPrinterUri4, _
						CConst.TypeAdminSetting.ctlIppPrinterUri5, _
						CConst.TypeAdminSetting.ctlIppPrinterUri6, _
						CConst.TypeAdminSetting.ctlIppPrinterUri7, _
						CConst.TypeAdminSetting.ctlIppPrinterUri8, _
						CConst.TypeAdminSetting.ctlIppAuthSetting
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIppType

				Case CConst.TypeAdminSetting.ctlProxyServerAddress, _
						CConst.TypeAdminSetting.ctlProxyPortNo, _
						CConst.TypeAdminSetting.ctlFtpSending, _
						CConst.TypeAdminSetting.ctlFtpPortNo, _
						CConst.TypeAdminSetting.ctlFtpTimeOut, _
						CConst.TypeAdminSetting.ctlFtpServer
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFtpType

				Case CConst.TypeAdminSetting.ctlSnmpEnable, _
						CConst.TypeAdminSetting.ctlSnmpV1V2, _
						CConst.TypeAdminSetting.ctlSnmpV3, _
						CConst.TypeAdminSetting.ctlSnmpV1, _
						CConst.TypeAdminSetting.ctlSnmpUdpPortNo, _
						CConst.TypeAdminSetting.ctlSnmpWriteCommunityPermission, _
						CConst.TypeAdminSetting.ctlSnmpReadCommunityName, _
						CConst.TypeAdminSetting.ctlSnmpWriteCommunityName, _
						CConst.TypeAdminSetting.ctlSnmpContextName, _
						CConst.TypeAdminSetting.ctlSnmpDiscoveryUser, _
						CConst.TypeAdminSetting.ctlSnmpDiscoveryUserName, _
						CConst.TypeAdminSetting.ctlSnmpReadUserSecurityLevel, _
						CConst.TypeAdminSetting.ctlSnmpReadUserName, _
						CConst.TypeAdminSetting.ctlSnmpReadAuthPassword, _
						CConst.TypeAdminSetting.ctlSnmpReadPrivacyPassword, _
						CConst.TypeAdminSetting.ctlSnmpWriteUserSecurityLevel, _
						CConst.TypeAdminSetting.ctlSnmpWriteUserName, _
						CConst.TypeAdminSetting.ctlSnmpWriteAuthPassword, _
						CConst.TypeAdminSetting.ctlSnmpWritePrivacyPassword
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSnmpType

				Case CConst.TypeAdminSetting.ctlPrintFunctionEnable, _
						CConst.TypeAdminSetting.ctlNetBiosName, _
						CConst.TypeAdminSetting.ctlPrintServiceName, _
						CConst.TypeAdminSetting.ctlWorkGroup, _
						CConst.TypeAdminSetting.ctlWinsEnable, _
						CConst.TypeAdminSetting.ctlWinsAutoObtainSetting, _
						CConst.TypeAdminSetting.ctlPrimaryWinsServerIpAddress, _
						CConst.TypeAdminSetting.ctlSecondaryWinsServerIpAddress, _
						CConst.TypeAdminSetting.ctlSmbSendingEnable, _
						CConst.TypeAdminSetting.ctlNtlmUserAuth, _
						CConst.TypeAdminSetting.ctlNtlmSetting
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSmbType

				Case CConst.TypeAdminSetting.ctlAppleTalkEnable, _
						CConst.TypeAdminSetting.ctlAppleTalkPrinterName, _
						CConst.TypeAdminSetting.ctlAppleTalkZone
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAppleTalkType
				Case CConst.TypeAdminSetting.ctlBonjourEnable, _
						CConst.TypeAdminSetting.ctlBonjourName
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminBonjourType

				Case CConst.TypeAdminSetting.ctlLdapEnable, _
						CConst.TypeAdminSetting.ctlLdapDefaultServer
					' The general LDAP settings do not depend on intArrayPoint. Only the server
					' fields in the next case read it.
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapType

				Case CConst.TypeAdminSetting.ctlLdapServerName, _
							CConst.TypeAdminSetting.ctlLdapServerAddress, _
						CConst.TypeAdminSetting.ctlLdapPortNo, _
						CConst.TypeAdminSetting.ctlLdapSslOn, _
						CConst.TypeAdminSetting.ctlLdapSslPortNo, _
						CConst.TypeAdminSetting.ctlLdapSearchBase, _
						CConst.TypeAdminSetting.ctlLdapMaxResult, _
						CConst.TypeAdminSetting.ctlLdapAuthSetting, _
						CConst.TypeAdminSetting.ctlLdapServerAuthMethod, _
						CConst.TypeAdminSetting.ctlLdapReferral, _
						CConst.TypeAdminSetting.ctlLdapTimeOut
					' The LDAP server fields are shared by all five servers, and intArrayPoint
					' from 0 to 4 selects Server1Type to Server5Type. For example, index 2 gives
					' AdminLdapServer3Type, and GetDefaultData then reads server index 2 from the
					' saved copy.
					Select Case intArrayPoint
						Case 0
							enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer1Type
						Case 1
							enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer2Type
						Case 2
							enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer3Type
						Case 3
							enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer4Type
						Case 4
							' Index 4 is the highest handled, so the mapping covers five servers.
							' The index starts at 0, one below the number in the tree type name.
							enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer5Type
					End Select

				Case CConst.TypeAdminSetting.ctlMailSendEnable, _
						CConst.TypeAdminSetting.ctlMailSendScanSending, _
						CConst.TypeAdminSetting.ctlMailSendStatusNotify, _
					CConst.TypeAdminSetting.ctlMailSendTotalCounterNotify, _
						CConst.TypeAdminSetting.ctlMailSendServerAddress, _
						CConst.TypeAdminSetting.ctlMailSendPortNo, _
						CConst.TypeAdminSetting.ctlMailSendUserSslTsl, _
						CConst.TypeAdminSetting.ctlMailSendSslTslPortNo, _
						CConst.TypeAdminSetting.ctlMailSendTimeOut, _
						CConst.TypeAdminSetting.ctlMailSendServerLimit, _
						CConst.TypeAdminSetting.ctlMailSendFrom, _
					CConst.TypeAdminSetting.ctlMailSendAuthSetting, _
						CConst.TypeAdminSetting.ctlMailSendBinaryDivision

					' The mail-send settings form one group, so all thirteen of them go to the
					' SMTP handler in every dispatch method.
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailSmtpType

				Case CConst.TypeAdminSetting.ctlMailReceiveEnable, _
						CConst.TypeAdminSetting.ctlMailReceiveServerAddress, _
						CConst.TypeAdminSetting.ctlMailReceivePortNo, _
					CConst.TypeAdminSetting.ctlMailReceiveUserSslTsl, _
					CConst.TypeAdminSetting.ctlMailReceiveSslTslPortNo, _
						CConst.TypeAdminSetting.ctlMailReceiveUserName, _
						CConst.TypeAdminSetting.ctlMailReceivePassword, _
						CConst.TypeAdminSetting.ctlMailReceiveApop, _
						CConst.TypeAdminSetting.ctlMailReceiveTimeOut
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailPopType

				Case CConst.TypeAdminSetting.ctlTcpSocketEnable, _
						CConst.TypeAdminSetting.ctlTcpSocketPortNo, _
					CConst.TypeAdminSetting.ctlTcpSocketUserSslTsl, _
					CConst.TypeAdminSetting.ctlTcpSocketSslPortNo, _
						CConst.TypeAdminSetting.ctlTcpSocketAsciiMode, _
						CConst.TypeAdminSetting.ctlTcpSocketAsciiModePortNo
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTcpSocketType

				Case CConst.TypeAdminSetting.ctlNtpEnable, _
						CConst.TypeAdminSetting.ctlNtpServerAddress, _
						CConst.TypeAdminSetting.ctlNtpPortNo
					enmFunctionTreeNodeType = CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTimeCompensationType
			End Select

			Return enmFunctionTreeNodeType
		End Function


#End Region
		''' <summary>コントロールの初期化</summary>
		Public Sub InitControl(ByVal enmFunctionTreeNodeType As CGsLpPh20PluginTypes.FunctionTreeNodeType, ByVal objParameterInfo As gspl.GUI.CParameterInfo)
			' IsError値に関係なく正常値を表示し、チェックは行わない
			'管理者情報
			Select Case enmFunctionTreeNodeType
				' This receives a tree type rather than a setting type, so myLdapIndex is not
				' used, and all five LDAP server types go to the same initializer.
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRootType
					' Each initializer gets the panel and the parameter info passed in, not
					' myParameterInfo, so the caller picks which parameter info fills the
					' controls.
					process.CAdminSetting.InitControl(myControl, objParameterInfo)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOnLineSupportType
					process.COnlineSupportSetting.InitControl(myControl, objParameterInfo)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminScanType
					process.CScannerSetting.InitControl(myControl, objParameterInfo)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxRootType
					process.CFaxSetting.InitControl(myControl, objParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxMultiLineType
					process.Fax.CMultiLineSetting.InitControl(myControl, objParameterInfo)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSecurityRootType
					process.CSecurityInfo.InitControl(myControl, objParameterInfo)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminPowerManageRootType
					' The power-manage root can be reached here, though no setting type maps to it
					' through GetTreeType.
					process.CPawerManageInfo.InitControl(myControl, objParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSleepSettingType
					pwrmng.CSleepSetting.InitControl(myControl, objParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminWeeklySettingType
					pwrmng.CWeeklyTimerSetting.InitControl(myControl, objParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOperatingDaySettingType
					pwrmng.CRunSetting.InitControl(myControl, objParameterInfo)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetworkRootType
					process.CNetworkInfo.InitControl(myControl, objParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminDnsType
					net.CDnsSetting.InitControl(myControl, objParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRawType
					net.CRawSetting.InitControl(myControl, objParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRootType
					' The IP-filter root initializer is the network-level class, matching the
					' class used for this type in the other dispatch methods.
					net.CIPFilteringInfo.InitControl(myControl, objParameterInfo)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterAdmissionType
					ipfilter.CAdmission.InitControl(myControl, objParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRejectionType
					ipfilter.CRejection.InitControl(myControl, objParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetWareType
					net.CNetwereSetting.InitControl(myControl, objParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIppType
					net.CIppSetting.InitControl(myControl, objParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFtpType
					net.CFtpSetting.InitControl(myControl, objParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSnmpType
					net.CSnmpSetting.InitControl(myControl, objParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSmbType
					net.CSmbSetting.InitControl(myControl, objParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAppleTalkType
					net.CAppleTalkSetting.InitControl(myControl, objParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminBonjourType
					net.CBonjourSetting.InitControl(myControl, objParameterInfo)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapType
					net.CLdapSetting.InitControl(myControl, objParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer1Type, _
					 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer2Type, _
					 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer3Type, _
					 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer4Type, _
					 CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer5Type
					' All five server types get the same initializer, so the server index is not
					' part of the call, and the panel passed to the constructor decides which
					' server's controls are set up.
					ldap.CServerSetting.InitControl(myControl, objParameterInfo)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailSmtpType
					net.CEmailSmtpSetting.InitControl(myControl, objParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailPopType
					net.CEmailPopSetting.InitControl(myControl, objParameterInfo)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTcpSocketType
					net.CTcpSocketSetting.InitControl(myControl, objParameterInfo)

				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTimeCompensationType
					net.CTimeCompensationSetting.InitControl(myControl, objParameterInfo)
			End Select

		End Sub
#End Region

	End Class
End Namespace
