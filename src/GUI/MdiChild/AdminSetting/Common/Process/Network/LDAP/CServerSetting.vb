' Serves as the static bridge between the LDAP server settings screen (an MfpServerSetting
' control) and the device admin-setting data, keyed by TypeAdminSetting item values. InitControl
' prepares each child input using definitions from GetDefineItem and the parameter info.
' GetDefaultData pulls one server entry's stored values from the original settings. GetDisplayData
' and GetDisplayValue read the children back. GetControl and VisibleTargetPanel act on one child,
' and GUIToObject hands the write-back to the control itself. Every public method casts the passed
' control first, so callers must pass an MfpServerSetting; item types not handled here yield an
' empty string or Nothing.
Imports DRADEVIO.bt.psa.v2.DataObject
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.LDAP

Namespace GUI.MdiChild.AdminSetting.Common.Process.Network.LDAP

    ''' <summary>
    ''' ServerSettingクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CServerSetting

#Region "Display"
        ''' <summary>
        ''' コントロールタイプの取得
        ''' </summary>
        ''' <param name="objControl">UserControl</param>
        ''' <returns>NetworkSettingコントロール</returns>
        ''' <remarks>
        ''' <para>Histroy:  2011/08/09 Create</para>
        ''' </remarks>
        Private Shared Function GetControlType(ByVal objControl As Control) As MfpServerSetting
            ' CType fails with an InvalidCastException when the control is another type. Nothing
            ' passes through as Nothing, and the caller's next member access then fails instead.
            Return CType(objControl, MfpServerSetting)
        End Function

        ''' <summary>
        ''' コントロールからデータを取得する
        ''' </summary>
        '''<param name="objControl">対象コントロール</param>
        '''<param name="enmType">コントロールタイプ</param>
        ''' <returns>モードを表す文字列</returns>
        ''' <remarks>
        ''' <para>Histroy:  2011/08/09 Create</para>
        ''' </remarks>
        Public Shared Function GetDisplayData(ByVal objControl As Control, ByVal enmType As TypeAdminSetting) As String

            ' Any item type without a case below, including ctlLdapSslPortNo, returns this empty
            ' string unchanged.
            Dim strResult As String = ""

            Dim objLdapSetting As MfpServerSetting = GetControlType(objControl)

            ' This list reads each child's GetValue, while GetDisplayValue reads GetText from the
            ' same ten children. A new LDAP item therefore needs a case in both methods, and in
            ' GetControl, VisibleTargetPanel, GetDefaultData and GetDefineItem as well.
            Select Case enmType
                Case TypeAdminSetting.ctlLdapServerName
                    strResult = objLdapSetting.ctlLdapServerName.GetValue()
                Case TypeAdminSetting.ctlLdapServerAddress
                    strResult = objLdapSetting.ctlLdapServerAddress.GetValue()
                Case TypeAdminSetting.ctlLdapPortNo
                    strResult = objLdapSetting.ctlLdapPortNo.GetValue()
                Case TypeAdminSetting.ctlLdapSslOn
                    strResult = objLdapSetting.ctlLdapSslOn.GetValue()
                Case TypeAdminSetting.ctlLdapSearchBase
                    strResult = objLdapSetting.ctlLdapSearchBase.GetValue()
                Case TypeAdminSetting.ctlLdapMaxResult
                    strResult = objLdapSetting.ctlLdapMaxResult.GetValue()
                Case TypeAdminSetting.ctlLdapAuthSetting
                    strResult = objLdapSetting.ctlLdapAuthSetting.GetValue()
                Case TypeAdminSetting.ctlLdapServerAuthMethod
                    strResult = objLdapSetting.ctlLdapServerAuthMethod.GetValue()
                Case TypeAdminSetting.ctlLdapReferral
                    strResult = objLdapSetting.ctlLdapReferral.GetValue()
                Case TypeAdminSetting.ctlLdapTimeOut
                    strResult = objLdapSetting.ctlLdapTimeOut.GetValue()
            End Select

            ' This only drops the local reference; the control and its children stay as they were.
            objLdapSetting = Nothing
            Return strResult

        End Function


        ''' <summary>
        ''' コントロールから値を取得する
        ''' </summary>
        '''<param name="objControl">対象コントロール</param>
        '''<param name="enmType">コントロールタイプ</param>
        ''' <returns>モードを表す文字列</returns>
        ''' <remarks>
        ''' <para>Histroy:  2011/08/09 Create</para>
        ''' </remarks>
        Public Shared Function GetDisplayValue(ByVal objControl As Control, ByVal enmType As TypeAdminSetting) As String

            Dim strResult As String = ""

            Dim objLdapSetting As MfpServerSetting = GetControlType(objControl)

            ' Same item set and order as GetDisplayData, differing only in calling GetText. For
            ' example, ctlLdapPortNo returns whatever text its input currently holds.
            Select Case enmType
                Case TypeAdminSetting.ctlLdapServerName
                    strResult = objLdapSetting.ctlLdapServerName.GetText()
                Case TypeAdminSetting.ctlLdapServerAddress
                    strResult = objLdapSetting.ctlLdapServerAddress.GetText()
                Case TypeAdminSetting.ctlLdapPortNo
                    strResult = objLdapSetting.ctlLdapPortNo.GetText()
                Case TypeAdminSetting.ctlLdapSslOn
                    strResult = objLdapSetting.ctlLdapSslOn.GetText()
                Case TypeAdminSetting.ctlLdapSearchBase
                    strResult = objLdapSetting.ctlLdapSearchBase.GetText()
                Case TypeAdminSetting.ctlLdapMaxResult
                    strResult = objLdapSetting.ctlLdapMaxResult.GetText()
                Case TypeAdminSetting.ctlLdapAuthSetting
                    strResult = objLdapSetting.ctlLdapAuthSetting.GetText()
                Case TypeAdminSetting.ctlLdapServerAuthMethod
                    strResult = objLdapSetting.ctlLdapServerAuthMethod.GetText()
                Case TypeAdminSetting.ctlLdapReferral
                    strResult = objLdapSetting.ctlLdapReferral.GetText()
                Case TypeAdminSetting.ctlLdapTimeOut
                    strResult = objLdapSetting.ctlLdapTimeOut.GetText()

            End Select

            objLdapSetting = Nothing
            Return strResult
        End Function


