' Edits one book-copy setting through an enable checkbox, a copy-type radio group, a
' binding-direction radio group and the child width control ctlCenter. InitControl must run first,
' because it stores the parameter info that GetText uses and sets up ctlCenter. SetData pushes
' stored values into the controls. GetData, GetValue and GetText read them back as separate
' values, as a comma-joined value string or as display text. Every change to the checkbox, the
' radios or ctlCenter refreshes which groups are enabled and then raises DataChanged. A type of
' "Divide_Page" is treated as the setting being off.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Setting.Address.FunctionAttributes

Namespace GUI.Setting.Address.UserControl

    ''' <summary>
    ''' ブックコピー設定用のユーザーコントロールです。
    ''' </summary>
    Public Class UCtlDetailBookCopy
        Inherits System.Windows.Forms.UserControl

#Region "変数定義"
        ''' <summary>デフォルトの状態</summary>
        Private myOriginalType As String

        ''' <summary>
        ''' Returned by Bind when neither binding radio is checked.
        ''' </summary>
        Private myOriginalBind As String

        ''' <summary>
        ''' Stored by InitControl; GetText uses it to turn type and binding codes into display
        ''' names, so GetText depends on InitControl having run.
        ''' </summary>
        Private myParameterInfo As CParameterInfo
#End Region

#Region "イベント定義"
        ''' <summary>
        ''' Raised after each checkbox, radio or ctlCenter change, once enabling has been refreshed;
        ''' the sender is this control.
        ''' </summary>
        Public Event DataChanged(ByVal sender As Object)
#End Region

#Region "プロパティ定義"

        ''' <summary>
        ''' InitControl overwrites lblDetail according to the unit type, so a value set here before
        ''' InitControl does not survive.
        ''' </summary>
        Public Property HelpText() As String
            Get
                Return lblDetail.Text
            End Get
            Set(ByVal value As String)
                lblDetail.Text = value
            End Set
        End Property

        Public Property CheckBoxText() As String
            Get
                Return chkEnabled_Acs.Text
            End Get
            Set(ByVal value As String)
                chkEnabled_Acs.Text = value
            End Set
        End Property

#End Region

#Region "関数定義"

#Region "外部用(public)"

        '=======================================================
        'Service	: データの設定を行います。
        '
        'Argument   : in  _Checked  = 設定有無
        '           : in  _Type     = 設定種類
        '           : in  _Bind     = 綴じ方向設定
        '           : in  _CenterErase = 折り目消し幅
        '               
        'Return     : Nothing
        '=======================================================
        Public Sub SetData(ByVal _Checked As Boolean, ByVal _Type As String, ByVal _Bind As String, ByVal _CenterErase As String)
            ' "Divide_Page" forces the box off even when _Checked is True. For example,
            ' SetData(True, "Divide_Page", ...) leaves it unchecked, and the BookCopyType setter
            ' then clears all four type radios through its Case Else.
            If _Checked And Not _Type.Equals("Divide_Page") Then
                chkEnabled_Acs.Checked = True
            Else
                chkEnabled_Acs.Checked = False
            End If
            ' Setting the radios and the checkbox can fire their CheckedChanged handlers, so
            ' DataChanged may be raised while the data is being loaded.
            BookCopyType = _Type
            Bind = _Bind
            ctlCenter.SetData(_CenterErase)

            ' Called explicitly because the checkbox handler only runs when Checked actually
            ' changes; without this call the group enabling could stay stale.
            SetControlEnabled(chkEnabled_Acs.Checked)
        End Sub

        '=======================================================
        'Service     : データを取得します。
        '
        'Argument    : 
        '            : ref _Checked = チェックボックスON/OFF状態
        '            : ref _Type    = 見開き/分割
        '            : ref _Bind    = 左綴じ/右綴じ
        '            : ref _CenterErase = 折り目消しの幅
        'Return      : 
        '=======================================================
        Public Sub GetData(ByRef _Checked As Boolean, ByRef _Type As String, ByRef _Bind As String, ByRef _CenterErase As String)
            ' _Checked is both input and output. When the box is unchecked and the incoming _Type
            ' is "Divide_Page", the caller's _Checked is kept unchanged. _Type must not be Nothing
            ' when the box is unchecked, because Equals is called on it.
            If chkEnabled_Acs.Checked Then
                _Checked = True
            ElseIf Not chkEnabled_Acs.Checked And Not _Type.Equals("Divide_Page") Then
                _Checked = False
            End If

            If _Checked Then
                ' In VB a string compared with Nothing also matches "". An unset type (no radio
                ' checked and no fallback) is therefore reported as "Divide_Page".
                If BookCopyType = Nothing Then
                    _Type = "Divide_Page"
                Else
                    _Type = BookCopyType
                End If
                _Bind = Bind
                ctlCenter.GetData(_CenterErase)
            Else
                ' When the setting is off, only the width is reset to "0". _Type and _Bind keep
                ' whatever the caller passed in.
                _CenterErase = "0"
            End If
        End Sub

        ''' <summary>
        ''' Returns _UnCheckedValue when the box is off. Otherwise it joins the type name, the
        ''' binding name (not for "Book") and ctlCenter's text with ", ". For example, Divide with
        ''' LeftBind gives "typeName, bindName, centerText". _UnSettingValue is only handed to
        ''' ctlCenter.GetText.
        ''' </summary>
        Public Function GetText(ByVal _UnCheckedValue As String, ByVal _UnSettingValue As String) As String
            If Not chkEnabled_Acs.Checked = True Then
                Return _UnCheckedValue
            End If

            Dim strResult As String
            Select Case BookCopyType
                ' "Book" leaves the binding out, matching SetControlEnabled, which disables
                ' grpMode for that type.
                Case "Book"
                    strResult = myParameterInfo.GetBookCopyTypeName(BookCopyType)
                Case Else
                    strResult = myParameterInfo.GetBookCopyTypeName(BookCopyType) & ", " & myParameterInfo.GetBookCopyBindName(Bind)
            End Select

            strResult = strResult & ", " & ctlCenter.GetText(_UnSettingValue)

            Return strResult
        End Function

        ''' <summary>
        ''' Builds the comma-separated value string from the given values, not from the controls.
        ''' Appending the Boolean yields "True" or "False". For example, (True, "Divide",
        ''' "LeftBind", "5") gives "True,Divide,LeftBind,5", and (True, "Book", x, "5") gives
        ''' "True,Book,5". Any call with _Checked False, or with type "Divide_Page", gives "False".
        ''' </summary>
        Public Function CreateValueList(ByVal _Checked As Boolean, ByVal _Type As String, ByVal _Bind As String, ByVal _CenterErase As String) As String

            Dim strResult As String = ""

            strResult = strResult & _Checked

            If _Type = "Divide_Page" Then
                ' Replaces the flag appended above, so a "Divide_Page" type always yields "False",
                ' even when _Checked is True.
                strResult = "False"
            Else
                If _Checked Then
                    strResult = strResult & "," & _Type

                    Select Case _Type
                        Case "Book"
                        Case Else
                            strResult = strResult & "," & _Bind
                    End Select

                    strResult = strResult & "," & _CenterErase
                End If
            End If

            Return strResult
        End Function

        ''' <summary>
        ''' ブックコピーの値を取得します。
        ''' </summary>
        ''' <returns>値の組み合わせ文字列</returns>
        ''' <remarks></remarks>
        Public Function GetValue() As String
            ' Reads the width through ctlCenter.GetValue, whereas GetData uses ctlCenter.GetData.
            Return CreateValueList(chkEnabled_Acs.Checked, BookCopyType, Bind, ctlCenter.GetValue)
        End Function

#End Region

#Region "内部用(private)"

        ''' <summary>
        ''' コントロールの使用不能制御を行います。（内部メソッド）
        ''' </summary>
        ''' <param name="blnEnabled">コントロール可否フラグ</param>
        ''' <remarks></remarks>
        Private Sub SetControlEnabled(ByVal blnEnabled As Boolean)
            ' When the setting is on, the type group and ctlCenter are enabled, and the binding
            ' group is enabled for every type except "Book". When it is off, all three are
            ' disabled.
            If blnEnabled Then
                grpKind.Enabled = True
                Select Case BookCopyType
                    Case "Book"   '見開きコピー
                        grpMode.Enabled = False
                    Case Else
                        grpMode.Enabled = True
                End Select
                ctlCenter.Enabled = True
            Else
                grpKind.Enabled = False
                grpMode.Enabled = False
                ctlCenter.Enabled = False
            End If


        End Sub

#End Region


#Region "初期化関連"

        ''' <summary>
        ''' Passes objDefineItem.Top and the key "EraseCenter" to ctlCenter. The help text is chosen
        ''' by unit type; any other unit type leaves lblDetail as it was.
        ''' </summary>
        Public Sub InitControl(ByVal objDefineItem As Define.Objects.Address.Parameter.ProgramKey.COriginalErase, ByRef objToolTip As System.Windows.Forms.ToolTip, ByVal objParameterInfo As CParameterInfo, ByVal enmUnitType As DataObject.Device.Common.CEnumDefine.UnitType, ByVal enmNumericType As DataObject.Device.Common.CEnumDefine.NumericType)
            myParameterInfo = objParameterInfo
            CCheckBox.InitControl(chkEnabled_Acs, objToolTip)
            ctlCenter.InitControl(objDefineItem.Top, "EraseCenter", enmUnitType, enmNumericType)

            Select Case enmUnitType
                Case DataObject.Device.Common.CEnumDefine.UnitType.unit_metric
                    Me.lblDetail.Text = Library.CResource.GetResource("Help_SizeSetting_Metric", "", "")
                Case DataObject.Device.Common.CEnumDefine.UnitType.unit_inch_decimal
                    Me.lblDetail.Text = Library.CResource.GetResource("Help_SizeSetting_Float", "", "")
                Case DataObject.Device.Common.CEnumDefine.UnitType.unit_inch_fraction
                    Me.lblDetail.Text = Library.CResource.GetResource("Help_SizeSetting_Fraction", "", "")
            End Select

        End Sub

#End Region

#Region "パーツ要素関連"

        '=======================================================
        'Service     : メイン設定(コピータイプ)のパーツ要素
        '
        'Argument    : 
        '
        'Return      : 
        '=======================================================
        Private Property BookCopyType() As String
            Get
                ' The radios are tested in a fixed order, so the first checked one wins. With none
                ' checked, the getter falls back to myOriginalType.
                If rdoSpread_Acs.Checked Then
                    Return "Book"
                ElseIf rdoSeparation_Acs.Checked Then
                    Return "Divide"
                ElseIf rdoFrontCover_Acs.Checked Then
                    Return "FrontCover"
                ElseIf rdoFrontBackCover_Acs.Checked Then
                    Return "FrontRearCover"
                Else
                    Return myOriginalType
                End If
            End Get
            Set(ByVal Value As String)
                ' Any value other than the four codes, "Divide_Page" included, unchecks all four
                ' type radios, so the getter then falls back to myOriginalType.
                Select Case Value
                    Case "Book"
                        rdoSpread_Acs.Checked = True
                    Case "Divide"
                        rdoSeparation_Acs.Checked = True
                    Case "FrontCover"
                        rdoFrontCover_Acs.Checked = True
                    Case "FrontRearCover"
                        rdoFrontBackCover_Acs.Checked = True
                    Case Else
                        rdoSpread_Acs.Checked = False
                        rdoSeparation_Acs.Checked = False
                        rdoFrontCover_Acs.Checked = False
                        rdoFrontBackCover_Acs.Checked = False
                End Select
            End Set
        End Property

        '=======================================================
        'Service     : メイン設定(綴じの位置)のパーツ要素
        '
        'Argument    : 
        '
        'Return      : 
        '=======================================================
        Private Property Bind() As String
            Get
                ' With neither binding radio checked, the getter falls back to myOriginalBind.
                If rdoRight_Acs.Checked Then
                    Return "RightBind"
                ElseIf rdoLeft_Acs.Checked Then
                    Return "LeftBind"
                Else
                    Return myOriginalBind
                End If
            End Get
            Set(ByVal Value As String)
                ' An unknown binding code clears both radios rather than leaving the previous
                ' choice selected.
                Select Case Value
                    Case "RightBind"
                        rdoRight_Acs.Checked = True
                    Case "LeftBind"
                        rdoLeft_Acs.Checked = True
                    Case Else
                        rdoRight_Acs.Checked = False
                        rdoLeft_Acs.Checked = False
                End Select
            End Set
        End Property

#End Region
#Region "Control Event"

        ''' <summary>
        ''' チェックボックスが変更されたときに発生します。
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub chkEnabled_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnabled_Acs.CheckedChanged
            ' Enabling is refreshed before DataChanged is raised, so listeners that read values
            ' see the controls already in their new enabled state.
            SetControlEnabled(chkEnabled_Acs.Checked)
            RaiseEvent DataChanged(Me)
        End Sub

        '=======================================================
        'Service     : 見開き/分割コピーが変更されたときに発生します。
        '
        'Argument    : 
        '            : 
        '
        'Return      : 
        '=======================================================
        Private Sub rdoSpread_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSpread_Acs.CheckedChanged
            ' The radio handlers re-evaluate enabling because switching to or from "Book" changes
            ' whether grpMode is usable.
            SetControlEnabled(chkEnabled_Acs.Checked)
            RaiseEvent DataChanged(Me)
        End Sub

        '=======================================================
        'Service     : 見開き/分割コピーが変更されたときに発生します。
        '
        'Argument    : 
        '            : 
        '
        'Return      : 
        '=======================================================
        Private Sub rdoSeparation_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSeparation_Acs.CheckedChanged
            SetControlEnabled(chkEnabled_Acs.Checked)
            RaiseEvent DataChanged(Me)
        End Sub

        '=======================================================
        'Service     : 綴じ方向が変更されたときに発生します。
        '
        'Argument    : 
        '            : 
        '
        'Return      : 
        '=======================================================
        Private Sub rdoRight_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoRight_Acs.CheckedChanged
            SetControlEnabled(chkEnabled_Acs.Checked)
            RaiseEvent DataChanged(Me)
        End Sub

        '=======================================================
        'Service     : 綴じ方向が変更されたときに発生します。
        '
        'Argument    : 
        '            : 
        '
        'Return      : 
        '=======================================================
        Private Sub rdoLeft_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoLeft_Acs.CheckedChanged
            SetControlEnabled(chkEnabled_Acs.Checked)
            RaiseEvent DataChanged(Me)
        End Sub

        '=======================================================
        'Service     : コピー種類が変更されたときに発生します。
        '
        'Argument    : 
        '            : 
        '
        'Return      : 
        '=======================================================
        Private Sub rdoFrontCover_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoFrontCover_Acs.CheckedChanged
            SetControlEnabled(chkEnabled_Acs.Checked)
            RaiseEvent DataChanged(Me)
        End Sub

        '=======================================================
        'Service     : コピー種類が変更されたときに発生します。
        '
        'Argument    : 
        '            : 
        '
        'Return      : 
        '=======================================================
        Private Sub rdoFrontBackCover_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoFrontBackCover_Acs.CheckedChanged
            SetControlEnabled(chkEnabled_Acs.Checked)
            RaiseEvent DataChanged(Me)
        End Sub

        '=======================================================
        'Service     : 折り目消し幅が変更されたときに発生します。
        '
        'Argument    : 
        '            : 
        '
        'Return      : 
        '=======================================================
        Private Sub ctlCenter_DataChanged(ByVal sender As Object) Handles ctlCenter.DataChanged
            ' Width edits inside ctlCenter are forwarded as this control's DataChanged, so
            ' listeners only need to subscribe to this control.
            SetControlEnabled(chkEnabled_Acs.Checked)
            RaiseEvent DataChanged(Me)
        End Sub

#End Region



        ''' <summary>
        ''' Reports only the checkbox state, without the "Divide_Page" handling that GetData and
        ''' CreateValueList apply.
        ''' </summary>
        Public Function isEnable() As Boolean
            Return chkEnabled_Acs.Checked
        End Function

#End Region

    End Class

End Namespace
