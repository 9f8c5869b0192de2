' Edits the erase margins of a scanned original, either as one frame width applied to every side
' or as separate top, bottom, left and right widths held in four size sub-controls. SetData fills
' the sub-controls and radio buttons from a COriginalErase, and GetData writes them back in the
' opposite direction. GetValue and GetText turn the current screen state into a compact value
' string and a display string. The radio state decides through SetEnabled which inputs are
' editable. Every sub-control change or radio switch is re-raised as DataChanged with this control
' as sender.
Imports System.ComponentModel
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Common.CEnumDefine
Imports DRADEVIO.bt.psa.v2.DataObject.Device.Address
Imports objParameter = DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter
Imports objDefine = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Address.Parameter

Namespace GUI.Setting.Address.UserControl
Partial Public Class UCtlDetailErase

#Region "初期化処理"

    '***************************************************************************************************************** IntelliSense補助
    Public Sub New()
        InitializeComponent()
        myInit()
    End Sub

    Private Sub myInit()
    End Sub

#End Region

#Region "プロパティ"

    '***************************************************************************************************************** プロパティ
    ''' <summary>画面下部のヘルプメッセージを表す文字列</summary>
    Public Property HelpText() As String
        Get
            Return lblDetail.Text
        End Get
        Set(ByVal value As String)
            lblDetail.Text = value
        End Set
    End Property

#End Region

#Region "メソッド"

    '***************************************************************************************************************** SetData
    ''' <summary>指定されたPrintSettingのデータを画面に設定する</summary>
    ''' <param name="objOriginalErase"> 対象の COriginalErase </param>
    Public Sub SetData(ByVal objOriginalErase As objParameter.COriginalErase)
        ' Frame mode keeps its single width in Top, so the four side controls are cleared and only
        ' the frame control shows a value.
        With objOriginalErase
            ''設定方法
            rdoFrameSetting_Acs.Checked = .IsFrameErase '枠消し
            If rdoFrameSetting_Acs.Checked Then
                ctlTop.SetData("0")
                ctlBottom.SetData("0")
                ctlRight.SetData("0")
                ctlLeft.SetData("0")
                ctlFrame.SetData(.Top)
            Else
                ' Argument order does not matter here because all four values are only tested
                ' against zero.
                If IsCenterErase(.Top, .Bottom, .Right, .Left) Then
                    ' A fractional setting with every side at zero is shown as frame mode with a
                    ' zero frame width. For example, Top=Bottom=Left=Right="0" checks the frame
                    ' radio and sets ctlFrame to "0".
                    ctlTop.SetData("0")
                    ctlBottom.SetData("0")
                    ctlRight.SetData("0")
                    ctlLeft.SetData("0")
                    ctlFrame.SetData(.Top)
                    ' Setting Checked here runs rdoFrameSetting_Acs_CheckedChanged, so DataChanged
                    ' is raised while loading.
                    rdoFrameSetting_Acs.Checked = True 'Center の場合は frame erase
                Else
                    ctlTop.SetData(.Top)
                    ctlBottom.SetData(.Bottom)
                    ctlRight.SetData(.Right)
                    ctlLeft.SetData(.Left)
                    ctlFrame.SetData("0")
                    rdoFractionalSetting_Acs.Checked = True
                End If
            End If
        End With
        ' Called unconditionally because no CheckedChanged handler runs when the radio state does
        ' not change, and that handler is what normally updates enabled states.
        SetEnabled()
    End Sub
    ''' <summary>
    ''' Reads the raw side values straight from the controls, so a side whose check box is off still
    ''' counts with its stored value.
    ''' </summary>
    Private Function IsCenterErase() As Boolean
        Return IsCenterErase(ctlTop.GetValue, ctlBottom.GetValue, ctlLeft.GetValue, ctlRight.GetValue)
    End Function
    Private Function IsCenterErase(ByVal strTop As String, ByVal strBottom As String, _
                                   ByVal strLeft As String, ByVal strRight As String) As Boolean
        ' Each string is converted to Decimal, so "0.0" counts as zero just like "0". Because And
        ' does not short-circuit, all four strings are converted even when the first is non-zero.
        If CType(strTop, Decimal) = CType(0, Decimal) And _
                CType(strBottom, Decimal) = CType(0, Decimal) And _
                CType(strLeft, Decimal) = CType(0, Decimal) And _
                CType(strRight, Decimal) = CType(0, Decimal) Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Exactly one input mode is editable: in frame mode only ctlFrame is enabled, otherwise only
    ''' the four side controls are.
    ''' </summary>
    Private Sub SetEnabled()
        Dim objEnable As Boolean
        Dim objDisable As Boolean
        If rdoFrameSetting_Acs.Checked Then
            objEnable = True
            objDisable = False
        Else
            objEnable = False
            objDisable = True
        End If

        ctlTop.Enabled = objDisable
        ctlBottom.Enabled = objDisable
        ctlRight.Enabled = objDisable
        ctlLeft.Enabled = objDisable
        ctlFrame.Enabled = objEnable
    End Sub

    '***************************************************************************************************************** GetData
    ''' <summary>画面のデータを指定されたDataObjectに設定する</summary>
    ''' <param name="objOriginalErase"> 対象の COriginalErase </param>
    Public Sub GetData(ByRef objOriginalErase As objParameter.COriginalErase)
        With objOriginalErase
            'IsFrameErase 取得
            .IsFrameErase = rdoFrameSetting_Acs.Checked '枠消し
            ' In frame mode the frame width is written into Top and then copied, so all four sides
            ' of the data object come out equal.
            If rdoFrameSetting_Acs.Checked Then
                ' Frame Erase
                ctlFrame.GetData(.Top)
                .Bottom = .Top
                .Right = .Top
                .Left = .Top
            Else
                ' Fractional Erase
                ctlTop.GetData(.Top)
                ctlBottom.GetData(.Bottom)
                ctlRight.GetData(.Right)
                ctlLeft.GetData(.Left)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Builds a single value string in the order top, bottom, left, right. For example, fractional
    ''' values 1, 2, 3 and 4 give "1,2,3,4", all zeros collapse to "0", and frame mode with a width
    ''' of 5 gives "5".
    ''' </summary>
    Public Function CreateValueList(ByVal _FrameErase As Boolean _
                                  , ByVal _ValueTop As String _
                                  , ByVal _ValueBottom As String _
                                  , ByVal _ValueLeft As String _
                                  , ByVal _ValueRight As String _
                                  , ByVal _ValueFrame As String) As String
        If _FrameErase Then
            Return _ValueFrame
        Else
            If IsCenterErase(_ValueTop, _ValueBottom, _ValueLeft, _ValueRight) Then
                Return "0"
            End If
            Return _ValueTop & "," & _ValueBottom & "," & _ValueLeft & "," & _ValueRight
        End If
    End Function
    ''' <summary>
    ''' Each side is passed through GetControlValue, so an unchecked sub-control contributes "0"
    ''' whatever its entered value.
    ''' </summary>
    Public Function GetValue() As String
        Return CreateValueList(rdoFrameSetting_Acs.Checked _
                             , GetControlValue(ctlTop) _
                             , GetControlValue(ctlBottom) _
                             , GetControlValue(ctlLeft) _
                             , GetControlValue(ctlRight) _
                             , GetControlValue(ctlFrame))
    End Function
    ''' <summary>
    ''' Uses the sub-control's own check box to decide whether its value applies at all.
    ''' </summary>
    Private Function GetControlValue(ByVal ctlSetting As UCtlSizeSettingFrame) As String
        If ctlSetting.chkSetting_Acs.Checked Then
            Return ctlSetting.GetValue
        Else
            Return "0"
        End If
    End Function

    ''' <summary>
    ''' Returns the frame text alone in frame mode, otherwise the four sides joined by ", " in the
    ''' order top, bottom, left, right, with _UnSettingValue passed through to each sub-control.
    ''' </summary>
    Public Function GetText(ByVal _UnCheckedValue As String, ByVal _UnSettingValue As String) As String
        If rdoFrameSetting_Acs.Checked Then
            Return ctlFrame.GetText(_UnSettingValue)
        Else
            Return ctlTop.GetText(_UnSettingValue) & ", " _
                 & ctlBottom.GetText(_UnSettingValue) & ", " _
                 & ctlLeft.GetText(_UnSettingValue) & ", " _
                 & ctlRight.GetText(_UnSettingValue)
        End If
    End Function

    '***************************************************************************************************************** InitControls
    ''' <summary>コントロールを初期化するメソッド</summary>
    ''' <param name="objDefineItem">Addressプログラムキー情報</param>
    Public Sub InitControl(ByVal objDefineItem As objDefine.ProgramKey.COriginalErase, ByVal enmUnitType As UnitType, ByVal enmNumericType As NumericType)
        ctlTop.InitControl(objDefineItem.Top, "EraseTop", enmUnitType, enmNumericType)
        Me.ctlBottom.InitControl(objDefineItem.Bottom, "EraseBottom", enmUnitType, enmNumericType)
        Me.ctlRight.InitControl(objDefineItem.Right, "EraseRight", enmUnitType, enmNumericType)
        Me.ctlLeft.InitControl(objDefineItem.Left, "EraseLeft", enmUnitType, enmNumericType)
        ' The frame control is set up with the Top definition because frame mode stores its width
        ' in Top.
        Me.ctlFrame.InitControl(objDefineItem.Top, "EraseFrame", enmUnitType, enmNumericType)

        ' A unit type other than these three leaves the help text as it was.
        Select Case enmUnitType
            Case UnitType.Metric
                lblDetail.Text = CResource.GetResource("Help_SizeSetting_Metric", "", "")
            Case UnitType.Float
                lblDetail.Text = CResource.GetResource("Help_SizeSetting_Float", "", "")
            Case UnitType.Fraction
                lblDetail.Text = CResource.GetResource("Help_SizeSetting_Fraction", "", "")
        End Select
    End Sub

#End Region

#Region "イベントハンドラー"

    '***************************************************************************************************************** イベント
    Public Event DataChanged(ByVal sender As Object)
    ''' <summary>
    ''' The side and frame handlers all forward a sub-control change with this control as sender, so
    ''' listeners see one source.
    ''' </summary>
    Private Sub ctlBottom_DataChanged(ByVal sender As Object) Handles ctlBottom.DataChanged
        RaiseEvent DataChanged(Me)
    End Sub
    Private Sub ctlTop_DataChanged(ByVal sender As Object) Handles ctlTop.DataChanged
        RaiseEvent DataChanged(Me)
    End Sub
    Private Sub ctlFrame_DataChanged(ByVal sender As Object) Handles ctlFrame.DataChanged
        RaiseEvent DataChanged(Me)
    End Sub
    Private Sub ctlLeft_DataChanged(ByVal sender As Object) Handles ctlLeft.DataChanged
        RaiseEvent DataChanged(Me)
    End Sub
    Private Sub ctlRight_DataChanged(ByVal sender As Object) Handles ctlRight.DataChanged
        RaiseEvent DataChanged(Me)
    End Sub
    ''' <summary>
    ''' Acts only when this button becomes checked and ignores unchecking, so switching modes
    ''' through these two handlers raises DataChanged once.
    ''' </summary>
    Private Sub rdoFrameSetting_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoFrameSetting_Acs.CheckedChanged
        If rdoFrameSetting_Acs.Checked Then
            SetEnabled()
            RaiseEvent DataChanged(Me)
        End If
    End Sub
    Private Sub rdoFractionalSetting_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoFractionalSetting_Acs.CheckedChanged
        If rdoFractionalSetting_Acs.Checked Then
            SetEnabled()
            RaiseEvent DataChanged(Me)
        End If
    End Sub

#End Region


    Public Sub SetFocusErrorControl()
        ' Only the first entry of Validater.ErrorLists decides where focus goes.
        Select Case CType(Validater.ErrorLists(0), ErrorListItem).ErrorItem_PROGRAM_KEY

            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_FrameErase
                'IsFrameErase 
                Me.grpSetting.Focus()

            ' A Top error in frame mode belongs to the frame control, since the frame width is
            ' held in Top.
            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_Top
                'Top
                If rdoFrameSetting_Acs.Checked = True Then
                    Me.ctlFrame.Focus()
                Else
                    Me.ctlTop.Focus()
                End If

            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_Bottom
                'Bottom
                Me.ctlBottom.Focus()

            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_Left
                'Left
                Me.ctlLeft.Focus()

            Case Constant.Fixed.PROGRAM_KEY.ScanConfiguration_OriginalErase_Right
                'Right
                Me.ctlRight.Focus()

        End Select
    End Sub
End Class
End Namespace
