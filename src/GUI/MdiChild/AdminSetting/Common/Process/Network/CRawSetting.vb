' Maps six raw-port setting items, identified by the CConst.TypeAdminSetting values ctlRawPort1 to
' ctlRawPort6, onto the matching child controls of an MfpRawSetting form control. Each public
' shared method receives that form as a plain Control and casts it through GetControlType. Most of
' them then pick the child with a Select Case on the enum value. InitControl prepares all six
' children with the same input-check definition from GetDefineItem and the same tooltip and
' messages. The other methods read a child's current value, shown text, default value or the child
' itself, make a child visible, or hand the form's input back to the device setting object; no
' state is kept between calls.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Common
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network

Namespace GUI.MdiChild.AdminSetting.Common.Process.Network

    ''' <summary>
    ''' All members are Shared and the class declares no fields, so each call works only on the
    ''' control and setting objects passed in.
    ''' </summary>
    Public Class CRawSetting

#Region "Private Methods"

        ''' <summary>
        ''' <para>[説明]</para>
        ''' <para>objControlをMfpRawSettingにキャストし、返す。</para>
        ''' <para>[備考]</para>
        ''' <para>なし。</para>
        ''' </summary>
        ''' <param name="objControl">キャスト元のコントロール</param>
        ''' <returns>MfpRawSetting</returns>
        Private Shared Function GetControlType(ByVal objControl As System.Windows.Forms.Control) As MfpRawSetting
            ' CType is a checked conversion: a control that is not an MfpRawSetting raises
            ' InvalidCastException. A Nothing argument passes the cast but then fails at the first
            ' member access in the caller's With block.
            Return CType(objControl, MfpRawSetting)
        End Function

#End Region

