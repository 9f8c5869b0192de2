' Routes generic admin-setting requests for the second fax line to the fields of an
' MfpMultiLineSetting user control, keyed by a CConst.TypeAdminSetting value. Methods that act on
' the screen first cast the passed Control through GetControlType, then use a Select Case over the
' same four types (ctlLine2Setting, ctlDialType2nd, ctlNumberOfReceive2nd, ctlSoundEnable2nd) to
' pick one child control. GetDefaultData reads the stored value from a CDeviceAdminSetting
' instead, and GetDefineItem takes the matching definition from the validator tree. InitControl
' prepares all four children, GUIToObject writes the whole control back into a
' CDeviceAdminSetting, and a type outside the four yields an empty string, Nothing, or no change.
Option Explicit On 

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Fax
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent

Namespace GUI.MdiChild.AdminSetting.Common.Process.Fax

    ''' <summary>
    ''' Holds no state: every member is Shared, and each call works only on the control or setting
    ''' object it is given, so a new setting type needs a matching Case in every Select Case here.
    ''' </summary>
    Public Class CMultiLineSetting

        ''' <summary>
        ''' CType throws InvalidCastException when the control is not an MfpMultiLineSetting, and
        ''' turns Nothing into Nothing; in that case the With blocks that follow throw
        ''' NullReferenceException on first member access.
        ''' </summary>
        Private Shared Function GetControlType(ByVal objControl As Control) As MfpMultiLineSetting
            Return CType(objControl, MfpMultiLineSetting)
        End Function

        ''' <summary>
        ''' Returns the value form of one field through the child's GetValue; for example
        ''' ctlDialType2nd yields ctlDialType2nd.GetValue, while an unmatched type leaves the
        ''' initial empty string.
        ''' </summary>
        Public Shared Function GetDisplayData(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As String
            Dim strDisplay As String = ""
            Dim objMultiLineSetting As MfpMultiLineSetting = GetControlType(objControl)

            With objMultiLineSetting
                Select Case enmType
                    Case CConst.TypeAdminSetting.ctlLine2Setting
                        strDisplay = .ctlLine2Setting.GetValue
                    Case CConst.TypeAdminSetting.ctlDialType2nd
                        strDisplay = .ctlDialType2nd.GetValue
                    Case CConst.TypeAdminSetting.ctlNumberOfReceive2nd
                        strDisplay = .ctlNumberOfReceive2nd.GetValue
                    Case CConst.TypeAdminSetting.ctlSoundEnable2nd
                        strDisplay = .ctlSoundEnable2nd.GetValue
                End Select
            End With

            ' Clearing the local variable neither disposes nor changes the control; the caller's
            ' reference is unaffected.
            objMultiLineSetting = Nothing

            Return strDisplay
        End Function

        ''' <summary>
        ''' Same selection as GetDisplayData but reads each child's GetText, so keep the two Select
        ''' Case blocks in step so that one type maps to the same child in both.
        ''' </summary>
        Public Shared Function GetDisplayValue(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As String
            Dim strDisplay As String = ""
            Dim objMultiLineSetting As MfpMultiLineSetting = GetControlType(objControl)
            With objMultiLineSetting
                Select Case enmType
                    Case CConst.TypeAdminSetting.ctlLine2Setting
                        strDisplay = .ctlLine2Setting.GetText
                    Case CConst.TypeAdminSetting.ctlDialType2nd
                        strDisplay = .ctlDialType2nd.GetText
                    Case CConst.TypeAdminSetting.ctlNumberOfReceive2nd
                        strDisplay = .ctlNumberOfReceive2nd.GetText
                    Case CConst.TypeAdminSetting.ctlSoundEnable2nd
                        strDisplay = .ctlSoundEnable2nd.GetText
                End Select
            End With

            objMultiLineSetting = Nothing

            Return strDisplay
        End Function

        ''' <summary>
        ''' コントロール取得
        ''' </summary>
        ''' <param name="objControl"></param>
        ''' <param name="enmType"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetControl(ByVal objControl As Control _
                                               , ByVal enmType As CConst.TypeAdminSetting) As Control
            ' Starts as Nothing, which is what the caller receives for a type with no matching
            ' case.
            Dim objRet As Control = Nothing
            Dim objMultiLineSetting As MfpMultiLineSetting = GetControlType(objControl)

            With objMultiLineSetting
                Select Case enmType
                    Case CConst.TypeAdminSetting.ctlLine2Setting
                        objRet = .ctlLine2Setting
                    Case CConst.TypeAdminSetting.ctlDialType2nd
                        objRet = .ctlDialType2nd
                    Case CConst.TypeAdminSetting.ctlNumberOfReceive2nd
                        objRet = .ctlNumberOfReceive2nd
                    Case CConst.TypeAdminSetting.ctlSoundEnable2nd
                        objRet = .ctlSoundEnable2nd
                End Select
            End With
            objMultiLineSetting = Nothing
            Return objRet
        End Function

        ''' <summary>
        ''' 初期表示するためのデフォルト値取得
        ''' </summary>
        ''' <param name="objOriginalDeviceAdminSetting">DB値</param>
        ''' <param name="enmType">コントロールタイプ</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As CDeviceAdminSetting, ByVal enmType As CConst.TypeAdminSetting, ByVal objControl As Control) As String
            Dim defaultData As String = ""
            ' Reads the passed setting tree under PermanentSetting.Fax.MultiLinesSetting, not the
            ' screen, so the result shows what was passed in rather than what has been typed; a
            ' Nothing anywhere on this path throws NullReferenceException.
            Dim objCFaxMultiLinesSetting As CMultiLinesSetting = objOriginalDeviceAdminSetting.PermanentSetting.Fax.MultiLinesSetting

            With objCFaxMultiLinesSetting
                Select Case enmType
                    Case CConst.TypeAdminSetting.ctlLine2Setting
                        defaultData = .LineSetting.Line2Setting
                    Case CConst.TypeAdminSetting.ctlDialType2nd
                        defaultData = .CircuitParameter.DialType
                    Case CConst.TypeAdminSetting.ctlNumberOfReceive2nd
                        defaultData = .CircuitParameter.NumberOfReceive
                    Case CConst.TypeAdminSetting.ctlSoundEnable2nd
                        ' The monitor-sound value sits one level deeper under
                        ' CircuitMonitorSound.Enable; GetDefineItem follows the same path in the
                        ' validator tree.
                        defaultData = .CircuitParameter.CircuitMonitorSound.Enable
                End Select
            End With

            objCFaxMultiLinesSetting = Nothing

            Return defaultData
        End Function

        ''' <summary>
        ''' コントロールを表示
        ''' </summary>
        ''' <param name="objControl"></param>
        ''' <param name="enmType"></param>
        ''' <remarks></remarks>
        Public Shared Sub VisibleTargetPanel(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting)
            ' Only ever sets Visible to True: nothing here hides a field, and an unmatched type
            ' changes nothing.
            Dim objMultiLineSetting As MfpMultiLineSetting = GetControlType(objControl)

            With objMultiLineSetting
                Select Case enmType
                    Case CConst.TypeAdminSetting.ctlLine2Setting
                        .ctlLine2Setting.Visible = True
                    Case CConst.TypeAdminSetting.ctlDialType2nd
                        .ctlDialType2nd.Visible = True
                    Case CConst.TypeAdminSetting.ctlNumberOfReceive2nd
                        .ctlNumberOfReceive2nd.Visible = True
                    Case CConst.TypeAdminSetting.ctlSoundEnable2nd
                        .ctlSoundEnable2nd.Visible = True
                End Select
            End With

            objMultiLineSetting = Nothing
        End Sub

        ''' <summary>
        ''' 設定値をオブジェクトに反映
        ''' </summary>
        ''' <param name="objControl"></param>
        ''' <param name="objDeviceAdminSetting"></param>
        ''' <remarks></remarks>
        Public Shared Sub GUIToObject(ByVal objControl As Control, ByRef objDeviceAdminSetting As CDeviceAdminSetting)
            Dim objMultiLineSetting As MfpMultiLineSetting = GetControlType(objControl)
            ' No enmType is involved: the user control's own GUIToObject copies its full contents
            ' into the setting object in one call, and the ByRef setting is handed straight on.
            objMultiLineSetting.GUIToObject(objDeviceAdminSetting)
        End Sub

        ''' <summary>
        ''' ラジオボタン、コンボボックスの初期化
        ''' </summary>
        ''' <param name="objControl"></param>
        ''' <param name="objParameterInfo"></param>
        ''' <remarks></remarks>
        Public Shared Sub InitControl(ByVal objControl As Control, ByVal objParameterInfo As CParameterInfo)
            Dim objMultiLineSetting As MfpMultiLineSetting = GetControlType(objControl)

            ' All four children share the user control's ToolTip1 and the same objParameterInfo;
            ' the two list fields take their definition item from GetDefineItem and their choices
            ' from CAdmin.
            objMultiLineSetting.ctlLine2Setting.InitControl( _
                                            GetDefineItem(CConst.TypeAdminSetting.ctlLine2Setting) _
                                            , CAdmin.GetLine2SettingItemList _
                                            , objMultiLineSetting.ToolTip1 _
                                            , objParameterInfo _
                                            , True)
            objMultiLineSetting.ctlDialType2nd.InitControl( _
                                            GetDefineItem(CConst.TypeAdminSetting.ctlDialType2nd) _
                                            , CAdmin.GetDialType2ndItemList _
                                            , objMultiLineSetting.ToolTip1 _
                                            , objParameterInfo _
                                            , True)
            ' The receive count uses the text-input form of InitControl with
            ' PsaInputText.ControlType.OnlyNumeric, which takes a control type and two flags in
            ' place of an item list.
            objMultiLineSetting.ctlNumberOfReceive2nd.InitControl( _
                                            GetDefineItem(CConst.TypeAdminSetting.ctlNumberOfReceive2nd) _
                                            , PsaInputText.ControlType.OnlyNumeric _
                                            , objMultiLineSetting.ToolTip1 _
                                            , objParameterInfo _
                                            , False _
                                            , True _
                                            )
            ' The monitor-sound switch is labelled with objParameterInfo.MsgFuncSetting and
            ' MsgFuncNoSetting rather than with a definition item or choice list.
            objMultiLineSetting.ctlSoundEnable2nd.InitControl( _
                                        objParameterInfo.MsgFuncSetting _
                                        , objParameterInfo.MsgFuncNoSetting _
                                        , objMultiLineSetting.ToolTip1 _
                                        , objParameterInfo _
                                        , True _
                                        )

            objMultiLineSetting = Nothing
        End Sub

        ''' <summary>
        ''' 項目定義情報を取得
        ''' </summary>
        ''' <param name="enmType">対象となるコントロール</param>
        ''' <returns>項目定義情報</returns>
        Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As CDefineItem
            ' Definitions come from the shared validator object
            ' Define.Validater.DefDevicePermanentSetting_Fax.MultiLinesSetting, which mirrors the
            ' path GetDefaultData walks in the device data, so a field's rules and its stored
            ' value are found the same way.
            Dim objValidater As DevicePermanentSetting.Parameter.Fax.CMultiLinesSetting = Define.Validater.DefDevicePermanentSetting_Fax.MultiLinesSetting

            With objValidater
                Select Case enmType
                    Case CConst.TypeAdminSetting.ctlLine2Setting
                        ' Each Return leaves the method from inside the With block, so the
                        ' clean-up lines below are not reached when a case matches.
                        Return .LineSetting.Line2Setting
                    Case CConst.TypeAdminSetting.ctlDialType2nd
                        Return .CircuitParameter.DialType
                    Case CConst.TypeAdminSetting.ctlNumberOfReceive2nd
                        Return .CircuitParameter.NumberOfReceive
                    Case CConst.TypeAdminSetting.ctlSoundEnable2nd
                        Return .CircuitParameter.CircuitMonitorSound.Enable
                End Select
            End With
            ' Reached only when enmType matches none of the four cases, so the caller receives
            ' Nothing for an unknown type.
            objValidater = Nothing
            Return Nothing
        End Function
    End Class
End Namespace