#End Region

#Region "Update"

        ''' <summary>
        ''' コントロール返す
        ''' </summary>
        '''<param name="objControl">対象コントロール</param>
        '''<param name="enmType">コントロールタイプ</param>
        ''' <returns>コントロール</returns>
        ''' <remarks>
        ''' <para>Histroy:  2011/08/09 Create</para>
        ''' </remarks>
        Public Shared Function GetControl(ByVal objControl As Control, ByVal enmType As TypeAdminSetting) As Control

            ' The cast runs before the Select, so a wrong control type fails even for item types
            ' that would have returned Nothing.
            Dim objSetting As MfpServerSetting = GetControlType(objControl)

            ' ctlLdapSslPortNo has its own empty case because the SSL port is carried by the
            ' ctlLdapSslOn child. InitControl gives that child the SslPortNo definition, and
            ' GetDefaultData packs IsSslOn with SslPortNo into its value list.
            Select Case enmType
                Case TypeAdminSetting.ctlLdapServerName
                    Return objSetting.ctlLdapServerName
                Case TypeAdminSetting.ctlLdapServerAddress
                    Return objSetting.ctlLdapServerAddress
                Case TypeAdminSetting.ctlLdapPortNo
                    Return objSetting.ctlLdapPortNo
                Case TypeAdminSetting.ctlLdapSslOn
                    Return objSetting.ctlLdapSslOn
                Case TypeAdminSetting.ctlLdapSslPortNo
                    'Nothing (Completed)
                Case TypeAdminSetting.ctlLdapSearchBase
                    Return objSetting.ctlLdapSearchBase
                Case TypeAdminSetting.ctlLdapMaxResult
                    Return objSetting.ctlLdapMaxResult
                Case TypeAdminSetting.ctlLdapAuthSetting
                    Return objSetting.ctlLdapAuthSetting
                Case TypeAdminSetting.ctlLdapServerAuthMethod
                    Return objSetting.ctlLdapServerAuthMethod
                Case TypeAdminSetting.ctlLdapReferral
                    Return objSetting.ctlLdapReferral
                Case TypeAdminSetting.ctlLdapTimeOut
                    Return objSetting.ctlLdapTimeOut
            End Select

            objSetting = Nothing
            ' Callers get Nothing for ctlLdapSslPortNo and for any item type outside this screen,
            ' so they must check for it before using the control.
            Return Nothing

        End Function

#End Region

#Region "Reflect"

        ''' <summary>
        ''' 指定したIndexの初期値を返す
        ''' </summary>
        ''' <param name="objOriginalDeviceAdminSetting">選択されたエントリの内容</param>
        ''' <param name="enmType">TypeAdminSetting値</param>
        ''' <param name="objControl">objControl</param>
        ''' <param name="intIndex">インデックス</param>
        ''' <returns>値</returns>
        ''' <remarks>
        ''' <para>Histroy:  2011/08/09 Create</para>
        ''' </remarks>
        Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As CDeviceAdminSetting, ByVal enmType As TypeAdminSetting, ByVal objControl As Control, ByVal intIndex As Integer) As String

            '初期化
            Dim strResult As String = ""
            ' intIndex selects which configured LDAP server the defaults come from. It must be a
            ' valid index into ServerList, and NetworkSetting.Ldap must be set, or this line fails
            ' before any case runs.
            Dim objServerSetting As DataObject.Device.AdminSetting.Network.Parameter.CLdapServer = objOriginalDeviceAdminSetting.NetworkSetting.Ldap.ServerList(intIndex)

            ' Values are read from the original settings object, not from the screen. The result
            ' is the baseline for the item, which the display methods can be checked against.
            Select Case enmType

                Case TypeAdminSetting.ctlLdapServerName
                    strResult = objServerSetting.ServerName
                Case TypeAdminSetting.ctlLdapServerAddress
                    strResult = objServerSetting.ServerAddress
                Case TypeAdminSetting.ctlLdapPortNo
                    strResult = objServerSetting.PortNo
                Case TypeAdminSetting.ctlLdapSslOn
                    ' Builds a combined value for the SSL child from the on/off flag and the SSL
                    ' port together. The separate ctlLdapSslPortNo case below therefore stays
                    ' empty.
                    strResult = GetControlType(objControl).ctlLdapSslOn.CreateValueList(objServerSetting.IsSslOn, objServerSetting.SslPortNo)
                Case TypeAdminSetting.ctlLdapSslPortNo
                    'Nothing (Completed)
                Case TypeAdminSetting.ctlLdapSearchBase
                    strResult = objServerSetting.SearchBase
                Case TypeAdminSetting.ctlLdapMaxResult
                    strResult = objServerSetting.MaxResult
                Case TypeAdminSetting.ctlLdapAuthSetting
                    ' Only the first authentication user entry, index 0, feeds the auth child,
                    ' together with the server's authentication method. AuthenticationUserList
                    ' must hold at least one entry, or this case fails.
                    strResult = GetControlType(objControl).ctlLdapAuthSetting.CreateValueList(objServerSetting.AuthenticationMethod, objServerSetting.AuthenticationUserList(0).User, objServerSetting.AuthenticationUserList(0).IsPasswordEnable, objServerSetting.AuthenticationUserList(0).Password, objServerSetting.AuthenticationUserList(0).DomainName)

                Case TypeAdminSetting.ctlLdapServerAuthMethod
                    strResult = objServerSetting.ServerAuthenticationMethod
                Case TypeAdminSetting.ctlLdapReferral
                    ' Referral is the only field converted with ToString here. The other fields
                    ' are assigned to the string result directly.
                    strResult = objServerSetting.IsReferral.ToString
                Case TypeAdminSetting.ctlLdapTimeOut
                    strResult = objServerSetting.TimeOut
            End Select

            ' The server entry is still owned by objOriginalDeviceAdminSetting; clearing the local
            ' leaves that entry untouched.
            objServerSetting = Nothing
            Return strResult

        End Function

