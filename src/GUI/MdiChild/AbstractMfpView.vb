' Provides the common base for the per-device Windows Forms views shown in an MDI child, plus
' shared helpers that route menu and toolbar actions to whichever concrete view is active.
' CreateView turns the selected function tree node type into the matching subclass and passes the
' same device management info, device and parameter objects to each one. The other shared helpers
' take that view back, sometimes with the node type, and cast it to the concrete class before
' pressing one of its buttons or calling one of its methods. The cast relies on the caller pairing
' a view with the node type it was created for: a mismatched pair throws InvalidCastException,
' while a node type a helper does not list does nothing. ExecuteWrite is the single instance entry
' point that subclasses customise, through doWrite.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AddressSetting
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AuthSetting
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.DeviceInfo
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.BoxInfo
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.LDAP
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Fax
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.IPFiltering
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.PowerManage
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild

Namespace GUI.MdiChild
	''' <summary>
	''' <para>クラス名　　　：AbstractMfpView</para>
	''' <para>概要　　　　　：デバイス単位情報表示画面　Windows Formデバイス</para>
	''' <para>作成日　　　　：2009/04/15</para>
	''' </summary>
	Partial Public Class AbstractMfpView
		Inherits System.Windows.Forms.UserControl

		Public Delegate Sub SimpleDegate()
		''' <summary>
		''' Device management context handed in by the three-argument constructor and shared with
		''' subclasses; it stays Nothing when the parameterless designer constructor is used.
		''' </summary>
		Protected m_DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo
		''' <summary>
		''' Device whose settings the view presents; it is set once at construction, and CreateView
		''' gives every subclass the same object it received.
		''' </summary>
		Protected m_DeviceInfo As DataObject.CDevice
		''' <summary>
		''' Parameter object supplied at construction and kept for subclasses; like the other two
		''' fields, nothing in this class reassigns it afterwards.
		''' </summary>
		Protected m_ParameterInfo As CParameterInfo

		''' <summary>
		''' Parameterless constructor for the Windows Forms designer; it builds the controls but
		''' leaves all three protected fields Nothing, so runtime views are built through the
		''' three-argument constructor, as CreateView does.
		''' </summary>
		Public Sub New()
			'
			' この呼び出しは、Windows フォーム デザイナで必要です。
			'
			InitializeComponent()

		End Sub

		''' <summary>
		''' コンストラクタ
		''' </summary>
		''' <param name="_DeviceManagementInfo"></param>
		''' <param name="_DeviceInfo"></param>
		''' <param name="_ParameterInfo"></param>
		Public Sub New(ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, ByVal _DeviceInfo As DataObject.CDevice, ByVal _ParameterInfo As CParameterInfo)
			'
			' この呼び出しは、Windows フォーム デザイナで必要です。
			'
			InitializeComponent()
			' The fields are assigned only after InitializeComponent, so any handler that runs
			' while the controls are being built still sees them as Nothing.
			m_DeviceManagementInfo = _DeviceManagementInfo
			m_DeviceInfo = _DeviceInfo
			m_ParameterInfo = _ParameterInfo
		End Sub

#Region " パブリックメソッド "

		''' <summary>
		''' 独自出力処理を実行する
		''' </summary>
		Public Sub ExecuteWrite()
			' Template step: the public entry point always delegates to the overridable doWrite,
			' whose base body is empty, so calling ExecuteWrite on a view that does not override
			' it does nothing.
			doWrite()
		End Sub

		''' <summary>
		''' 独自出力処理の実体
		''' </summary>
		Protected Overridable Sub doWrite()

		End Sub

