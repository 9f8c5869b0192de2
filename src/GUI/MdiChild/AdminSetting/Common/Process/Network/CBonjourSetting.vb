' Routes generic admin-setting requests for Bonjour to an MfpBonjourSetting user control, keyed by
' two CConst.TypeAdminSetting values: the enable switch and the Bonjour name. Methods that act on
' the screen cast the passed Control in GetControlType and select a child with the same two-case
' Select Case. GetDefaultData reads NetworkSetting.Bonjour from a device setting, and GUIToObject
' hands the whole control back into a CDeviceAdminSetting. InitControl gives the switch on/off
' messages and the name field its definition from GetDefineItem; any other type yields an empty
' string, Nothing, or no change.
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
''' Stateless: every member is Shared, so calls share nothing except the objects passed to them.
''' </summary>
Public Class CBonjourSetting
    ''' <summary>
    ''' 本メソッド内にプラグイン内のControl型にキャストする処理を記載する
    ''' </summary>
    ''' <param name="objControl"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetControlType(ByVal objControl As Control) As MfpBonjourSetting
        ' CType throws InvalidCastException for a control of another type and returns Nothing for
        ' Nothing, after which the callers' With blocks throw NullReferenceException on first use.
        Return CType(objControl, MfpBonjourSetting)
    End Function

    ''' <summary>
    ''' 表示データ取得
    ''' </summary>
    ''' <param name="objControl"></param>
    ''' <param name="enmType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetDisplayData(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting) As String
        ' Stays empty unless enmType is ctlBonjourEnable or ctlBonjourName, in which case the
        ' child's GetValue supplies the result.
        Dim strDisplay As String = ""
        Dim objBonjourSetting As MfpBonjourSetting = GetControlType(objControl)

        With objBonjourSetting
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlBonjourEnable
                    strDisplay = .ctlBonjourEnable.GetValue
                Case CConst.TypeAdminSetting.ctlBonjourName
                    strDisplay = .ctlBonjourName.GetValue
            End Select
        End With
        objBonjourSetting = Nothing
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
        ' Same two cases as GetDisplayData but through GetText; both Select Case blocks must list
        ' the same types to map them to the same child.
        Dim strDisplay As String = ""
        Dim objBonjourSetting As MfpBonjourSetting = GetControlType(objControl)

        With objBonjourSetting
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlBonjourEnable
                    strDisplay = .ctlBonjourEnable.GetText
                Case CConst.TypeAdminSetting.ctlBonjourName
                    strDisplay = .ctlBonjourName.GetText
            End Select
        End With

        objBonjourSetting = Nothing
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
        ' Nothing is returned for any type other than the two Bonjour children.
        Dim objRet As Control = Nothing
      Dim objBonjourSetting As MfpBonjourSetting = GetControlType(objControl)

      With objBonjourSetting
         Select Case enmType
            Case CConst.TypeAdminSetting.ctlBonjourEnable
               objRet = .ctlBonjourEnable
            Case CConst.TypeAdminSetting.ctlBonjourName
               objRet = .ctlBonjourName
         End Select
      End With
      objBonjourSetting = Nothing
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
        ' Reads the passed setting object rather than the screen; if NetworkSetting or Bonjour is
        ' Nothing the first member access throws NullReferenceException.
        Dim objBonjour As CBonjour = objOriginalDeviceAdminSetting.NetworkSetting.Bonjour

        With objBonjour
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlBonjourEnable
                    ' IsEnable goes through ToString so it can be returned as a String alongside
                    ' the name.
                    defaultData = .IsEnable.ToString
                Case CConst.TypeAdminSetting.ctlBonjourName
                    defaultData = .BonjourName
            End Select
        End With

        objBonjour = Nothing
        Return defaultData
    End Function

    ''' <summary>
    ''' コントロールを表示
    ''' </summary>
    ''' <param name="objControl"></param>
    ''' <param name="enmType"></param>
    ''' <remarks></remarks>
    Public Shared Sub VisibleTargetPanel(ByVal objControl As Control, ByVal enmType As CConst.TypeAdminSetting)
        ' Only makes the chosen child visible; an unmatched type changes nothing, and nothing here
        ' hides a field.
        Dim objBonjourSetting As MfpBonjourSetting = GetControlType(objControl)

        With objBonjourSetting
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlBonjourEnable
                    .ctlBonjourEnable.Visible = True
                Case CConst.TypeAdminSetting.ctlBonjourName
                    .ctlBonjourName.Visible = True
            End Select
        End With

        objBonjourSetting = Nothing
    End Sub

    ''' <summary>
    ''' 設定値をオブジェクトに反映
    ''' </summary>
    ''' <param name="objControl"></param>
    ''' <param name="objDeviceAdminSetting"></param>
    ''' <remarks></remarks>
    Public Shared Sub GUIToObject(ByVal objControl As Control, ByRef objDeviceAdminSetting As CDeviceAdminSetting)
        Dim objBonjourSetting As MfpBonjourSetting = GetControlType(objControl)
        ' The user control's own GUIToObject writes both fields at once; no type selection is
        ' involved.
        objBonjourSetting.GUIToObject(objDeviceAdminSetting)
    End Sub

    ''' <summary>
    ''' ラジオボタン、コンボボックスの初期化
    ''' </summary>
    ''' <param name="objControl"></param>
    ''' <param name="objParameterInfo"></param>
    ''' <remarks></remarks>
    Public Shared Sub InitControl(ByVal objControl As Control, ByVal objParameterInfo As CParameterInfo)
        ' Both children share this control's ToolTip1 and the same objParameterInfo.
        Dim objBonjourSetting As MfpBonjourSetting = GetControlType(objControl)

        'Bonjour(Enable)(有効)を「Enable」から「有効」の変更
        objBonjourSetting.ctlBonjourEnable.InitControl(objParameterInfo.OnMessage, objParameterInfo.OffMessage, objBonjourSetting.ToolTip1, objParameterInfo, True)

        ' BonjourName表示文字列の変更
        objBonjourSetting.ctlBonjourName.InitControl( _
                                                GetDefineItem(CConst.TypeAdminSetting.ctlBonjourName) _
                                                , PsaInputText.ControlType.AlphabetAndNumeric _
                                                , objBonjourSetting.ToolTip1 _
                                                , objParameterInfo _
                                                , False _
                                                , True _
                                                )
        objBonjourSetting = Nothing
    End Sub

    ''' <summary>
    ''' 項目定義情報を取得
    ''' </summary>
    ''' <param name="enmType">対象となるコントロール</param>
    ''' <returns>項目定義情報</returns>
    Private Shared Function GetDefineItem(ByVal enmType As CConst.TypeAdminSetting) As CDefineItem
        ' Definitions come from DeviceInfoDetail.CBonjour through Define.Validater, not from the
        ' NetworkSetting.Bonjour data that GetDefaultData reads.
        Dim objValidater As DeviceInfoDetail.CBonjour = Define.Validater.DefDeviceInfoDetail_Bonjour

        With objValidater
            Select Case enmType
                Case CConst.TypeAdminSetting.ctlBonjourEnable
                    Return .Enable
                Case CConst.TypeAdminSetting.ctlBonjourName
                    Return .BonjourName
                ' Case Else is empty, so an unlisted type leaves the Select and reaches the Return
                ' Nothing below.
                Case Else

            End Select
        End With

        ' Reached only when neither case returned, because each match leaves the method from
        ' inside the With block.
        objValidater = Nothing
        Return Nothing
    End Function
End Class
End Namespace
