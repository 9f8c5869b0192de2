' Per-item helpers for the LDAP admin-setting panel. Each public method passes the generic control
' through GetControlType to get an MfpLdapSetting. It then uses the TypeAdminSetting key to pick
' one of two children, ctlLdapEnable or ctlLdapDefaultServer. The same key can read a child's
' stored value or its shown text, return the child itself, or make it visible. GetDefaultData
' reads the device's original value from a CDeviceAdminSetting instead of the screen. InitControl
' gives each child its captions, definition item, item list and the panel's shared tooltip, and
' GUIToObject hands copying back to the panel.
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
    ''' <summary>CLdapの項目に関するクラス</summary>
    ''' <remarks></remarks>
    Public Class CLdapSetting

        ''' <summary>
        ''' 設定内容をコントロールから取得する
        ''' </summary>
        ''' <param name="objControl">対象のコントロール</param>
        ''' <param name="enmType">項目</param>
        ''' <returns>ユーザーが設定した内容</returns>
        ''' <remarks></remarks>
        Public Shared Function GetDisplayData(ByVal objControl As System.Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting) As String
            Dim strData As String = ""
            ' Any key other than the two LDAP items leaves strData as "", so an item from another
            ' panel returns an empty string rather than an error. A control that is not an
            ' MfpLdapSetting makes the CType in GetControlType throw instead.
            Dim ctlControl As MfpLdapSetting = GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlLdapEnable
                    strData = ctlControl.ctlLdapEnable.GetValue()
                Case CConst.TypeAdminSetting.ctlLdapDefaultServer
                    strData = ctlControl.ctlLdapDefaultServer.GetValue()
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
            ' This reads each child's GetText where GetDisplayData reads GetValue, so the two
            ' methods can return different strings for the same key. Which text each gives is up
            ' to the child control. Unlisted keys again give "".
            Dim ctlControl As MfpLdapSetting = GetControlType(objControl)
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlLdapEnable
                    strData = ctlControl.ctlLdapEnable.GetText
                Case CConst.TypeAdminSetting.ctlLdapDefaultServer
                    strData = ctlControl.ctlLdapDefaultServer.GetText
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
            Dim ctlControl As MfpLdapSetting = GetControlType(objControl)
            ' Each matching case returns the child directly, so the clearing and Return Nothing
            ' below run only for an unlisted key. The caller then receives Nothing and must check
            ' for it.
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlLdapEnable
                    Return ctlControl.ctlLdapEnable
                Case CConst.TypeAdminSetting.ctlLdapDefaultServer
                    Return ctlControl.ctlLdapDefaultServer
            End Select

            ctlControl = Nothing
            Return Nothing
        End Function

        ''' <summary>設定内容の初期値を取得する</summary>
        Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As CDeviceAdminSetting, ByVal enmType As CConst.TypeAdminSetting, ByVal objControl As System.Windows.Forms.Control) As String
            Dim strData As String = ""
            ' The fully qualified name picks the data-object CLdap, which holds the device's
            ' original values. The imported Define.Objects.DeviceInfoDetail namespace also
            ' declares a CLdap, so the bare name would be ambiguous.
            Dim objLdap As Global.DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network.CLdap = objOriginalDeviceAdminSetting.NetworkSetting.Ldap
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlLdapEnable
                    ' The enable flag is turned into text with ToString, so both items come back
                    ' as strings in the same shape as GetDisplayData's result.
                    strData = objLdap.IsEnable.ToString()
                Case CConst.TypeAdminSetting.ctlLdapDefaultServer
                    strData = objLdap.DefaultServer
            End Select
            objLdap = Nothing

            Return strData

        End Function

        ''' <summary>
        ''' コントロールクリック時に対象のパネルを表示する
        ''' </summary>
        ''' <param name="objControl">対象のコントロール</param>
        ''' <param name="enmType">パネル種別</param>
        ''' <remarks></remarks>
        Public Shared Sub VisibleTargetPanel(ByVal objControl As System.Windows.Forms.Control, ByVal enmType As CConst.TypeAdminSetting)
            Dim ctlControl As MfpLdapSetting = GetControlType(objControl)
            ' This only sets the chosen child to visible and hides nothing, so the other child
            ' keeps whatever Visible state it already had.
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlLdapEnable
                    ctlControl.ctlLdapEnable.Visible = True
                Case CConst.TypeAdminSetting.ctlLdapDefaultServer
                    ctlControl.ctlLdapDefaultServer.Visible = True
            End Select
            ctlControl = Nothing
        End Sub


        ''' <summary>画面情報をオブジェクトに設定する</summary>
        Public Shared Sub GUIToObject(ByVal objControl As System.Windows.Forms.Control, ByRef objDeviceAdminSetting As CDeviceAdminSetting)
            ' The cast panel's own GUIToObject copies the screen into objDeviceAdminSetting. This
            ' wrapper only routes the generic control to it.
            GetControlType(objControl).GUIToObject(objDeviceAdminSetting)
        End Sub


        ''' <summary>コントロールを初期化する</summary>
        Public Shared Sub InitControl(ByVal objControl As System.Windows.Forms.Control, ByVal objParameterInfo As CParameterInfo)
            ' Both children share the panel's ToolTip1 and the same objParameterInfo. The enable
            ' switch takes its on/off captions from that parameter info. The default-server list
            ' takes a definition from GetDefineItem and its choices from
            ' CAdmin.GetLdapDefaultServerItemList.
            Dim ctlControl As MfpLdapSetting = GetControlType(objControl)
            'LDAP使用
            ctlControl.ctlLdapEnable.InitControl(objParameterInfo.OnMessage, objParameterInfo.OffMessage, ctlControl.ToolTip1, objParameterInfo, True)
            'デフォルトサーバー
            ctlControl.ctlLdapDefaultServer.InitControl( _
                    GetDefineItem(CConst.TypeAdminSetting.ctlLdapDefaultServer), _
                    CAdmin.GetLdapDefaultServerItemList, _
                    ctlControl.ToolTip1, objParameterInfo, True)
            ctlControl = Nothing
        End Sub

        ''' <summary>項目に対するパラメータを取得する</summary>
        Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As CDefineItem
            ' This reads the definition-side CLdap from Validater, fully qualified to keep it
            ' apart from the data-object CLdap. Each listed key returns at once, so only an
            ' unlisted key reaches Return Nothing.
            Dim ldap As Global.DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.DeviceInfoDetail.CLdap = Validater.DefDeviceInfoDetail_Ldap
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlLdapEnable
                    Return ldap.Enable
                Case CConst.TypeAdminSetting.ctlLdapDefaultServer
                    Return ldap.DefaultServer
            End Select
            ldap = Nothing
            Return Nothing
        End Function


        ''' <summary>コントロールを変換する</summary>
        ''' <param name="objControl">対象のコントロール</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function GetControlType(ByVal objControl As System.Windows.Forms.Control) As MfpLdapSetting
            ' CType throws InvalidCastException when objControl is a different control type. A
            ' Nothing input yields Nothing, which fails only when a caller's matched case touches
            ' one of its members.
            Return CType(objControl, MfpLdapSetting)

        End Function
    End Class

End Namespace
