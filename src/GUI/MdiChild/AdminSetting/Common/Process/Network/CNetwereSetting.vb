' Per-item helpers for the NetWare admin-setting panel, built the same way as the LDAP helper.
' Each method casts the generic control to MfpNetwereSetting. It then maps a TypeAdminSetting key
' to one of twelve children covering IPX, frame type, user authentication, print mode, the first
' pServer entry and the first NPrinter entry. The pServer password key appears in every Select but
' has no child of its own. Instead, InitControl gives the password definition to the server-name
' control, and GetDefaultData feeds the stored password into that control's combined value.
' Defaults come from the original CDeviceAdminSetting, and definitions come from Validater.
Option Strict Off
Option Explicit On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Namespace GUI.MdiChild.AdminSetting.Common.Process.Network
    ''' <summary>
    ''' Every member is Shared and works only on the control and settings objects passed in, so
    ''' calls share no state beyond those arguments.
    ''' </summary>
    Public Class CNetwereSetting

        ''' <summary>
        ''' 設定内容をコントロールから取得する
        ''' </summary>
        ''' <param name="objControl">対象のコントロール</param>
        ''' <param name="enmType">項目</param>
        ''' <returns>ユーザーが設定した内容</returns>
        ''' <remarks></remarks>
        Public Shared Function GetDisplayData(ByVal objControl As System.Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting) As String
            Dim strData As String = ""
            ' Thirteen keys are matched here. An unlisted key, like the password key, leaves
            ' strData as "".
            Dim ctlControl As MfpNetwereSetting = GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlIPXSettingEnable
                    strData = ctlControl.ctlIPXSettingEnable.GetValue()
                Case CConst.TypeAdminSetting.ctlNetworkSettingFrameType
                    strData = ctlControl.ctlNetworkSettingFrameType.GetValue()
                Case CConst.TypeAdminSetting.ctlUserAuthenticationSetting
                    strData = ctlControl.ctlUserAuthenticationSetting.GetValue()
                Case CConst.TypeAdminSetting.ctlNetWarePrintMode
                    strData = ctlControl.ctlNetWarePrintMode.GetValue()
                Case CConst.TypeAdminSetting.ctlPServerServerName
                    strData = ctlControl.ctlPServerServerName.GetValue()
                ' The password has no child control on this panel, so this key returns an empty
                ' string. The password travels inside ctlPServerServerName, which InitControl and
                ' GetDefaultData set up with it.
                Case CConst.TypeAdminSetting.ctlPServerPassword
                    '処理なし
                Case CConst.TypeAdminSetting.ctlPServerQueueScanRate
                    strData = ctlControl.ctlPServerQueueScanRate.GetValue()
                Case CConst.TypeAdminSetting.ctlPServerMode
                    strData = ctlControl.ctlPServerMode.GetValue()
                Case CConst.TypeAdminSetting.ctlPServerFileServer
                    strData = ctlControl.ctlPServerFileServer.GetValue()
                Case CConst.TypeAdminSetting.ctlPServerNdsContext
                    strData = ctlControl.ctlPServerNdsContext.GetValue()
                Case CConst.TypeAdminSetting.ctlPServerNdsTree
                    strData = ctlControl.ctlPServerNdsTree.GetValue()
                Case CConst.TypeAdminSetting.ctlNPrinterPrinterName
                    strData = ctlControl.ctlNPrinterPrinterName.GetValue()
                Case CConst.TypeAdminSetting.ctlNPrinterPrinterNo
                    strData = ctlControl.ctlNPrinterPrinterNo.GetValue()
            End Select
            ctlControl = Nothing
            Return strData
        End Function

        ''' <summary>
        ''' 表示されている設定内容をコントロールから取得する
        ''' </summary>
        ''' <param name="objControl">対象のコントロール</param>
        ''' <param name="enmType">項目</param>
        ''' <returns>表示されている文字列</returns>
        ''' <remarks></remarks>
        Public Shared Function GetDisplayValue(ByVal objControl As System.Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting) As String
            Dim strData As String = ""
            ' This reads GetText instead of GetValue, so the result is the children's shown text.
            ' The password key and unlisted keys still give "".
            Dim ctlControl As MfpNetwereSetting = GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlIPXSettingEnable
                    strData = ctlControl.ctlIPXSettingEnable.GetText
                Case CConst.TypeAdminSetting.ctlNetworkSettingFrameType
                    strData = ctlControl.ctlNetworkSettingFrameType.GetText
                Case CConst.TypeAdminSetting.ctlUserAuthenticationSetting
                    strData = ctlControl.ctlUserAuthenticationSetting.GetText
                Case CConst.TypeAdminSetting.ctlNetWarePrintMode
                    strData = ctlControl.ctlNetWarePrintMode.GetText
                Case CConst.TypeAdminSetting.ctlPServerServerName
                    strData = ctlControl.ctlPServerServerName.GetText
                Case CConst.TypeAdminSetting.ctlPServerPassword
                    '処理なし
                Case CConst.TypeAdminSetting.ctlPServerQueueScanRate
                    strData = ctlControl.ctlPServerQueueScanRate.GetText
                Case CConst.TypeAdminSetting.ctlPServerMode
                    strData = ctlControl.ctlPServerMode.GetText
                Case CConst.TypeAdminSetting.ctlPServerFileServer
                    strData = ctlControl.ctlPServerFileServer.GetText
                Case CConst.TypeAdminSetting.ctlPServerNdsContext
                    strData = ctlControl.ctlPServerNdsContext.GetText
                Case CConst.TypeAdminSetting.ctlPServerNdsTree
                    strData = ctlControl.ctlPServerNdsTree.GetText
                Case CConst.TypeAdminSetting.ctlNPrinterPrinterName
                    strData = ctlControl.ctlNPrinterPrinterName.GetText
                Case CConst.TypeAdminSetting.ctlNPrinterPrinterNo
                    strData = ctlControl.ctlNPrinterPrinterNo.GetText
            End Select
            ctlControl = Nothing
            Return strData
        End Function


        ''' <summary>
        ''' 対象となるコントロールを取得
        ''' </summary>
        ''' <param name="objControl">対象となるコントロール</param>
        ''' <param name="enmType">項目種別</param>
        ''' <returns>取得結果</returns>
        ''' <remarks></remarks>
        Public Shared Function GetControl(ByVal objControl As System.Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting) As System.Windows.Forms.Control
            Dim ctlControl As MfpNetwereSetting = GetControlType(objControl)
            ' Every listed key except the password returns immediately. The password case has no
            ' Return, so it falls out of the Select to Return Nothing, just like an unknown key.
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlIPXSettingEnable
                    Return ctlControl.ctlIPXSettingEnable
                Case CConst.TypeAdminSetting.ctlNetworkSettingFrameType
                    Return ctlControl.ctlNetworkSettingFrameType
                Case CConst.TypeAdminSetting.ctlUserAuthenticationSetting
                    Return ctlControl.ctlUserAuthenticationSetting
                Case CConst.TypeAdminSetting.ctlNetWarePrintMode
                    Return ctlControl.ctlNetWarePrintMode
                Case CConst.TypeAdminSetting.ctlPServerServerName
                    Return ctlControl.ctlPServerServerName
                Case CConst.TypeAdminSetting.ctlPServerPassword
                    '処理なし
                Case CConst.TypeAdminSetting.ctlPServerQueueScanRate
                    Return ctlControl.ctlPServerQueueScanRate
                Case CConst.TypeAdminSetting.ctlPServerMode
                    Return ctlControl.ctlPServerMode
                Case CConst.TypeAdminSetting.ctlPServerFileServer
                    Return ctlControl.ctlPServerFileServer
                Case CConst.TypeAdminSetting.ctlPServerNdsContext
                    Return ctlControl.ctlPServerNdsContext
                Case CConst.TypeAdminSetting.ctlPServerNdsTree
                    Return ctlControl.ctlPServerNdsTree
                Case CConst.TypeAdminSetting.ctlNPrinterPrinterName
                    Return ctlControl.ctlNPrinterPrinterName
                Case CConst.TypeAdminSetting.ctlNPrinterPrinterNo
                    Return ctlControl.ctlNPrinterPrinterNo
            End Select
            ctlControl = Nothing
            Return Nothing
        End Function

        ''' <summary>設定内容の初期値を取得する</summary>
        Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As CDeviceAdminSetting, ByVal enmType As CConst.TypeAdminSetting, ByVal objControl As System.Windows.Forms.Control) As String
            Dim strData As String = ""
            ' Fully qualified to pick the data-object CNetWare, which holds the device's original
            ' values. The imported DeviceInfoDetail namespace also declares a CNetWare, used for
            ' definitions.
            Dim objNetWare As Global.DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.CNetWare = objOriginalDeviceAdminSetting.NetworkSetting.NetWare
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlIPXSettingEnable
                    ' The IPX flag, and the authentication flag two cases below, are converted
                    ' with ToString. These defaults are therefore the text form of whatever type
                    ' those properties have.
                    strData = objNetWare.IsEnableIpx.ToString
                Case CConst.TypeAdminSetting.ctlNetworkSettingFrameType
                    strData = objNetWare.FrameType
                Case CConst.TypeAdminSetting.ctlUserAuthenticationSetting
                    strData = objNetWare.IsEnableAuthenticationSystem.ToString
                Case CConst.TypeAdminSetting.ctlNetWarePrintMode
                    ' Print mode is not a single field. The control's CreateValueList merges the
                    ' NetWare enable flag with the print mode into one value, which is why
                    ' objControl is needed here.
                    strData = GetControlType(objControl).ctlNetWarePrintMode.CreateValueList(objNetWare.IsEnable, objNetWare.PrintMode)
                Case CConst.TypeAdminSetting.ctlPServerServerName
                    ' The server-name value likewise bundles three things through the control: the
                    ' first pServer's name, its password-enabled flag and its password. This is
                    ' how the stored password reaches the screen, since its own key returns "".
                    strData = GetControlType(objControl).ctlPServerServerName.CreateValueList( _
                            objNetWare.PServerList(0).Name _
                            , objNetWare.PServerList(0).IsPasswordEnable _
                            , objNetWare.PServerList(0).Password)
                Case CConst.TypeAdminSetting.ctlPServerPassword
                    '処理なし
                Case CConst.TypeAdminSetting.ctlPServerQueueScanRate
                    ' Only entry 0 of PServerList is read, for this key and the four after it, so
                    ' the list must hold at least one pServer. Any non-String property value is
                    ' converted to text implicitly, which Option Strict Off permits.
                    strData = objNetWare.PServerList(0).QueueScanRate
                Case CConst.TypeAdminSetting.ctlPServerMode
                    strData = objNetWare.PServerList(0).Mode
                Case CConst.TypeAdminSetting.ctlPServerFileServer
                    strData = objNetWare.PServerList(0).FileServer
                Case CConst.TypeAdminSetting.ctlPServerNdsContext
                    strData = objNetWare.PServerList(0).Context
                Case CConst.TypeAdminSetting.ctlPServerNdsTree
                    strData = objNetWare.PServerList(0).Tree
                Case CConst.TypeAdminSetting.ctlNPrinterPrinterName
                    ' Only the first NPrinter entry is used, so NPrinterList must hold at least
                    ' one. The printer number is read from NumberValue and turned into text.
                    strData = objNetWare.NPrinterList(0).Name
                Case CConst.TypeAdminSetting.ctlNPrinterPrinterNo
                    strData = objNetWare.NPrinterList(0).NumberValue.ToString
            End Select
            objNetWare = Nothing

            Return strData

        End Function

        ''' <summary>
        ''' コントロールクリック時に対象のパネルを表示する
        ''' </summary>
        ''' <param name="objControl">対象のコントロール</param>
        ''' <param name="enmType">パネル種別</param>
        ''' <remarks></remarks>
        Public Shared Sub VisibleTargetPanel(ByVal objControl As System.Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting)
            Dim ctlControl As MfpNetwereSetting = GetControlType(objControl)
            ' This only shows the selected child and hides nothing else. The password key changes
            ' no visibility because it has no child.
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlIPXSettingEnable
                    ctlControl.ctlIPXSettingEnable.Visible = True
                Case CConst.TypeAdminSetting.ctlNetworkSettingFrameType
                    ctlControl.ctlNetworkSettingFrameType.Visible = True
                Case CConst.TypeAdminSetting.ctlUserAuthenticationSetting
                    ctlControl.ctlUserAuthenticationSetting.Visible = True
                Case CConst.TypeAdminSetting.ctlNetWarePrintMode
                    ctlControl.ctlNetWarePrintMode.Visible = True
                Case CConst.TypeAdminSetting.ctlPServerServerName
                    ctlControl.ctlPServerServerName.Visible = True
                Case CConst.TypeAdminSetting.ctlPServerPassword
                    '処理なし
                Case CConst.TypeAdminSetting.ctlPServerQueueScanRate
                    ctlControl.ctlPServerQueueScanRate.Visible = True
                Case CConst.TypeAdminSetting.ctlPServerMode
                    ctlControl.ctlPServerMode.Visible = True
                Case CConst.TypeAdminSetting.ctlPServerFileServer
                    ctlControl.ctlPServerFileServer.Visible = True
                Case CConst.TypeAdminSetting.ctlPServerNdsContext
                    ctlControl.ctlPServerNdsContext.Visible = True
                Case CConst.TypeAdminSetting.ctlPServerNdsTree
                    ctlControl.ctlPServerNdsTree.Visible = True
                Case CConst.TypeAdminSetting.ctlNPrinterPrinterName
                    ctlControl.ctlNPrinterPrinterName.Visible = True
                Case CConst.TypeAdminSetting.ctlNPrinterPrinterNo
                    ctlControl.ctlNPrinterPrinterNo.Visible = True
            End Select
            ctlControl = Nothing
        End Sub

        ''' <summary>画面情報をオブジェクトに設定する</summary>
        Public Shared Sub GUIToObject(ByVal objControl As System.Windows.Forms.Control, ByRef objDeviceAdminSetting As CDeviceAdminSetting)
            ' The panel's own GUIToObject writes the NetWare screen values into
            ' objDeviceAdminSetting; this wrapper only casts and forwards.
            GetControlType(objControl).GUIToObject(objDeviceAdminSetting)
        End Sub

        ''' <summary>コントロールを初期化する</summary>
        Public Shared Sub InitControl(ByVal objControl As System.Windows.Forms.Control, ByVal objParameterInfo As CParameterInfo)
            ' Every child gets the panel's shared ToolTip1 and objParameterInfo. The two switches
            ' take caption pairs from the parameter info: on/off for IPX, manage on/off for user
            ' authentication. Frame type and pServer mode take a definition plus a CAdmin item
            ' list. Print mode also gets use/not-use captions and a resource column title. The
            ' server-name control is the only one given two definitions, name and password. Queue
            ' scan rate and printer number use ControlType.OnlyNumeric and the other text boxes
            ' use ControlType.All. The printer number passes MsgFuncAUTO where the other text
            ' boxes pass False.
            Dim ctlControl As MfpNetwereSetting = GetControlType(objControl)
            'IPX/SPX
            ctlControl.ctlIPXSettingEnable. _
                InitControl(objParameterInfo.OnMessage, objParameterInfo.OffMessage, ctlControl.ToolTip1, objParameterInfo, True)
            'フレームタイプ
            ctlControl.ctlNetworkSettingFrameType. _
                   InitControl( _
                    GetDefineItem(CConst.TypeAdminSetting.ctlNetworkSettingFrameType), _
                    CAdmin.GetNetworkSettingFrameTypeItemList, _
                    ctlControl.ToolTip1, _
                    objParameterInfo, True)
            'ユーザー認証システム
            ctlControl.ctlUserAuthenticationSetting. _
                InitControl(objParameterInfo.ManageOnMessage, objParameterInfo.ManageOffMessage, ctlControl.ToolTip1, objParameterInfo, True)
            'NetWarePrintMode
            ctlControl.ctlNetWarePrintMode. _
                    InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlNetWarePrintMode), CAdmin.GetNetWarePrintModeItemList, ctlControl.ToolTip1, objParameterInfo, objParameterInfo.DoUseMessage, objParameterInfo.DoNotUseMessage, _
                            CResource.GetResource("ColumnName_NetWarePrintMode", "", ""), True, True)
            'pServer Name
            ctlControl.ctlPServerServerName. _
                    InitControl( _
                    GetDefineItem(CConst.TypeAdminSetting.ctlPServerServerName), _
                    GetDefineItem(CConst.TypeAdminSetting.ctlPServerPassword), _
                    ctlControl.ToolTip1, _
                    objParameterInfo, CResource.GetResource("ColumnName_PServerServerName", "", ""), True)
            'pServerキュースキャンレート[秒]
            ctlControl.ctlPServerQueueScanRate. _
                   InitControl( _
                   GetDefineItem(CConst.TypeAdminSetting.ctlPServerQueueScanRate), _
                   UserComponent.PsaInputText.ControlType.OnlyNumeric, _
                   ctlControl.ToolTip1, objParameterInfo, False, True)
            'pServerモード
            ctlControl.ctlPServerMode. _
                    InitControl( _
                    GetDefineItem(CConst.TypeAdminSetting.ctlPServerMode), _
                    CAdmin.GetPServerModeItemList, _
                    ctlControl.ToolTip1, objParameterInfo, True)
            'pServerファイルサーバー
            ctlControl.ctlPServerFileServer. _
                    InitControl( _
                    GetDefineItem(CConst.TypeAdminSetting.ctlPServerFileServer), _
                    UserComponent.PsaInputText.ControlType.All, _
                    ctlControl.ToolTip1, objParameterInfo, _
                    False, True)
            'NDS/DSコンテキスト
            ctlControl.ctlPServerNdsContext. _
                    InitControl( _
                    GetDefineItem(CConst.TypeAdminSetting.ctlPServerNdsContext), _
                    UserComponent.PsaInputText.ControlType.All, _
                    ctlControl.ToolTip1, objParameterInfo, False, True)
            'NDS/DSツリー
            ctlControl.ctlPServerNdsTree. _
                    InitControl( _
                    GetDefineItem(CConst.TypeAdminSetting.ctlPServerNdsTree), _
                    UserComponent.PsaInputText.ControlType.All, _
                    ctlControl.ToolTip1, objParameterInfo, False, True)
            'NPrinter名
            ctlControl.ctlNPrinterPrinterName. _
                    InitControl( _
                    GetDefineItem(CConst.TypeAdminSetting.ctlNPrinterPrinterName), _
                    UserComponent.PsaInputText.ControlType.All, _
                    ctlControl.ToolTip1, objParameterInfo, False, True)
            'NPrinter番号
            ctlControl.ctlNPrinterPrinterNo. _
                    InitControl( _
                    GetDefineItem(CConst.TypeAdminSetting.ctlNPrinterPrinterNo), _
                    UserComponent.PsaInputText.ControlType.OnlyNumeric, _
                    ctlControl.ToolTip1, objParameterInfo, objParameterInfo.MsgFuncAUTO, True)
            ctlControl = Nothing
        End Sub

        ''' <summary>項目に対するパラメータを取得する</summary>
        Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As CDefineItem
            ' Definitions come from Validater's DefDeviceInfoDetail_NetWare, fully qualified to
            ' avoid clashing with the data-object CNetWare. The pServer and NPrinter items come
            ' from a single PServer or NPrinter member, not an indexed entry, so one definition
            ' serves the entry the screen edits. Unlike the other Selects, the password key
            ' returns a real item here, which InitControl passes to the server-name control.
            Dim objNetWare As Global.DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.CNetWare = Validater.DefDeviceInfoDetail_NetWare
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlIPXSettingEnable
                    Return objNetWare.EnableIpx
                Case CConst.TypeAdminSetting.ctlNetworkSettingFrameType
                    Return objNetWare.FrameType
                Case CConst.TypeAdminSetting.ctlUserAuthenticationSetting
                    Return objNetWare.EnableAuthenticationSystem
                Case CConst.TypeAdminSetting.ctlNetWarePrintMode
                    Return objNetWare.PrintMode
                Case CConst.TypeAdminSetting.ctlPServerServerName
                    Return objNetWare.PServerList.PServer.Name
                Case CConst.TypeAdminSetting.ctlPServerPassword
                    Return objNetWare.PServerList.PServer.Password
                Case CConst.TypeAdminSetting.ctlPServerQueueScanRate
                    Return objNetWare.PServerList.PServer.QueueScanRate
                Case CConst.TypeAdminSetting.ctlPServerMode
                    Return objNetWare.PServerList.PServer.Mode
                Case CConst.TypeAdminSetting.ctlPServerFileServer
                    Return objNetWare.PServerList.PServer.FileServer
                Case CConst.TypeAdminSetting.ctlPServerNdsContext
                    Return objNetWare.PServerList.PServer.Context
                Case CConst.TypeAdminSetting.ctlPServerNdsTree
                    Return objNetWare.PServerList.PServer.Tree
                Case CConst.TypeAdminSetting.ctlNPrinterPrinterName
                    Return objNetWare.NPrinterList.NPrinter.Name
                Case CConst.TypeAdminSetting.ctlNPrinterPrinterNo
                    Return objNetWare.NPrinterList.NPrinter.Number
            End Select
            objNetWare = Nothing
            ' This is reached only for a key outside the thirteen listed, because each case above
            ' returns.
            Return Nothing
        End Function


        ''' <summary>コントロールを変換する</summary>
        ''' <param name="objControl">対象のコントロール</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function GetControlType(ByVal objControl As System.Windows.Forms.Control) As MfpNetwereSetting
            ' CType throws InvalidCastException for any control that is not an MfpNetwereSetting.
            ' A Nothing input yields Nothing, which fails only when a caller's matched case
            ' touches one of its members.
            Return CType(objControl, MfpNetwereSetting)

        End Function
    End Class

End Namespace
