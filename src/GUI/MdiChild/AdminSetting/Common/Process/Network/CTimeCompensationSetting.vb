' Connects the generic admin-setting screen logic to the NTP time-correction screen,
' MfpTimeCompensationSetting. It handles three keys: the NTP enable switch, the server address and
' the port number. Each method casts the passed control through GetControlType and branches on the
' key. Stored values, shown text, visibility and defaults are handled per key. InitControl sets up
' all three children with definitions from GetDefineItem, and GUIToObject leaves the copy into the
' settings object to the screen.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects

Namespace GUI.MdiChild.AdminSetting.Common.Process.Network

    Public Class CTimeCompensationSetting
        ''' <summary>
        ''' Controlを画面のタイプにキャスト
        ''' </summary>
        ''' <param name="objControl">キャスト前のControl</param>
        ''' <returns>キャスト後のControl</returns>
        Private Shared Function GetControlType(ByVal objControl As Control) As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.MfpTimeCompensationSetting
            ' A direct cast: any control that is not the NTP screen throws InvalidCastException,
            ' and Nothing comes back as Nothing, so the caller's next member access throws
            ' NullReferenceException.
            Return CType(objControl, DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.MfpTimeCompensationSetting)
        End Function

        ''' <summary>
        ''' Controlから値を取得する
        ''' </summary>
        ''' <param name="objControl">対象のControl</param>
        ''' <returns>取得した値</returns>
        ''' <remarks>Userが設定している値</remarks>
        Public Overloads Shared Function GetDisplayData(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As String
            Dim strValue As String
            strValue = ""

            Dim ctl As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.MfpTimeCompensationSetting
            ctl = GetControlType(objControl)

            ' Only the three NTP keys have cases. Any other key, including one from the TCP socket
            ' group, returns the empty string set above.
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlNtpEnable
                    strValue = ctl.ctlNtpEnable.GetValue
                Case CConst.TypeAdminSetting.ctlNtpServerAddress
                    strValue = ctl.ctlNtpServerAddress.GetValue
                Case CConst.TypeAdminSetting.ctlNtpPortNo
                    strValue = ctl.ctlNtpPortNo.GetValue
            End Select

            ' Clearing ctl only drops the local reference; the screen is not affected.
            ctl = Nothing
            Return strValue


        End Function

        ''' <summary>
        ''' Controlから表示値を取得する
        ''' </summary>
        ''' <param name="objControl">対象のControl</param>
        ''' <returns>取得した値</returns>
        ''' <remarks>Userから見える値</remarks>
        Public Overloads Shared Function GetDisplayValue(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As String
            Dim strValue As String
            strValue = ""

            Dim ctl As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.MfpTimeCompensationSetting
            ctl = GetControlType(objControl)

            ' Uses the same three cases as GetDisplayData, but calls GetText instead of GetValue,
            ' so the two methods return the shown form and the stored form of the same child.
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlNtpEnable
                    strValue = ctl.ctlNtpEnable.GetText
                Case CConst.TypeAdminSetting.ctlNtpServerAddress
                    strValue = ctl.ctlNtpServerAddress.GetText
                Case CConst.TypeAdminSetting.ctlNtpPortNo
                    strValue = ctl.ctlNtpPortNo.GetText
            End Select

            ctl = Nothing
            Return strValue
        End Function

        ''' <summary>
        ''' Controlを取得する
        ''' </summary>
        ''' <param name="objControl">対象のControl</param>
        ''' <param name="enmType">対象のテキストボックス</param>
        ''' <returns>文字列</returns>
        Public Overloads Shared Function GetControl(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As Control
            Dim objCtl As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.MfpTimeCompensationSetting
            objCtl = GetControlType(objControl)

            ' Unmatched keys fall to the empty Case Else and return Nothing, so callers must check
            ' the result before using it as a control.
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlNtpEnable
                    Return objCtl.ctlNtpEnable
                Case CConst.TypeAdminSetting.ctlNtpServerAddress
                    Return objCtl.ctlNtpServerAddress
                Case CConst.TypeAdminSetting.ctlNtpPortNo
                    Return objCtl.ctlNtpPortNo
                Case Else
            End Select
            objCtl = Nothing
            Return Nothing
        End Function

        ''' <summary>
        ''' 初期値となる値をオブジェクトから取得する
        ''' </summary>
        ''' <param name="objOriginalDeviceAdminSetting"></param>
        ''' <param name="enmType"></param>
        ''' <returns></returns>
        Public Overloads Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting, ByVal enmType As CConst.TypeAdminSetting, ByVal objControl As Control) As String
            Dim strData As String = ""

            ' Defaults are read from NetworkSetting.Ntp of the original device settings. That path
            ' must not be Nothing. Unlike the TCP socket version, objControl is never used here.
            Dim objTarget As DataObject.Device.AdminSetting.Network.CNtp = objOriginalDeviceAdminSetting.NetworkSetting.Ntp
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlNtpEnable
                    strData = objTarget.IsEnable.ToString
                Case CConst.TypeAdminSetting.ctlNtpServerAddress
                    strData = objTarget.ServerAddress
                Case CConst.TypeAdminSetting.ctlNtpPortNo
                    ' For the port key the model's PortNo becomes the returned string. Other keys
                    ' keep the empty string.
                    strData = objTarget.PortNo
            End Select
            objTarget = Nothing
            Return strData
        End Function

        ''' <summary>
        ''' 顧客データの表示項目から表示対象パネルに切り替える
        ''' </summary>
        ''' <param name="objControl">対象のパネル</param>
        ''' <param name="enmType">顧客データ表示項目</param>
        ''' <remarks></remarks>
        Public Overloads Shared Sub VisibleTargetPanel(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting)
            Dim wkControl As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.MfpTimeCompensationSetting = GetControlType(objControl)
            ' Only turns the matching child on and never hides the others. Unknown keys change
            ' nothing.
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlNtpEnable
                    wkControl.ctlNtpEnable.Visible = True
                Case CConst.TypeAdminSetting.ctlNtpServerAddress
                    wkControl.ctlNtpServerAddress.Visible = True
                Case CConst.TypeAdminSetting.ctlNtpPortNo
                    wkControl.ctlNtpPortNo.Visible = True
            End Select
            wkControl = Nothing
        End Sub

        ''' <summary>
        ''' パネルの情報をオブジェクトに格納する
        ''' </summary>
        ''' <param name="objControl">対象のパネル</param>
        ''' <param name="objDeviceAdminSetting">格納するオブジェクト</param>
        ''' <remarks></remarks>
        Public Overloads Shared Sub GUIToObject(ByVal objControl As Control, ByRef objDeviceAdminSetting As DataObject.Device.CDeviceAdminSetting)
            ' The screen's own GUIToObject writes the values into the settings object; this method
            ' only casts and forwards.
            GetControlType(objControl).GUIToObject(objDeviceAdminSetting)
        End Sub

        ''' <summary>
        ''' コントロール初期化
        ''' </summary>
        ''' <param name="objControl"></param>
        ''' <param name="objParameterInfo"></param>
        ''' <remarks></remarks>
        Public Overloads Shared Sub InitControl(ByVal objControl As Control, ByVal objParameterInfo As CParameterInfo)

            Dim ctl As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.MfpTimeCompensationSetting
            ctl = GetControlType(objControl)

            With ctl
                ' The enable switch gets the general OnMessage and OffMessage, not the Manage
                ' messages. All three children share ToolTip1 and objParameterInfo.
                .ctlNtpEnable.InitControl(objParameterInfo.OnMessage, objParameterInfo.OffMessage, .ToolTip1, objParameterInfo, True)
                ' The server address uses the IpAddress input type, while the port below uses
                ' PortNumber.
                .ctlNtpServerAddress.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlNtpServerAddress), _
                                                     Gui.UserComponent.PsaInputText.ControlType.IpAddress, _
                                                     .ToolTip1, objParameterInfo, False, True)
                ' The port input receives the same trailing False and True flags as the server
                ' address input.
                .ctlNtpPortNo.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlNtpPortNo), _
                                                     Gui.UserComponent.PsaInputText.ControlType.PortNumber, _
                                                     .ToolTip1, objParameterInfo, False, True)
            End With

            ctl = Nothing

        End Sub

        ''' <summary>
        ''' 項目定義を取得
        ''' </summary>
        ''' <param name="enmType"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Overloads Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As CDefineItem
            ' All three definitions are returned from Define.Validater.DefDeviceInfoDetail_Ntp as
            ' they are; none is changed before it is returned.
            Dim objInfoDetail As DeviceInfoDetail.CNtp = Define.Validater.DefDeviceInfoDetail_Ntp
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlNtpEnable
                    Return objInfoDetail.Enable
                Case CConst.TypeAdminSetting.ctlNtpServerAddress
                    Return objInfoDetail.ServerAddress
                Case CConst.TypeAdminSetting.ctlNtpPortNo
                    Return objInfoDetail.PortNo
                Case Else
            End Select
            ' Any key outside the three NTP keys ends here and returns Nothing. InitControl only
            ' asks for the server address and port keys.
            objInfoDetail = Nothing
            Return Nothing
        End Function

    End Class
End Namespace