#End Region

		''' <summary>
		''' メニュー選択に従ったビュー作成
		''' </summary>
		''' <param name="_Function"></param>
		Public Shared Function CreateView(ByVal _function As CGsLpPh20PluginTypes.FunctionTreeNodeType, ByVal _DeviceManagementInfo As InterfaceDefine.DeviceManagement.CDeviceManagementInfo, ByVal _DeviceInfo As DataObject.CDevice, ByVal _ParameterInfo As CParameterInfo) As AbstractMfpView

			' Maps each function tree node type to one concrete view built with the same three
			' context objects; every branch uses New, so each call returns a fresh control with no
			' state carried over from a previously shown view.
			Select Case _function
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.DeviceInfoRootType
					' Both the device information root and the Case Else fallback build this
					' class, so getting an MfpDeviceInfo back does not tell which node was chosen.
					Return New MfpDeviceInfo(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo) '0.1720
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.DeviceSystemType
					Return New MfpSystemInfo(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo) '0.1750
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.DeviceCounterType
					Return New MfpCounterInfo(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo) '0.1750
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthRootType
					Return New MfpAuthSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo) '0.1960
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthAccountType
					' The account node builds MfpTrackSetting, which is why every account-related
					' helper further down casts to that class.
					Return New MfpTrackSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthUserType
					' The user node builds MfpUserSetting, the class the user-related helpers
					' below cast to.
					Return New MfpUserSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo) '0.1890 -0.1900
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressRootType
					'0.2150-0.2240
					Return New MfpAddressInfo(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				' The speed dial node builds MfpAbbrSetting, the class that every helper below
				' whose name ends in Abbr casts to.
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressSpeedDialType
					'0.2170-0.2030
					Return New MfpAbbrSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo) '0.2170-0.2030 
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressGroupType
					'0.2170-0.2030
					Return New MfpGroupSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo) '0.2170-0.2030 
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressProgramType
					'0.2170-0.2030
					Return New MfpProgramKeySetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo) '0.2170-0.2030 
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressTitleType
					'0.2170-0.2030
					Return New MfpTitleSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo) '0.2170-0.2030 
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressTextType
					'0.2170-0.2030
					Return New MfpTextSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo) '0.2170-0.2030 
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressPrefixSuffixType
					'0.2170-0.2030
					Return New MfpPrefixSuffixSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo) '0.2170-0.2030 
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.BoxRootType
					Return New MfpBoxInfo(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo) '0.1960
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRootType
					Return New MfpAdminSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo) '0.1970-0.1980 -0.1990-0.2000 -0.2010-0.2020
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOnLineSupportType
					Return New MfpOnlineSupportSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo) '0.1970-0.1980      
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminScanType
					Return New MfpScannerSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo) '0.1990-0.2000
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxRootType
					Return New MfpFaxSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo) '0.2230-0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFaxMultiLineType
					Return New MfpMultiLineSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo) '0.2110-0.2040
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSecurityRootType
					Return New MfpSecurityInfo(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo) '0.2060
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminPowerManageRootType
					Return New MfpPawerManageInfo(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSleepSettingType
					Return New MfpSleepSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminWeeklySettingType
					Return New MfpWeeklyTimerSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminOperatingDaySettingType
					Return New MfpRunSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetworkRootType
					'Page2
					Return New MfpNetworkInfo(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminDnsType '0.2190(Network) -0.2160
					'Page2
					Return New MfpDnsSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminRawType '0.2190(Network) -0.2130
					'Page2
					Return New MfpRawSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRootType '0.2040(Network)
					'Page2
					Return New MfpIPFilteringInfo(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterAdmissionType   '0.2120(Network)
					'Page2
					Return New MfpAdmissionSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIpFilterRejectionType   '0.2100(Network)
					'Page2
					Return New MfpRejectionSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminNetWareType '0.2200(Network) 
					'Page2
					Return New MfpNetwereSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminIppType '0.2070(Network)
					'Page2
					Return New MfpIppSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminFtpType '0.2180(Network)
					'Page2
					Return New MfpFtpSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSnmpType '0.2050(Network)
					'Page2
					Return New MfpSnmpSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminSmbType '0.2080(Network)
					'Page2
					Return New MfpSmbSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminAppleTalkType '0.2090(Network)
					'Page2
					Return New MfpAppleTalkSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminBonjourType '0.2160(Network)
					'Page2
					Return New MfpBonjourSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapType
					Return New MfpLdapSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer1Type
					' The five LDAP server nodes share one view class and differ only in the
					' trailing index, 0 to 4: server 1 gets index 0 and server 5 gets index 4, so
					' a further server node would need its own Case and the next index.
					Return New MfpServerSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo, 0)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer2Type
					Return New MfpServerSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo, 1)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer3Type
					Return New MfpServerSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo, 2)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer4Type
					Return New MfpServerSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo, 3)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminLdapServer5Type
					Return New MfpServerSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo, 4)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailSmtpType
					Return New MfpEmailSmtpSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminEMailPopType
					Return New MfpEmailPopSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTcpSocketType
					Return New MfpTcpSocketSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AdminTimeCompensationType
					Return New MfpTimeCompensationSetting(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
				' Any node type not listed here falls back to the device information view instead
				' of returning Nothing, so every call returns a usable control.
				Case Else
					Return New MfpDeviceInfo(_DeviceManagementInfo, _DeviceInfo, _ParameterInfo)
			End Select

		End Function

		''' <summary>
		''' メニュー選択に従ったビュー更新
		''' </summary>
		''' <param name="targetView"></param>
		''' <param name="_Function"></param>
		Public Sub ReView(ByVal _function As CGsLpPh20PluginTypes.FunctionTreeNodeType, ByVal targetView As AbstractMfpView)

			' Although this is an instance method, it does not touch its own instance state and
			' acts only on targetView.
			Select Case _function
				' Only the authentication root node triggers a refresh here.
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthRootType
					' targetView must really be an MfpAuthSetting, such as the one CreateView
					' returned for AuthRootType; any other view type throws InvalidCastException
					' at this cast.
					CType(targetView, MfpAuthSetting).Refrash()
				' Every other node type lands in this empty branch and returns without changing
				' the view.
				Case Else
			End Select

		End Sub

		''' <summary>
		''' TreeNodeに応じた検索機能の実行
		''' </summary>
		''' <param name="targetView">アクティブなMDIChildで表示しているビューオブジェクト</param>
		''' <param name="objFunctionTreeNodeType">選択されたTreeNodeのFunctionType</param>
		Public Shared Sub OpenFind(ByVal targetView As AbstractMfpView, ByVal objFunctionTreeNodeType As CGsLpPh20PluginTypes.FunctionTreeNodeType)

			' Search is routed for three address list nodes only; any other type, including the
			' authentication nodes, does nothing. Each branch goes through the view's find button
			' with PerformClick, so it runs the same Click handler as a user click, and Windows
			' Forms raises Click from PerformClick only when the button can be selected, that is,
			' when it is enabled and visible.
			Select Case objFunctionTreeNodeType
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressSpeedDialType
					'0.2170-0.2030
					CType(targetView, MfpAbbrSetting).btnFind_AcsD.PerformClick()
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressGroupType
					'0.2170-0.2030
					CType(targetView, MfpGroupSetting).btnFind_AcsD.PerformClick()
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressProgramType
					'0.2170-0.2030
					CType(targetView, MfpProgramKeySetting).btnFind_AcsD.PerformClick()
			End Select
		End Sub

		''' <summary>
		''' TreeNodeに応じたボタン制御
		''' </summary>
		''' <param name="targetView">アクティブなMDIChildで表示しているビューオブジェクト</param>
		''' <param name="objFunctionTreeNodeType">選択されたTreeNodeのFunctionType</param>
		Public Shared Sub ButtonsEnabled(ByVal targetView As AbstractMfpView, ByVal objFunctionTreeNodeType As CGsLpPh20PluginTypes.FunctionTreeNodeType)

			' Lets the host ask the active list view to recompute its own button states; it covers
			' the two authentication list nodes and six address nodes, while root and admin nodes
			' fall through with no effect.
			Select Case objFunctionTreeNodeType
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthAccountType
					'0.1900-0.1890
					CType(targetView, MfpTrackSetting).SetButtonsEnabled()
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthUserType
					'0.1900-0.1890
					CType(targetView, MfpUserSetting).SetButtonsEnabled()
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressSpeedDialType
					'0.2170-0.2030
					CType(targetView, MfpAbbrSetting).SetButtonsEnabled() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressGroupType
					'0.2170-0.2030
					CType(targetView, MfpGroupSetting).SetButtonsEnabled() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressProgramType
					'0.2170-0.2030
					CType(targetView, MfpProgramKeySetting).SetButtonsEnabled() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressTitleType
					'0.2170-0.2030
					CType(targetView, MfpTitleSetting).SetButtonsEnabled() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressTextType
					'0.2170-0.2030
					CType(targetView, MfpTextSetting).SetButtonsEnabled() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressPrefixSuffixType
					'0.2170-0.2030
					CType(targetView, MfpPrefixSuffixSetting).SetButtonsEnabled() '0.2030
			End Select
		End Sub

		''' <summary>
		''' Unlike the node-type helpers, this helper and the five after it take no node type and
		''' cast unconditionally, so the caller must already know which view is active. Any other
		''' view type throws InvalidCastException, and a Nothing view gets past the cast but then
		''' throws NullReferenceException on the member access.
		''' </summary>
		Public Shared Sub TrackListColumnSetting(ByVal targetView As AbstractMfpView)
			CType(targetView, MfpTrackSetting).btnListColumnSetting_AcsD.PerformClick()
		End Sub

		''' <summary>
		''' User counterpart of the account column-setting helper, pressing the same kind of button
		''' on MfpUserSetting.
		''' </summary>
		Public Shared Sub UserListColumnSetting(ByVal targetView As AbstractMfpView)
			CType(targetView, MfpUserSetting).btnListColumnSetting_AcsD.PerformClick()
		End Sub

		''' <summary>
		''' Calls the counter-clearing routine directly rather than through a button, so it runs
		''' whether or not any button on the view is currently enabled or visible.
		''' </summary>
		Public Shared Sub ClearCounterTrack(ByVal targetView As AbstractMfpView)
			CType(targetView, MfpTrackSetting).ClearCounterProcess()
		End Sub

		''' <summary>
		''' User version of the counter clear; it is a direct call with the same unconditional cast.
		''' </summary>
		Public Shared Sub ClearCounterUser(ByVal targetView As AbstractMfpView)
			CType(targetView, MfpUserSetting).ClearCounterProcess()
		End Sub

		''' <summary>
		''' Counter limit setting for the account view, called directly in the same way as the clear
		''' helpers.
		''' </summary>
		Public Shared Sub CounterLimitSettingTrack(ByVal targetView As AbstractMfpView)
			CType(targetView, MfpTrackSetting).CounterLimitSettingProcess()
		End Sub

		''' <summary>
		''' User version of the counter limit setting, again a direct call on an unconditionally
		''' cast view.
		''' </summary>
		Public Shared Sub CounterLimitSettingUser(ByVal targetView As AbstractMfpView)
			CType(targetView, MfpUserSetting).CounterLimitSettingProcess()
		End Sub

		''' <summary>
		''' TreeNodeに応じた新規作成機能の実行
		''' </summary>
		''' <param name="targetView">アクティブなMDIChildで表示しているビューオブジェクト</param>
		''' <param name="objFunctionTreeNodeType">選択されたTreeNodeのFunctionType</param>
		Public Shared Sub OpenAdd(ByVal targetView As AbstractMfpView, ByVal objFunctionTreeNodeType As CGsLpPh20PluginTypes.FunctionTreeNodeType)

			' Add is routed only for the two authentication list views; the address nodes are not
			' listed, so an add request on an address node does nothing here.
			Select Case objFunctionTreeNodeType
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthAccountType
					'0.1900-0.1890
					CType(targetView, MfpTrackSetting).btnAdd_AcsD.PerformClick()
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthUserType
					'0.1900-0.1890
					CType(targetView, MfpUserSetting).btnAdd_AcsD.PerformClick()
			End Select
		End Sub

		''' <summary>
		''' TreeNodeに応じた編集機能の実行
		''' </summary>
		''' <param name="targetView">アクティブなMDIChildで表示しているビューオブジェクト</param>
		''' <param name="objFunctionTreeNodeType">選択されたTreeNodeのFunctionType</param>
		Public Shared Sub OpenEdit(ByVal targetView As AbstractMfpView, ByVal objFunctionTreeNodeType As CGsLpPh20PluginTypes.FunctionTreeNodeType)
			' Edit covers the same eight node types as ButtonsEnabled, each through the view's
			' edit button, so it is subject to the enabled-and-visible condition of PerformClick.
			Select Case objFunctionTreeNodeType
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthAccountType
					'0.1900-0.1890
					CType(targetView, MfpTrackSetting).btnEdit_AcsD.PerformClick()
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthUserType
					'0.1900-0.1890
					CType(targetView, MfpUserSetting).btnEdit_AcsD.PerformClick()
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressSpeedDialType
					'0.2170-0.2030
					CType(targetView, MfpAbbrSetting).btnEdit_AcsD.PerformClick() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressGroupType
					'0.2170-0.2030
					CType(targetView, MfpGroupSetting).btnEdit_AcsD.PerformClick() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressProgramType
					'0.2170-0.2030
					CType(targetView, MfpProgramKeySetting).btnEdit_AcsD.PerformClick() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressTitleType
					'0.2170-0.2030
					CType(targetView, MfpTitleSetting).btnEdit_AcsD.PerformClick() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressTextType
					'0.2170-0.2030
					CType(targetView, MfpTextSetting).btnEdit_AcsD.PerformClick() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressPrefixSuffixType
					'0.2170-0.2030
					CType(targetView, MfpPrefixSuffixSetting).btnEdit_AcsD.PerformClick() '0.2030
			End Select

		End Sub

		''' <summary>
		''' TreeNodeに応じた項目削除の実行
		''' </summary>
		''' <param name="targetView">アクティブなMDIChildで表示しているビューオブジェクト</param>
		''' <param name="objFunctionTreeNodeType">選択されたTreeNodeのFunctionType</param>
		Public Shared Sub RemoveItem(ByVal targetView As AbstractMfpView, ByVal objFunctionTreeNodeType As CGsLpPh20PluginTypes.FunctionTreeNodeType)
			' Delete uses the same eight node types as OpenEdit; these button members end in _Acs,
			' whereas the find, add and edit buttons end in _AcsD.
			Select Case objFunctionTreeNodeType
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthAccountType
					'0.1900-0.1890
					CType(targetView, MfpTrackSetting).btnDelete_Acs.PerformClick()
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthUserType
					'0.1900-0.1890
					CType(targetView, MfpUserSetting).btnDelete_Acs.PerformClick()
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressSpeedDialType
					'0.2170-0.2030
					CType(targetView, MfpAbbrSetting).btnDelete_Acs.PerformClick() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressGroupType
					'0.2170-0.2030
					CType(targetView, MfpGroupSetting).btnDelete_Acs.PerformClick() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressProgramType
					'0.2170-0.2030
					CType(targetView, MfpProgramKeySetting).btnDelete_Acs.PerformClick() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressTitleType
					'0.2170-0.2030
					CType(targetView, MfpTitleSetting).btnDelete_Acs.PerformClick() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressTextType
					'0.2170-0.2030
					CType(targetView, MfpTextSetting).btnDelete_Acs.PerformClick() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressPrefixSuffixType
					'0.2170-0.2030
					CType(targetView, MfpPrefixSuffixSetting).btnDelete_Acs.PerformClick() '0.2030
			End Select
		End Sub

		''' <summary>
		''' TreeNodeに応じた項目のコピーを実行
		''' </summary>
		''' <param name="targetView">アクティブなMDIChildで表示しているビューオブジェクト</param>
		''' <param name="objFunctionTreeNodeType">選択されたTreeNodeのFunctionType</param>
		Public Shared Sub CopyItem(ByVal targetView As AbstractMfpView, ByVal objFunctionTreeNodeType As CGsLpPh20PluginTypes.FunctionTreeNodeType)
			' Copy clicks the copy buttons of the three address list nodes but calls CopyProcess
			' directly for the two authentication nodes, so only the address branches depend on
			' the button being enabled and visible.
			Select Case objFunctionTreeNodeType
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressSpeedDialType
					'0.2170-0.2030
					CType(targetView, MfpAbbrSetting).btnCopy_Acs.PerformClick() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressGroupType
					'0.2170-0.2030
					CType(targetView, MfpGroupSetting).btnCopy_Acs.PerformClick() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressProgramType
					'0.2170-0.2030
					CType(targetView, MfpProgramKeySetting).btnCopy_Acs.PerformClick() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthAccountType
					'0.1900-0.1890
					CType(targetView, MfpTrackSetting).CopyProcess()
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthUserType
					'0.1900-0.1890
					CType(targetView, MfpUserSetting).CopyProcess()
			End Select
		End Sub

		''' <summary>
		''' TreeNodeに応じた項目の貼り付けを実行
		''' </summary>
		''' <param name="targetView">アクティブなMDIChildで表示しているビューオブジェクト</param>
		''' <param name="objFunctionTreeNodeType">選択されたTreeNodeのFunctionType</param>
		Public Shared Sub PasteItem(ByVal targetView As AbstractMfpView, ByVal objFunctionTreeNodeType As CGsLpPh20PluginTypes.FunctionTreeNodeType)
			' Paste mirrors CopyItem branch for branch, with the same five node types, button
			' clicks for address nodes and direct PasteProcess calls for authentication nodes; any
			' change to one list should be matched in the other.
			Select Case objFunctionTreeNodeType
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressSpeedDialType
					'0.2170-0.2030
					CType(targetView, MfpAbbrSetting).btnPaste_Acs.PerformClick() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressGroupType
					'0.2170-0.2030
					CType(targetView, MfpGroupSetting).btnPaste_Acs.PerformClick() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressProgramType
					'0.2170-0.2030
					CType(targetView, MfpProgramKeySetting).btnPaste_Acs.PerformClick() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthAccountType
					'0.1900-0.1890
					CType(targetView, MfpTrackSetting).PasteProcess()
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AuthUserType
					'0.1900-0.1890
					CType(targetView, MfpUserSetting).PasteProcess()
			End Select
		End Sub

		''' <summary>
		''' TreeNodeに応じた項目に既定の設定を実行
		''' </summary>
		''' <param name="targetView">アクティブなMDIChildで表示しているビューオブジェクト</param>
		''' <param name="objFunctionTreeNodeType">選択されたTreeNodeのFunctionType</param>
		Public Shared Sub SetDefaultItem(ByVal targetView As AbstractMfpView, ByVal objFunctionTreeNodeType As CGsLpPh20PluginTypes.FunctionTreeNodeType)
			' A default setting action exists only for the title and text nodes; every other node
			' type, including prefix and suffix, does nothing.
			Select Case objFunctionTreeNodeType
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressTitleType
					'0.2170-0.2030
					CType(targetView, MfpTitleSetting).btnDefaultSetting_Acs.PerformClick() '0.2030
				Case CGsLpPh20PluginTypes.FunctionTreeNodeType.AddressTextType
					'0.2170-0.2030
					CType(targetView, MfpTextSetting).btnDefaultSetting_Acs.PerformClick() '0.2030
			End Select
		End Sub

		''' <summary>
		''' Redisplays the address root view's data; the cast is unconditional, so the active view
		''' must be an MfpAddressInfo.
		''' </summary>
		Public Shared Sub DataViewAddress(ByVal targetView As AbstractMfpView)
			CType(targetView, MfpAddressInfo).DispData()
		End Sub

		''' <summary>
		''' blnImport is passed straight through to the speed dial view's list refresh; what it
		''' changes is decided inside that view.
		''' </summary>
		Public Shared Sub ListViewAbbr(ByVal targetView As AbstractMfpView, ByVal blnImport As Boolean)
			CType(targetView, MfpAbbrSetting).DispListView(blnImport)
		End Sub

		''' <summary>
		''' Redisplays the account list; like the other list helpers, it requires the matching view
		''' class and does no type check of its own.
		''' </summary>
		Public Shared Sub ListViewTrack(ByVal targetView As AbstractMfpView)
			CType(targetView, MfpTrackSetting).DispListView()
		End Sub

		''' <summary>
		''' Redisplays the user list on MfpUserSetting.
		''' </summary>
		Public Shared Sub ListViewUser(ByVal targetView As AbstractMfpView)
			CType(targetView, MfpUserSetting).DispListView()
		End Sub

		''' <summary>
		''' Redisplays the group list on MfpGroupSetting, the view that CreateView builds for the
		''' address group node.
		''' </summary>
		Public Shared Sub ListViewGroupAbbr(ByVal targetView As AbstractMfpView)
			CType(targetView, MfpGroupSetting).DispListView()
		End Sub

		''' <summary>
		''' Redisplays the program key list on MfpProgramKeySetting.
		''' </summary>
		Public Shared Sub ListViewProgramKey(ByVal targetView As AbstractMfpView)
			CType(targetView, MfpProgramKeySetting).DispListView()
		End Sub

		''' <summary>
		''' Returns the count exactly as the speed dial view reports it; this helper adds no checks,
		''' so any range is the view's own.
		''' </summary>
		Public Shared Function AllEmptyCountAbbr(ByVal targetView As AbstractMfpView) As Integer
			Return CType(targetView, MfpAbbrSetting).GetAllEmptyCount()
		End Function

		''' <summary>
		''' Returns the speed dial view's own later-empty count unchanged, under the same
		''' unconditional cast.
		''' </summary>
		Public Shared Function LaterEmptyCountAbbr(ByVal targetView As AbstractMfpView) As Integer
			Return CType(targetView, MfpAbbrSetting).GetLaterEmptyCount()
		End Function

		''' <summary>
		''' Returns the selected row as the speed dial view computes it; no conversion or bounds
		''' check is applied here.
		''' </summary>
		Public Shared Function GetSelectRowAbbr(ByVal targetView As AbstractMfpView) As Integer
			Return CType(targetView, MfpAbbrSetting).GetSelectRow()
		End Function

		''' <summary>
		''' intTargetRow is forwarded without any range check, so any validation of the row index
		''' has to happen inside the speed dial view.
		''' </summary>
		Public Shared Sub SetFocusRowAbbr(ByVal targetView As AbstractMfpView, ByVal intTargetRow As Integer)
			CType(targetView, MfpAbbrSetting).SetFocusRow(intTargetRow)
		End Sub

		''' <summary>
		''' Reads back the speed dial view's focused row, which pairs with SetFocusRowAbbr when a
		''' caller restores focus after refreshing the list.
		''' </summary>
		Public Shared Function GetFocusRowAbbr(ByVal targetView As AbstractMfpView) As Integer
			Return CType(targetView, MfpAbbrSetting).GetFocusRow()
		End Function

	End Class
End Namespace