#End Region

#Region "Visible"

        ''' <summary>
        ''' パネルの表示
        ''' </summary>
        '''<param name="objControl">対象コントロール</param>
        '''<param name="enmType">コントロールタイプ</param>
        ''' <remarks>
        ''' <para>Histroy:  2011/08/09 Create</para>
        ''' </remarks>
        Public Shared Sub VisibleTargetPanel(ByVal objControl As Control, ByVal enmType As TypeAdminSetting)

            ' This method only ever sets Visible to True for the single child matching enmType.
            ' Nothing here hides a child, so any hiding must happen elsewhere.
            Dim objSetting As MfpServerSetting = GetControlType(objControl)

            ' ctlLdapSslPortNo shows nothing on its own; making ctlLdapSslOn visible covers the
            ' SSL port input as well.
            Select Case enmType
                Case TypeAdminSetting.ctlLdapServerName
                    objSetting.ctlLdapServerName.Visible = True
                Case TypeAdminSetting.ctlLdapServerAddress
                    objSetting.ctlLdapServerAddress.Visible = True
                Case TypeAdminSetting.ctlLdapPortNo
                    objSetting.ctlLdapPortNo.Visible = True
                Case TypeAdminSetting.ctlLdapSslOn
                    objSetting.ctlLdapSslOn.Visible = True
                Case TypeAdminSetting.ctlLdapSslPortNo
                    'Nothing (Completed)
                Case TypeAdminSetting.ctlLdapSearchBase
                    objSetting.ctlLdapSearchBase.Visible = True
                Case TypeAdminSetting.ctlLdapMaxResult
                    objSetting.ctlLdapMaxResult.Visible = True
                Case TypeAdminSetting.ctlLdapAuthSetting
                    objSetting.ctlLdapAuthSetting.Visible = True
                Case TypeAdminSetting.ctlLdapServerAuthMethod
                    objSetting.ctlLdapServerAuthMethod.Visible = True
                Case TypeAdminSetting.ctlLdapReferral
                    objSetting.ctlLdapReferral.Visible = True
                Case TypeAdminSetting.ctlLdapTimeOut
                    objSetting.ctlLdapTimeOut.Visible = True
            End Select

            objSetting = Nothing

        End Sub

