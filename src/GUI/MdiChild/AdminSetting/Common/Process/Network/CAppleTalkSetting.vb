' Routes generic admin-setting requests for AppleTalk to an MfpAppleTalkSetting user control,
' keyed by three CConst.TypeAdminSetting values: enable, printer name and zone. Methods that act
' on the screen cast the passed Control in GetControlType and pick one child per type with the
' same Select Case. GetDefaultData reads NetworkSetting.AppleTalk from a device setting instead,
' and GUIToObject hands the whole control's contents back into a CDeviceAdminSetting. InitControl
' prepares the three children with a shared tooltip, giving the enable switch on/off messages and
' the two text fields definitions from GetDefineItem; an unknown type yields an empty string,
' Nothing, or no change.
Option Explicit On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.UserControl
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.DataObject.Device
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Network
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent

Namespace GUI.MdiChild.AdminSetting.Common.Process.Network
''' <summary>
''' AppleTalk設定　処理クラス
'''　</summary>
Public Class CAppleTalkSetting

    ''' <summary>
    ''' 本メソッド内にプラグイン内のControl型にキャストする処理を記載する
    ''' </summary>
    ''' <param name="objControl"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetControlType(ByVal objControl As Control) As MfpAppleTalkSetting
        ' CType throws InvalidCastException for any control that is not an MfpAppleTalkSetting and
        ' passes Nothing through, after which member access in the callers throws
        ' NullReferenceException.
        Return CType(objControl, MfpAppleTalkSetting)
    End Function

    ''' <summary>
    ''' 表示データ取得
    ''' </summary>
    ''' <param name="objControl"></param>
    ''' <param name="enmType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetDisplayData(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As String
        ' Empty string is the result for any type other than the three handled below; the others
        ' read the child's GetValue.
        Dim strDisplay As String = ""
        Dim objAppleTalkSetting As MfpAppleTalkSetting = GetControlType(objControl)

        With objAppleTalkSetting
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlAppleTalkEnable
                    strDisplay = .ctlAppleTalkEnable.GetValue
                Case CConst.TypeAdminSetting.ctlAppleTalkPrinterName
                    strDisplay = .ctlAppleTalkPrinterName.GetValue
                Case CConst.TypeAdminSetting.ctlAppleTalkZone
                    strDisplay = .ctlAppleTalkZone.GetValue
            End Select
        End With
        objAppleTalkSetting = Nothing
        Return strDisplay
    End Function

    ''' <summary>
    ''' 表示値取得
    ''' </summary>
    ''' <param name="objControl"></param>
    ''' <param name="enmType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetDisplayValue(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As String
        ' Mirrors GetDisplayData case for case but reads GetText, so a type added to one Select
        ' Case belongs in the other as well.
        Dim strDisplay As String = ""
        Dim objAppleTalkSetting As MfpAppleTalkSetting = GetControlType(objControl)

        With objAppleTalkSetting
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlAppleTalkEnable
                    strDisplay = .ctlAppleTalkEnable.GetText
                Case CConst.TypeAdminSetting.ctlAppleTalkPrinterName
                    strDisplay = .ctlAppleTalkPrinterName.GetText
                Case CConst.TypeAdminSetting.ctlAppleTalkZone
                    strDisplay = .ctlAppleTalkZone.GetText
            End Select
        End With

        objAppleTalkSetting = Nothing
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
        ' Stays Nothing when enmType names none of the three AppleTalk children.
        Dim objRet As Control = Nothing
        Dim objAppleTalkSetting As MfpAppleTalkSetting = GetControlType(objControl)

        With objAppleTalkSetting
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlAppleTalkEnable
                    objRet = .ctlAppleTalkEnable
                Case CConst.TypeAdminSetting.ctlAppleTalkPrinterName
                    objRet = .ctlAppleTalkPrinterName
                Case CConst.TypeAdminSetting.ctlAppleTalkZone
                    objRet = .ctlAppleTalkZone
            End Select
         End With
            objAppleTalkSetting = Nothing
        Return objRet
    End Function

    ''' <summary>
    ''' デフォルトデータ取得
    ''' </summary>
    ''' <param name="objOriginalDeviceAdminSetting"></param>
    ''' <param name="enmType"></param>
    ''' <param name="objControl"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetDefaultData(ByVal objOriginalDeviceAdminSetting As CDeviceAdminSetting, ByVal enmType As CConst.TypeAdminSetting, ByVal objControl As Control) As String
        Dim defaultData As String = ""
        ' Reads the passed setting object, not the screen; a Nothing NetworkSetting or AppleTalk
        ' makes the first member access throw NullReferenceException.
        Dim objAppleTalk As CAppleTalk = objOriginalDeviceAdminSetting.NetworkSetting.AppleTalk

        With objAppleTalk
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlAppleTalkEnable
                    ' IsEnable is converted with ToString so it can be returned as a String like
                    ' the name and zone values.
                    defaultData = .IsEnable.ToString
                Case CConst.TypeAdminSetting.ctlAppleTalkPrinterName
                    defaultData = .PrinterName
                Case CConst.TypeAdminSetting.ctlAppleTalkZone
                    ' The zone value is Zone.Desired, the same member GetDefineItem uses in the
                    ' validator tree for this field.
                    defaultData = .Zone.Desired
            End Select
        End With

        objAppleTalk = Nothing
        Return defaultData
    End Function

    ''' <summary>
    ''' コントロールを表示
    ''' </summary>
    ''' <param name="objControl"></param>
    ''' <param name="enmType"></param>
    ''' <remarks></remarks>
    Public Shared Sub VisibleTargetPanel(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting)
        ' Only sets Visible to True; no field is hidden here, and an unmatched type leaves every
        ' child as it was.
        Dim objAppleTalkSetting As MfpAppleTalkSetting = GetControlType(objControl)

        With objAppleTalkSetting
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlAppleTalkEnable
                    .ctlAppleTalkEnable.Visible = True
                Case CConst.TypeAdminSetting.ctlAppleTalkPrinterName
                    .ctlAppleTalkPrinterName.Visible = True
                Case CConst.TypeAdminSetting.ctlAppleTalkZone
                    .ctlAppleTalkZone.Visible = True
            End Select
        End With

        objAppleTalkSetting = Nothing
    End Sub

    ''' <summary>
    ''' 設定値をオブジェクトに反映
    ''' </summary>
    ''' <param name="objControl"></param>
    ''' <param name="objDeviceAdminSetting"></param>
    ''' <remarks></remarks>
    Public Shared Sub GUIToObject(ByVal objControl As Control, ByRef objDeviceAdminSetting As CDeviceAdminSetting)
        Dim objAppleTalkSetting As MfpAppleTalkSetting = GetControlType(objControl)
        ' The user control's own GUIToObject copies all three fields at once; no type selection
        ' happens on this path.
        objAppleTalkSetting.GUIToObject(objDeviceAdminSetting)
    End Sub

    ''' <summary>
    ''' ラジオボタン、コンボボックスの初期化
    ''' </summary>
    ''' <param name="objControl"></param>
    ''' <param name="objParameterInfo"></param>
    ''' <remarks></remarks>
    Public Shared Sub InitControl(ByVal objControl As Control, ByVal objParameterInfo As CParameterInfo)

        ' The three children share this control's ToolTip1 and the same objParameterInfo, so
        ' messages and tooltips are set up consistently for the panel.
        Dim objAppleTalkSetting As MfpAppleTalkSetting = GetControlType(objControl)

        'AppleTalk(Enable)(有効)を「Enable」から「有効」の変更
        objAppleTalkSetting.ctlAppleTalkEnable.InitControl(objParameterInfo.OnMessage, objParameterInfo.OffMessage, objAppleTalkSetting.ToolTip1, objParameterInfo, True)

        ' PrinterName表示文字列の変更
        objAppleTalkSetting.ctlAppleTalkPrinterName.InitControl( _
                                                GetDefineItem(CConst.TypeAdminSetting.ctlAppleTalkPrinterName) _
                                                , PsaInputText.ControlType.AlphabetAndNumeric _
                                                , objAppleTalkSetting.ToolTip1 _
                                                , objParameterInfo _
                                                , False _
                                                , True _
                                                )

        ' Zone表示文字列の変更
        objAppleTalkSetting.ctlAppleTalkZone.InitControl( _
                                                GetDefineItem(CConst.TypeAdminSetting.ctlAppleTalkZone) _
                                                , PsaInputText.ControlType.AlphabetAndNumeric _
                                                , objAppleTalkSetting.ToolTip1 _
                                                , objParameterInfo _
                                                , False _
                                                , True _
                                                )
        objAppleTalkSetting = Nothing
    End Sub

    ''' <summary>
    ''' 項目定義情報を取得
    ''' </summary>
    ''' <param name="enmType">対象となるコントロール</param>
    ''' <returns>項目定義情報</returns>
    Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As CDefineItem
        ' Definitions come from DeviceInfoDetail.CAppleTalk through Define.Validater, a different
        ' tree from the NetworkSetting.AppleTalk data that GetDefaultData reads.
        Dim objValidater As DeviceInfoDetail.CAppleTalk = Define.Validater.DefDeviceInfoDetail_AppleTalk

        With objValidater
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlAppleTalkEnable
                    Return .Enable
                Case CConst.TypeAdminSetting.ctlAppleTalkPrinterName
                    Return .PrinterName
                Case CConst.TypeAdminSetting.ctlAppleTalkZone
                    Return .Zone.Desired
                ' Case Else is empty, so an unlisted type drops out of the Select and reaches the
                ' Return Nothing below.
                Case Else

            End Select
        End With
        ' Reached only when no case returned, because each matching case leaves the method
        ' directly from inside the With block.
        objValidater = Nothing
        Return Nothing
    End Function
End Class

End Namespace