#Region "Public Shared Methods"

        ''' <summary>
        ''' <para>[説明]</para>
        ''' <para>指定された設定項目に該当する指定された画面について表示データを取得する。</para>
        ''' <para>[備考]</para>
        ''' </summary>
        ''' <param name="objControl">指定機の設定情報を参照するコントロール</param>
        ''' <param name="enmType">設定項目</param>
        ''' <returns>String：表示データ</returns>
        Public Shared Function GetDisplayData(ByVal objControl As System.Windows.Forms.Control, _
                                              ByVal enmType As CConst.TypeAdminSetting) As String
            ' Keeps its initial empty value when enmType is none of the six raw-port items, so an
            ' unrelated setting type yields an empty string rather than an error.
            Dim strValue As String = ""

            With (GetControlType(objControl))
                Select Case enmType
                    Case CConst.TypeAdminSetting.ctlRawPort1
                        ' GetValue returns the child's stored data, whereas GetDisplayValue below
                        ' reads GetText for the on-screen string; both methods use the same six
                        ' cases, so a new port needs a case in each.
                        strValue = .ctlRawPort1.GetValue()                 'データ本体の取得
                    Case CConst.TypeAdminSetting.ctlRawPort2
                        strValue = .ctlRawPort2.GetValue()
                    Case CConst.TypeAdminSetting.ctlRawPort3
                        strValue = .ctlRawPort3.GetValue()
                    Case CConst.TypeAdminSetting.ctlRawPort4
                        strValue = .ctlRawPort4.GetValue()
                    Case CConst.TypeAdminSetting.ctlRawPort5
                        strValue = .ctlRawPort5.GetValue()
                    Case CConst.TypeAdminSetting.ctlRawPort6
                        strValue = .ctlRawPort6.GetValue()
                End Select
            End With

            Return strValue
        End Function


        ''' <summary>
        ''' <para>[説明]</para>
        ''' <para>指定された設定項目に該当する指定された画面について表示文字列を取得する。</para>
        ''' <para>[備考]</para>
        ''' </summary>
        ''' <param name="objControl">指定機の設定情報を参照するコントロール</param>
        ''' <param name="enmType">設定項目</param>
        ''' <returns>String：表示データ</returns>
        Public Shared Function GetDisplayValue(ByVal objControl As System.Windows.Forms.Control, _
                                               ByVal enmType As CConst.TypeAdminSetting) As String
            Dim strValue As String = ""

            ' Same dispatch as GetDisplayData, but each case calls GetText, so the result is the
            ' text the child shows rather than its underlying value.
            With (GetControlType(objControl))
                Select Case enmType
                    Case CConst.TypeAdminSetting.ctlRawPort1
                        strValue = .ctlRawPort1.GetText()                 'データ本体の取得
                    Case CConst.TypeAdminSetting.ctlRawPort2
                        strValue = .ctlRawPort2.GetText()
                    Case CConst.TypeAdminSetting.ctlRawPort3
                        strValue = .ctlRawPort3.GetText()
                    Case CConst.TypeAdminSetting.ctlRawPort4
                        strValue = .ctlRawPort4.GetText()
                    Case CConst.TypeAdminSetting.ctlRawPort5
                        strValue = .ctlRawPort5.GetText()
                    Case CConst.TypeAdminSetting.ctlRawPort6
                        strValue = .ctlRawPort6.GetText()
                End Select
            End With

            Return strValue
        End Function


        ''' <summary>
        ''' <para>[説明]</para>
        ''' <para>指定されたコントロールから指定された設定項目のコントロールを取得する。</para>
        ''' <para>[備考]</para>
        ''' <para>・表示コントロールが異なる場合は、オーバーライドするか、拡張する。</para>
        ''' </summary>
        ''' <param name="objControl">指定機の設定情報を参照するコントロール</param>
        ''' <param name="enmType">設定項目</param>
        ''' <returns>Control：指定機の設定情報を参照するコントロール</returns>
        Public Shared Function GetControl(ByVal objControl As System.Windows.Forms.Control, _
                                          ByVal enmType As CConst.TypeAdminSetting) As System.Windows.Forms.Control
            ' Returns the child itself so callers can work with it directly, for example to focus
            ' it or attach messages; the result is typed as a plain Control.
            With (GetControlType(objControl))
                Select Case enmType
                    Case CConst.TypeAdminSetting.ctlRawPort1
                        Return .ctlRawPort1
                    Case CConst.TypeAdminSetting.ctlRawPort2
                        Return .ctlRawPort2
                    Case CConst.TypeAdminSetting.ctlRawPort3
                        Return .ctlRawPort3
                    Case CConst.TypeAdminSetting.ctlRawPort4
                        Return .ctlRawPort4
                    Case CConst.TypeAdminSetting.ctlRawPort5
                        Return .ctlRawPort5
                    Case CConst.TypeAdminSetting.ctlRawPort6
                        Return .ctlRawPort6

                End Select
            End With

            ' Reached only when enmType matches none of the six cases, so callers must be ready
            ' for Nothing.
            Return Nothing
        End Function


        ''' <summary>
        ''' <para>[説明]</para>
        ''' <para>指定された設定項目のデフォルトデータをコントロールから取得する。</para>
        ''' <para>[備考]</para>
        ''' <para>・デフォルトの保持元が異なる場合は、オーバーライドするか、拡張する。</para>
        ''' </summary>
        ''' <param name="objOriginalDeviceAdminSetting">保持元: 機器の管理設定値オブジェクト</param>
        ''' <param name="enmType">設定項目</param>
        ''' <param name="objControl">指定機の設定情報を参照するコントロール</param>
        ''' <returns>String：取得データ</returns>
        Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As CDeviceAdminSetting, _
                                              ByVal enmType As CConst.TypeAdminSetting, _
                                              ByVal objControl As System.Windows.Forms.Control) As String
            ' Keeps its initial empty value for any enmType outside the six raw ports.
            Dim strDefaultData As String = ""
            ' Defaults come from the device's original setting object, not from the form:
            ' NetworkSetting.RawPort holds the per-port items, looked up below by the port number
            ' written as a string.
            Dim objDefaultItem As CRawPort = objOriginalDeviceAdminSetting.NetworkSetting.RawPort
            With objDefaultItem
                Select Case enmType
                    Case CConst.TypeAdminSetting.ctlRawPort1
                        ' Each case pairs port N's item, fetched with the key "N", with the child
                        ' of the same number, and lets that child's CreateValueList combine
                        ' IsEnable and PortNo into the returned string; for example ctlRawPort2
                        ' reads item "2" and formats it with ctlRawPort2. GetItemByIndex is called
                        ' twice per case, once for each property.
                        strDefaultData = GetControlType(objControl).ctlRawPort1.CreateValueList(.GetItemByIndex("1").IsEnable, .GetItemByIndex("1").PortNo)
                    Case CConst.TypeAdminSetting.ctlRawPort2
                        strDefaultData = GetControlType(objControl).ctlRawPort2.CreateValueList(.GetItemByIndex("2").IsEnable, .GetItemByIndex("2").PortNo)
                    Case CConst.TypeAdminSetting.ctlRawPort3
                        strDefaultData = GetControlType(objControl).ctlRawPort3.CreateValueList(.GetItemByIndex("3").IsEnable, .GetItemByIndex("3").PortNo)
                    Case CConst.TypeAdminSetting.ctlRawPort4
                        strDefaultData = GetControlType(objControl).ctlRawPort4.CreateValueList(.GetItemByIndex("4").IsEnable, .GetItemByIndex("4").PortNo)
                    Case CConst.TypeAdminSetting.ctlRawPort5
                        strDefaultData = GetControlType(objControl).ctlRawPort5.CreateValueList(.GetItemByIndex("5").IsEnable, .GetItemByIndex("5").PortNo)
                    Case CConst.TypeAdminSetting.ctlRawPort6
                        strDefaultData = GetControlType(objControl).ctlRawPort6.CreateValueList(.GetItemByIndex("6").IsEnable, .GetItemByIndex("6").PortNo)

                End Select
            End With
            Return strDefaultData
        End Function


        ''' <summary>
        ''' <para>[説明]</para>
        ''' <para>設定値取得・管理コントロールの表示を有効にする。</para>
        ''' <para>[備考]</para>
        ''' </summary>
        ''' <param name="objControl">指定機の設定情報を参照するコントロール</param>
        ''' <param name="enmType">設定値取得・管理コントロールの属性</param>
        ''' <remarks>なし</remarks>
        Public Shared Sub VisibleTargetPanel(ByVal objControl As System.Windows.Forms.Control, _
                                             ByVal enmType As CConst.TypeAdminSetting)
            ' Only sets the chosen child to visible; the other five keep their current Visible
            ' state, and an unmatched enmType changes nothing.
            With GetControlType(objControl)
                Select Case enmType
                    Case CConst.TypeAdminSetting.ctlRawPort1
                        .ctlRawPort1.Visible = True
                    Case CConst.TypeAdminSetting.ctlRawPort2
                        .ctlRawPort2.Visible = True
                    Case CConst.TypeAdminSetting.ctlRawPort3
                        .ctlRawPort3.Visible = True
                    Case CConst.TypeAdminSetting.ctlRawPort4
                        .ctlRawPort4.Visible = True
                    Case CConst.TypeAdminSetting.ctlRawPort5
                        .ctlRawPort5.Visible = True
                    Case CConst.TypeAdminSetting.ctlRawPort6
                        .ctlRawPort6.Visible = True

                End Select
            End With
        End Sub
        ''' <summary>
        ''' <para>[説明]</para>
        ''' <para>画面で指定された入力データをオブジェクトに設定する。</para>
        ''' <para>[備考]</para>
        ''' </summary>
        ''' <param name="objControl">指定機の設定情報を参照するコントロール</param>
        ''' <param name="objDeviceAdminSetting">設定値オブジェクト</param>
        ''' <remarks>なし</remarks>
        Public Shared Sub GUIToObject(ByVal objControl As System.Windows.Forms.Control, ByRef objDeviceAdminSetting As CDeviceAdminSetting)
            With GetControlType(objControl)
                ' No setting type is involved here: the form's own GUIToObject moves the input of
                ' the whole form into the setting object, which this method received by reference
                ' and passes on as is.
                .GUIToObject(objDeviceAdminSetting)
            End With
        End Sub


        ''' <summary>
        ''' <para>[説明]</para>
        ''' <para>設定値管理・表示コントロールを初期状態にする。</para>
        ''' <para>[備考]</para>
        ''' </summary>
        ''' <param name="objControl">指定機の設定情報を参照するコントロール</param>
        ''' <remarks>なし</remarks>
        Public Shared Sub InitControl(ByVal objControl As System.Windows.Forms.Control, ByVal objParameterInfo As CParameterInfo)
            With GetControlType(objControl)
                ' All six children are set up alike and differ only in the item type given to
                ' GetDefineItem, which returns one shared definition for all of them. Each gets
                ' the PortNumber input type, the form's shared ToolTip1, objParameterInfo and its
                ' on and off messages, an empty string and the flags False, False, True.
                ' objParameterInfo must not be Nothing, because its OnMessage and OffMessage are
                ' read here.
                .ctlRawPort1.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlRawPort1), DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText.ControlType.PortNumber, .ToolTip1, objParameterInfo, objParameterInfo.OnMessage, objParameterInfo.OffMessage, "", False, False, True)
                .ctlRawPort2.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlRawPort2), DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText.ControlType.PortNumber, .ToolTip1, objParameterInfo, objParameterInfo.OnMessage, objParameterInfo.OffMessage, "", False, False, True)
                .ctlRawPort3.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlRawPort3), DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText.ControlType.PortNumber, .ToolTip1, objParameterInfo, objParameterInfo.OnMessage, objParameterInfo.OffMessage, "", False, False, True)
                .ctlRawPort4.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlRawPort4), DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText.ControlType.PortNumber, .ToolTip1, objParameterInfo, objParameterInfo.OnMessage, objParameterInfo.OffMessage, "", False, False, True)
                .ctlRawPort5.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlRawPort5), DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText.ControlType.PortNumber, .ToolTip1, objParameterInfo, objParameterInfo.OnMessage, objParameterInfo.OffMessage, "", False, False, True)
                .ctlRawPort6.InitControl(GetDefineItem(CConst.TypeAdminSetting.ctlRawPort6), DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText.ControlType.PortNumber, .ToolTip1, objParameterInfo, objParameterInfo.OnMessage, objParameterInfo.OffMessage, "", False, False, True)


            End With
        End Sub


        ''' <summary>
        ''' <para>[説明]</para>
        ''' <para>入力チェック内容を取得する。</para>
        ''' <para>[備考]</para>
        ''' <para>設定項目が複数の場合、処理を追記する。</para>
        ''' </summary>
        ''' <param name="enmType">設定項目</param>
        ''' <returns>CDefineItem：入力チェック内容 Nothing If デフォルトで定義された項目以外</returns>
        ''' <remarks>なし</remarks>
        Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
            ' Every raw-port item resolves to the same PortNo definition under
            ' PortInfoList.PortInfo of DefDeviceInfoDetail_RawPort, so all six ports share one set
            ' of input checks.
            With DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater.DefDeviceInfoDetail_RawPort
                Select Case enmType
                    Case CConst.TypeAdminSetting.ctlRawPort1, CConst.TypeAdminSetting.ctlRawPort2, CConst.TypeAdminSetting.ctlRawPort3, CConst.TypeAdminSetting.ctlRawPort4, CConst.TypeAdminSetting.ctlRawPort5, CConst.TypeAdminSetting.ctlRawPort6
                        Return .PortInfoList.PortInfo.PortNo

                End Select
            End With
            ' Returned for any type other than the six raw ports; InitControl passes only those
            ' six, so it never gets Nothing from this method.
            Return Nothing
        End Function

#End Region

    End Class

End Namespace
