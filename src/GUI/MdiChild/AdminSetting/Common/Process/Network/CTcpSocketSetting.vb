' Connects the generic admin-setting screen logic to the TCP socket settings screen. Each
' CConst.TypeAdminSetting key for the TCP socket group is matched to one child control of
' MfpTcpSocketSetting, so callers can read that child's stored value or shown text, get the
' control itself, make it visible, or get its default from the device model. Every method that
' takes objControl casts it through GetControlType first and then branches on the key. InitControl
' sets up the children using item definitions from GetDefineItem and messages from CParameterInfo.
' GUIToObject hands the copy from screen to settings object over to the screen itself.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects

Namespace GUI.MdiChild.AdminSetting.Common.Process.Network

    ''' <summary>
    ''' Holds no state of its own; every member is Shared and works only on the control or settings
    ''' object passed in.
    ''' </summary>
    Public Class CTcpSocketSetting
        ''' <summary>
        ''' Controlを画面のタイプにキャスト
        ''' </summary>
        ''' <param name="objControl">キャスト前のControl</param>
        ''' <returns>キャスト後のControl</returns>
        Private Shared Function GetControlType(ByVal objControl As Control) As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.MfpTcpSocketSetting
            ' CType is a direct cast here: a control of any other type throws
            ' InvalidCastException, and Nothing passes through as Nothing, so the caller then
            ' fails with NullReferenceException on its first member access.
            Return CType(objControl, DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.MfpTcpSocketSetting)
        End Function

        ''' <summary>
        ''' Controlから値を取得する
        ''' </summary>
        ''' <param name="objControl">対象のControl</param>
        ''' <returns>取得した値</returns>
        ''' <remarks>Userが設定している値</remarks>
        Public Overloads Shared Function GetDisplayData(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As String
            Dim strValue As String
            ' strValue starts empty, so a key with no matching case returns an empty string. This
            ' includes the ASCII-mode port key, whose case has no body.
            strValue = ""

            Dim ctl As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.MfpTcpSocketSetting
            ctl = GetControlType(objControl)

            Select Case enmType
                Case CConst.TypeAdminSetting.ctlTcpSocketEnable
                    ' For ctlTcpSocketPortNo, for example, the result is the port child's
                    ' GetValue. GetDisplayValue below reads the same child through GetText
                    ' instead.
                    strValue = ctl.ctlTcpSocketEnable.GetValue
                Case CConst.TypeAdminSetting.ctlTcpSocketPortNo
                    strValue = ctl.ctlTcpSocketPortNo.GetValue
                Case CConst.TypeAdminSetting.ctlTcpSocketUserSslTsl
                    strValue = ctl.ctlTcpSocketUserSslTsl.GetValue
                Case CConst.TypeAdminSetting.ctlTcpSocketSslPortNo
                    strValue = ctl.ctlTcpSocketSslPortNo.GetValue
                Case CConst.TypeAdminSetting.ctlTcpSocketAsciiMode
                    strValue = ctl.ctlTcpSocketAsciiMode.GetValue
                Case CConst.TypeAdminSetting.ctlTcpSocketAsciiModePortNo
            End Select

            ' Clearing ctl only drops the local reference; the screen and its children are left as
            ' they are.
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

            Dim ctl As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.MfpTcpSocketSetting
            ctl = GetControlType(objControl)

            ' Uses the same key-to-child mapping as GetDisplayData. A key added to one method
            ' needs the same case in the other, or the stored value and the shown text stop
            ' matching.
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlTcpSocketEnable
                    strValue = ctl.ctlTcpSocketEnable.GetText
                Case CConst.TypeAdminSetting.ctlTcpSocketPortNo
                    strValue = ctl.ctlTcpSocketPortNo.GetText
                Case CConst.TypeAdminSetting.ctlTcpSocketUserSslTsl
                    strValue = ctl.ctlTcpSocketUserSslTsl.GetText
                Case CConst.TypeAdminSetting.ctlTcpSocketSslPortNo
                    strValue = ctl.ctlTcpSocketSslPortNo.GetText
                Case CConst.TypeAdminSetting.ctlTcpSocketAsciiMode
                    strValue = ctl.ctlTcpSocketAsciiMode.GetText
                Case CConst.TypeAdminSetting.ctlTcpSocketAsciiModePortNo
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
            Dim objCtl As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.MfpTcpSocketSetting
            objCtl = GetControlType(objControl)

            ' Returns the child control itself, so the caller can act on it directly. Unmatched
            ' keys, including the ASCII-mode port key, leave the Select and return Nothing, so
            ' callers need a Nothing check.
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlTcpSocketEnable
                    Return objCtl.ctlTcpSocketEnable
                Case CConst.TypeAdminSetting.ctlTcpSocketPortNo
                    Return objCtl.ctlTcpSocketPortNo
                Case CConst.TypeAdminSetting.ctlTcpSocketUserSslTsl
                    Return objCtl.ctlTcpSocketUserSslTsl
                Case CConst.TypeAdminSetting.ctlTcpSocketSslPortNo
                    Return objCtl.ctlTcpSocketSslPortNo
                Case CConst.TypeAdminSetting.ctlTcpSocketAsciiMode
                    Return objCtl.ctlTcpSocketAsciiMode
                Case CConst.TypeAdminSetting.ctlTcpSocketAsciiModePortNo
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

            ' Defaults come from the original device settings object, not from the screen.
            ' objOriginalDeviceAdminSetting and its NetworkSetting must not be Nothing, or this
            ' line throws NullReferenceException.
            Dim objTarget As DataObject.Device.AdminSetting.Network.CTcpSocket = objOriginalDeviceAdminSetting.NetworkSetting.TcpSocket
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlTcpSocketEnable
                    strData = objTarget.IsEnable.ToString
                Case CConst.TypeAdminSetting.ctlTcpSocketPortNo
                    strData = objTarget.PortNo
                Case CConst.TypeAdminSetting.ctlTcpSocketUserSslTsl
                    strData = objTarget.IsUserSslTsl.ToString
                Case CConst.TypeAdminSetting.ctlTcpSocketSslPortNo
                    strData = objTarget.SslPortNo
                Case CConst.TypeAdminSetting.ctlTcpSocketAsciiMode
                    ' The ASCII-mode default is built by the screen's ASCII-mode control from two
                    ' model fields, the mode flag and the ASCII-mode port number, through
                    ' CreateValueList. This is the only case that uses objControl; the other keys
                    ' ignore it.
                    strData = GetControlType(objControl).ctlTcpSocketAsciiMode.CreateValueList(objTarget.IsAsciiMode, objTarget.AsciiModePortNo)
                Case CConst.TypeAdminSetting.ctlTcpSocketAsciiModePortNo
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
            Dim wkControl As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.MfpTcpSocketSetting = GetControlType(objControl)
            ' Only sets Visible to True and never hides another child, so any hiding has to be
            ' done by the caller or the screen.
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlTcpSocketEnable
                    wkControl.ctlTcpSocketEnable.Visible = True
                Case CConst.TypeAdminSetting.ctlTcpSocketPortNo
                    wkControl.ctlTcpSocketPortNo.Visible = True
                Case CConst.TypeAdminSetting.ctlTcpSocketUserSslTsl
                    wkControl.ctlTcpSocketUserSslTsl.Visible = True
                Case CConst.TypeAdminSetting.ctlTcpSocketSslPortNo
                    wkControl.ctlTcpSocketSslPortNo.Visible = True
                Case CConst.TypeAdminSetting.ctlTcpSocketAsciiMode
                    wkControl.ctlTcpSocketAsciiMode.Visible = True
                Case CConst.TypeAdminSetting.ctlTcpSocketAsciiModePortNo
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
            ' The screen's own GUIToObject copies its values into the settings object; this
            ' wrapper only casts the control and forwards the reference.
            GetControlType(objControl).GUIToObject(objDeviceAdminSetting)
        End Sub

        ''' <summary>
        ''' コントロール初期化
        ''' </summary>
        ''' <param name="objControl"></param>
        ''' <param name="objParameterInfo"></param>
        ''' <remarks></remarks>
        Public Overloads Shared Sub InitControl(ByVal objControl As Control, ByVal objParameterInfo As CParameterInfo)

            Dim ctl As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.MfpTcpSocketSetting
            ctl = GetControlType(objControl)

            With ctl
                ' The enable switch takes the general OnMessage and OffMessage. The SSL/TLS switch
                ' and the ASCII-mode control below take ManageOnMessage and ManageOffMessage.
                ' Every child gets the screen's ToolTip1 and the same objParameterInfo.
                .ctlTcpSocketEnable.InitControl(objParameterInfo.OnMessage, objParameterInfo.OffMessage, .ToolTip1, objParameterInfo, True)
                .ctlTcpSocketPortNo.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlTcpSocketPortNo), _
                                                     Gui.UserComponent.PsaInputText.ControlType.PortNumber, _
                                                     .ToolTip1, objParameterInfo, False, True)
                .ctlTcpSocketUserSslTsl.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlTcpSocketUserSslTsl), objParameterInfo.ManageOnMessage, objParameterInfo.ManageOffMessage, objParameterInfo, True, True)
                .ctlTcpSocketSslPortNo.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlTcpSocketSslPortNo), _
                                                     Gui.UserComponent.PsaInputText.ControlType.PortNumber, _
                                                     .ToolTip1, objParameterInfo, True, True)
                ' The ASCII-mode control gets the definition for the ASCII-mode port key, not the
                ' ASCII-mode key. This matches its PortNumber input type and the
                ' ColumnName_AsciiModePortNo resource used as its column name.
                .ctlTcpSocketAsciiMode.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlTcpSocketAsciiModePortNo), _
                                                     Gui.UserComponent.PsaInputText.ControlType.PortNumber, _
                                                     .ToolTip1, objParameterInfo, objParameterInfo.ManageOnMessage, objParameterInfo.ManageOffMessage, _
                                                     Library.CResource.GetResource("ColumnName_AsciiModePortNo", "", ""), True, False, True)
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
            Dim wkItem As CDefineItem
            ' Every definition comes from Define.Validater.DefDeviceInfoDetail_TcpSocket. wkItem
            ' is used only by the two cases that adjust a definition before returning it.
            Dim objInfoDetail As DeviceInfoDetail.CTcpSocket = Define.Validater.DefDeviceInfoDetail_TcpSocket
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlTcpSocketEnable
                    Return objInfoDetail.Enable
                Case CConst.TypeAdminSetting.ctlTcpSocketPortNo
                    Return objInfoDetail.PortNo
                Case CConst.TypeAdminSetting.ctlTcpSocketUserSslTsl
                    ' The SSL/TLS switch and the SSL port each get the object returned by Copy,
                    ' with Necessary set to False. The other keys get the definition from
                    ' DefDeviceInfoDetail_TcpSocket unchanged.
                    wkItem = objInfoDetail.UserSslTsl.Copy
                    wkItem.Necessary = False
                    Return wkItem
                Case CConst.TypeAdminSetting.ctlTcpSocketSslPortNo
                    wkItem = objInfoDetail.SslPortNo.Copy
                    wkItem.Necessary = False
                    Return wkItem
                Case CConst.TypeAdminSetting.ctlTcpSocketAsciiMode
                    Return objInfoDetail.AsciiMode
                Case CConst.TypeAdminSetting.ctlTcpSocketAsciiModePortNo
                    Return objInfoDetail.AsciiModePortNo
                Case Else
            End Select
            ' Keys with no case, or with an empty case, return Nothing. InitControl only asks for
            ' keys that have a case here.
            objInfoDetail = Nothing
            Return Nothing
        End Function
    End Class

End Namespace