#End Region

#Region "Convert GUI To Object"

        ''' <summary>
        ''' 変換GUI To Object
        ''' </summary>
        '''<param name="objControl">対象コントロール</param>
        '''<param name="objDeviceAdminSetting">CDeviceAdminSettingクラス</param>
        ''' <remarks>
        ''' <para>Histroy:  2011/08/09 Create</para>
        ''' </remarks>
        Public Shared Sub GUIToObject(ByVal objControl As Control, ByRef objDeviceAdminSetting As CDeviceAdminSetting)
            ' The whole conversion from screen to data object is done by the control's own
            ' GUIToObject. objDeviceAdminSetting is passed ByRef straight through, so that method
            ' may replace the instance as well as fill it.
            GetControlType(objControl).GUIToObject(objDeviceAdminSetting)
        End Sub

#End Region

#Region "Others"

        ''' <summary>
        ''' コントロールの初期化処理
        ''' </summary>
        ''' <param name="objControl">コントロール</param>
        ''' <param name="objParameterInfo">OpenApiから取得した項目情報</param>
        ''' <remarks>
        ''' <para>Histroy:  2011/08/09 Create</para>
        ''' </remarks>
        Public Shared Sub InitControl(ByVal objControl As Control, ByVal objParameterInfo As CParameterInfo)

            ' Each child gets its definition item, an input restriction (All, PortNumber or
            ' OnlyNumeric), the shared ToolTip1 and the parameter info. The SSL child takes the
            ' SslPortNo definition plus on/off messages and a port column caption. The auth child
            ' takes the whole LDAP server definition and an auth method item list, because
            ' GetDefineItem has no entry for it. The referral child is built only from the on/off
            ' function messages.
            Dim objLdapSetting As MfpServerSetting = GetControlType(objControl)

            ' サーバ表示名
            objLdapSetting.ctlLdapServerName.InitControl(GetDefineItem(TypeAdminSetting.ctlLdapServerName), UserComponent.PsaInputText.ControlType.All, objLdapSetting.ToolTip1, objParameterInfo, False, True)
            ' アドレス
            objLdapSetting.ctlLdapServerAddress.InitControl(GetDefineItem(TypeAdminSetting.ctlLdapServerAddress), UserComponent.PsaInputText.ControlType.All, objLdapSetting.ToolTip1, objParameterInfo, False, True)
            ' ポート番号
            objLdapSetting.ctlLdapPortNo.InitControl(GetDefineItem(TypeAdminSetting.ctlLdapPortNo), UserComponent.PsaInputText.ControlType.PortNumber, objLdapSetting.ToolTip1, objParameterInfo, False, True)

            'SSLを使用する
            objLdapSetting.ctlLdapSslOn.InitControl(GetDefineItem(TypeAdminSetting.ctlLdapSslPortNo), UserComponent.PsaInputText.ControlType.PortNumber, objLdapSetting.ToolTip1, objParameterInfo, objParameterInfo.ManageOnMessage, objParameterInfo.ManageOffMessage, Library.CResource.GetResource("ColumnName_LdapPortNo", "", ""), False, False, True)

            ' サーチベース
            objLdapSetting.ctlLdapSearchBase.InitControl(GetDefineItem(TypeAdminSetting.ctlLdapSearchBase), UserComponent.PsaInputText.ControlType.All, objLdapSetting.ToolTip1, objParameterInfo, False, True)
            ' 最大検索件数

            objLdapSetting.ctlLdapMaxResult.InitControl(GetDefineItem(TypeAdminSetting.ctlLdapMaxResult), UserComponent.PsaInputText.ControlType.OnlyNumeric, objLdapSetting.ToolTip1, objParameterInfo, False, True)
            ' 認証設定
            objLdapSetting.ctlLdapAuthSetting.InitControl(Define.Validater.DefDeviceInfoDetail_Ldap.ServerList.Server, Utility.CAdmin.GetLdapAuthMethodItemList, objParameterInfo, objLdapSetting.ToolTip1, True)
            'Authentication Server認証方式
            objLdapSetting.ctlLdapServerAuthMethod.InitControl(GetDefineItem(TypeAdminSetting.ctlLdapServerAuthMethod), Utility.CAdmin.GetLdapServerAuthMethodItemList, objLdapSetting.ToolTip1, objParameterInfo, True)
            ' リファラル
            objLdapSetting.ctlLdapReferral.InitControl(objParameterInfo.MsgFuncON, objParameterInfo.MsgFuncOFF, objLdapSetting.ToolTip1, objParameterInfo, True)
            ' タイムアウト
            objLdapSetting.ctlLdapTimeOut.InitControl(GetDefineItem(TypeAdminSetting.ctlLdapTimeOut), UserComponent.PsaInputText.ControlType.OnlyNumeric, objLdapSetting.ToolTip1, objParameterInfo, False, True)

            ' InitControl sets the children up but loads no values; those come later through
            ' GetDefaultData for a chosen server index.
            objLdapSetting = Nothing

        End Sub

        ''' <summary>
        ''' ネットワーク項目定義の取得
        ''' </summary>
        ''' <param name="enmType">タイプ</param>
        ''' <returns>定義情報</returns>
        ''' <remarks>
        ''' <para>Histroy:  2011/08/09 Create</para>
        ''' </remarks>
        Private Shared Function GetDefineItem(ByVal enmType As TypeAdminSetting) As Define.Objects.Defines.Parameter.CDefineItem

            ' Every definition returned comes from the single LDAP server definition in
            ' DefDeviceInfoDetail_Ldap.ServerList.Server, so all servers in the list share one set
            ' of limits.
            Dim objItem As Define.Objects.DeviceInfoDetail.Parameter.Ldap.CServer = Define.Validater.DefDeviceInfoDetail_Ldap.ServerList.Server

            ' Unlike GetControl, this maps ctlLdapSslPortNo to a real definition, which
            ' InitControl uses for the SSL child. ctlLdapAuthSetting has none, and InitControl
            ' passes the server definition to that child directly.
            Select Case enmType
                Case TypeAdminSetting.ctlLdapServerName
                    Return objItem.ServerName
                Case TypeAdminSetting.ctlLdapServerAddress
                    Return objItem.ServerAddress
                Case TypeAdminSetting.ctlLdapPortNo
                    Return objItem.PortNo
                Case TypeAdminSetting.ctlLdapSslOn
                    Return objItem.SslOn
                Case TypeAdminSetting.ctlLdapSslPortNo
                    Return objItem.SslPortNo
                Case TypeAdminSetting.ctlLdapSearchBase
                    Return objItem.SearchBase
                Case TypeAdminSetting.ctlLdapMaxResult
                    Return objItem.MaxResult
                Case TypeAdminSetting.ctlLdapAuthSetting
                    'Nothing (Completed)
                Case TypeAdminSetting.ctlLdapServerAuthMethod
                    Return objItem.ServerAuthenticationMethod
                Case TypeAdminSetting.ctlLdapReferral
                    Return objItem.Referral
                Case TypeAdminSetting.ctlLdapTimeOut
                    Return objItem.TimeOut
            End Select

            objItem = Nothing
            ' Returned for ctlLdapAuthSetting and for any item type outside this screen. A caller
            ' passing the result on must accept Nothing.
            Return Nothing

        End Function

#End Region

    End Class

End Namespace
