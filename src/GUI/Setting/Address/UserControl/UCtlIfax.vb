' A settings panel that edits one value, the ToInfo field of an IfaxMode parameter object, through
' the single text box txtAddress. ObjectToGUI copies the stored value into the box, and
' GUIToObject copies the box text back, so the two form a load/save pair around user editing.
' InitControl configures the same box from a definition object's ToInfo entry, accepting all input
' types and linking the access label, the required-field label and the tooltip.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent

Namespace GUI.Setting.Address.UserControl
''' <summary>
''' インタフェース設定用UserControl
''' </summary>
Public Class UCtlIfax

  ''' <summary>
  ''' InitializeComponent must run first so the designer controls exist before myInit runs.
  ''' </summary>
  Public Sub New()

    ' この呼び出しは、Windows フォーム デザイナで必要です。
    InitializeComponent()

    ' InitializeComponent() 呼び出しの後で初期化を追加します。
    Call myInit()

  End Sub

#Region "初期処理群"

  ''' <summary>
  ''' 初期処理
  ''' </summary>
  Private Sub myInit()

    '#### GUI固定値の設定 ####'

  End Sub

#End Region

#Region "Load/Save処理群"

  ''' <summary>機能設定値→GUI状態の設定</summary>
  Public Sub ObjectToGUI(ByVal objIfaxMode As DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter.CIfaxMode)

    ' Any text already in the box is replaced by ToInfo.
    With objIfaxMode
      '#### メニュー ####'
      'E-mailアドレス
      txtAddress.Text = .ToInfo
    End With

  End Sub

  ''' <summary>GUI状態→機能設定値に設定</summary>
  Public Sub GUIToObject(ByRef objIfaxMode As DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter.CIfaxMode)

    ' The box text is copied without trimming or checks, so an empty box sets ToInfo to an empty
    ' string.
    With objIfaxMode
      '#### メニュー ####'
      'E-mailアドレス
      .ToInfo = txtAddress.Text
    End With

  End Sub

#End Region

#Region "ラベル設定"

  ''' <summary>
  ''' コントロールの名称を設定する
  ''' </summary>
  Public Sub InitControl(ByVal objDefine As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Address.Parameter.Abbr.CIfaxMode, _
                         ByRef objLabelNecessary As Label, _
                         ByRef objToolTip As System.Windows.Forms.ToolTip)

    '-----------------------------------------------------------------------------------------------------
    '設定画面：アドレス帳
    '-----------------------------------------------------------------------------------------------------
    Call txtAddress.InitControl(objDefine.ToInfo, _
                                UserComponent.PsaInputText.ControlType.All, _
                                lblAddress_Acs, _
                                objLabelNecessary, _
                                objToolTip)

    Exit Sub

  End Sub

#End Region

End Class
End Namespace
