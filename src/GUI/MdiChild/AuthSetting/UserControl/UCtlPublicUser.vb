' Wraps a public-user check box and a function-permission check list into one settings panel.
' SetData loads a flag and a CAuthUserSetting into both controls and keeps a snapshot. GetData
' writes the edited values back, or returns the snapshot when the panel is disabled. GetValue and
' GetText turn the current state into strings, and edits in either child control come out as this
' control's single DataChanged event. InitControl has to run before GetText is called on a
' disabled panel, because GetText then reads the parameter info that InitControl stores.
Namespace GUI.MdiChild.AuthSetting.UserControl
Public Class UCtlPublicUser

    ''' <summary>Delegate for data changed event.</summary>
    Public Delegate Sub DataChangedEventHandler(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>Occures when the user has modified a property. </summary>
    Public Event DataChanged As DataChangedEventHandler

    ''' <summary>
    ''' Gets or sets the Title-text.
    ''' </summary>
    Public Property TitleText() As String
        Get
            ' The title is shown by the check box itself, so setting TitleText relabels the switch
            ' that enables the permission list.
            Return Me.chkData_Acs.Text
        End Get
        Set(ByVal value As String)
            Me.chkData_Acs.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Help-text.
    ''' </summary>
    Public Property HelpText() As String
        Get
            Return Me.lblDetail.Text
        End Get
        Set(ByVal value As String)
            Me.lblDetail.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Only InitControl sets this, and GetText reads it when the control is disabled, so it stays
    ''' Nothing until InitControl runs.
    ''' </summary>
    Private myParameterInfo As CParameterInfo

    ''' <summary>覚えている元の設定有効有無</summary>
    Private myOriginalChecked As Boolean
    ''' <summary>覚えている元の設定</summary>
    Private myAuthUserSetting As DataObject.Device.UserAuth.Parameter.CAuthUserSetting

    ''' <summary>
    ''' 設定値が有効な場合に出力する文字列を取得します。
    ''' </summary>
    ''' <param name="_CheckedValue">設定値が有効な場合の表示文字列</param>
    ''' <param name="_UnCheckedValue">設定値が無効な場合の表示文字列</param>
    ''' <returns>対象項目と設定内容</returns>
    Public Function GetText(ByVal _CheckedValue As String, ByVal _UnCheckedValue As String) As String

        ' A disabled control reports the parameter info's no-setting message instead of either
        ' caller-supplied text, whatever the check box shows.
        If Me.Enabled Then
            ' IIf evaluates both arguments and returns Object, hence the cast; with the box
            ' ticked, GetText("On", "Off") returns "On".
            Return CType(IIf(Me.chkData_Acs.Checked, _CheckedValue, _UnCheckedValue), String)
        Else
            Return Me.myParameterInfo.GetNoSettingMessage
        End If

    End Function

    ''' <summary>
    ''' 設定値の順に整列されたStringを生成します。
    ''' </summary>
    ''' <param name="blnEnablePublicUser">PublicUserを利用可能にするか</param>
    ''' <param name="blnEnableColorPrint">カラー印刷を許可するか</param>
    ''' <param name="blnEnableBwPrint">白黒印刷を許可するか</param>
    ''' <param name="blnEnableCopy">コピーを許可するか</param>
    ''' <param name="blnEnableScan">スキャンを許可するか</param>
    ''' <param name="blnEnableFaxSend">ファクス送信を許可するか</param>
    ''' <param name="blnEnableBox">ボックスを許可するか</param>
    ''' <param name="blnEnablePrint">印刷を許可するか</param>
    ''' <param name="blnEnablePrintSend">プリンタ送信を許可するか</param>
    ''' <param name="blnEnableColorSend">カラー送信を許可するか</param>
    ''' <returns>イベント比較用文字列</returns>
    Public Function CreateValueList(ByVal blnEnablePublicUser As Boolean, _
                                            ByVal blnEnableColorPrint As Boolean, _
                                            ByVal blnEnableBwPrint As Boolean, _
                                            ByVal blnEnableCopy As Boolean, _
                                            ByVal blnEnableScan As Boolean, _
                                            ByVal blnEnableFaxSend As Boolean, _
                                            ByVal blnEnableBox As Boolean, _
                                            ByVal blnEnablePrint As Boolean, _
                                            ByVal blnEnablePrintSend As Boolean, _
                                            ByVal blnEnableColorSend As Boolean) As String
        ' Booleans concatenate as "True" or "False", and the result holds the public-user, copy,
        ' scan, fax-send, box and print-send arguments in that order. For example, ticked, copy
        ' on, box on and the rest off gives True,True,False,False,True,False.
        Return blnEnablePublicUser & "," & _
               blnEnableCopy & "," & _
               blnEnableScan & "," & _
               blnEnableFaxSend & "," & _
               blnEnableBox & "," & _
               blnEnablePrintSend

    End Function

    ''' <summary>
    ''' 設定値の順に整列されたStringを返します。
    ''' </summary>
    ''' <returns>設定されている値</returns>
    Public Function GetValue() As String

        With Me.clbFunctionPermission
            ' Reads the live check-box and column states rather than the snapshot, so the string
            ' reflects unsaved edits and can be compared with one built from stored settings.
            Return CreateValueList(Me.chkData_Acs.Checked, _
                                   .GetChecked("ListColumn_ColorEnabled"), _
                                   .GetChecked("ListColumn_BwEnabled"), _
                                   .GetChecked("ListColumn_CopyEnabled"), _
                                   .GetChecked("ListColumn_ScanEnabled"), _
                                   .GetChecked("ListColumn_FaxEnabled"), _
                                   .GetChecked("ListColumn_BoxEnabled"), _
                                   .GetChecked("ListColumn_PrintEnabled"), _
                                   .GetChecked("ListColumn_PrinterSendEnabled"), _
                                   .GetChecked("ListColumn_ColorSendEnabled"))
        End With

    End Function

    ''' <summary>
    ''' データを設定します。
    ''' </summary>
    ''' <param name="_AuthUserSetting">設定するオブジェクト</param>
    ''' <param name="_Checked">設定を有効にするかどうか</param>
    ''' <param name="_Enabled">設定を変更できるかどうか</param>
    Public Sub SetData(ByVal _Checked As Boolean, _
                       ByVal _AuthUserSetting As DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.Parameter.CAuthUserSetting, _
                       ByVal _Enabled As Boolean)

        ' Enabled is what GetData and GetText later test to choose between the edited values and
        ' the snapshot or the no-setting message.
        Me.Enabled = _Enabled

        'チェックの値から設定する。
        Me.chkData_Acs.Checked = _Checked
        With Me.clbFunctionPermission
            .BeginUpdate()

            .SetData("ListColumn_CopyEnabled", _AuthUserSetting.FunctionLimit.IsEnableCopy)
            .SetData("ListColumn_ScanEnabled", _AuthUserSetting.FunctionLimit.IsEnableScan)
            .SetData("ListColumn_FaxEnabled", _AuthUserSetting.FunctionLimit.IsEnableFaxSend)
            .SetData("ListColumn_BoxEnabled", _AuthUserSetting.FunctionLimit.IsEnableBox)
            .SetData("ListColumn_PrinterSendEnabled", _AuthUserSetting.FunctionLimit.IsEnablePrintSend)

            ' Set explicitly because assigning Checked above raises CheckedChanged only when the
            ' value actually changes. Without this, a list left enabled by an earlier load could
            ' stay editable while the box is unticked.
            .Enabled = _Checked

            .EndUpdate()
        End With

        ' 戻せるように記憶 
        Me.myOriginalChecked = _Checked
        ' The snapshot is taken after the controls are filled and is what GetData hands back while
        ' the control is disabled.
        Me.myAuthUserSetting = _AuthUserSetting.Copy

    End Sub

    ''' <summary>
    ''' データを取得します。
    ''' </summary>
    ''' <param name="_Checked">設定を有効にするかどうか</param>
    ''' <param name="_AuthUserSetting">設定されているオブジェクト</param>
    Public Sub GetData(ByRef _Checked As Boolean, _
                       ByRef _AuthUserSetting As DRADEVIO.bt.psa.v2.DataObject.Device.UserAuth.Parameter.CAuthUserSetting)
        ' When disabled, the caller receives the flag and function limits remembered by SetData,
        ' not whatever the controls currently show.
        If Me.Enabled Then

            _Checked = Me.chkData_Acs.Checked

            ' Only the copy, scan, fax, box and printer-send columns are read back into
            ' FunctionLimit on this path.
            With Me.clbFunctionPermission

                'FWの場合 常時設定なので、デフォルト値を True とする。
                _AuthUserSetting.ColorPrint.IsPrint = True
                _AuthUserSetting.BwPrint.IsPrint = True

                ''コピー制限
                .GetData("ListColumn_CopyEnabled", _AuthUserSetting.FunctionLimit.IsEnableCopy)
                ''スキャン制限
                .GetData("ListColumn_ScanEnabled", _AuthUserSetting.FunctionLimit.IsEnableScan)
                ''ファクス送信制限
                .GetData("ListColumn_FaxEnabled", _AuthUserSetting.FunctionLimit.IsEnableFaxSend)
                ''ボックス制限
                .GetData("ListColumn_BoxEnabled", _AuthUserSetting.FunctionLimit.IsEnableBox)
                ''ネットワーク印刷制限
                .GetData("ListColumn_PrinterSendEnabled", _AuthUserSetting.FunctionLimit.IsEnablePrintSend)

            End With

        Else
            ' 無効なので元の内容を返す 
            _Checked = Me.myOriginalChecked
            ' Only FunctionLimit is restored from the snapshot; ColorPrint, BwPrint and the other
            ' members of the passed object keep their incoming values.
            _AuthUserSetting.FunctionLimit = Me.myAuthUserSetting.FunctionLimit.Copy
        End If

    End Sub

    ''' <summary>
    ''' 操作を初期化します。
    ''' </summary>
    ''' <param name="objToolTip">情報を表示する吹き出しヘルプ用オブジェクト</param>
    Public Sub InitControl(ByRef objToolTip As System.Windows.Forms.ToolTip, _
                           ByVal objParameterInfo As CParameterInfo)

        ' Kept for GetText, which needs it for the no-setting message when the control is
        ' disabled.
        Me.myParameterInfo = objParameterInfo

        'チェックボックスの初期化
        UserComponent.CCheckBox.InitControl(Me.chkData_Acs, objToolTip)

        'チェックリストの初期化
        Me.clbFunctionPermission.InitControl(objParameterInfo)

    End Sub


    ''' <summary>
    ''' チェックボックスが変更された時に、チェックリストを設定できるように設定します。
    ''' </summary>
    Private Sub chkData_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkData_Acs.CheckedChanged

        ' The list is editable only while the public-user box is ticked, and the change is then
        ' forwarded as this control's DataChanged with itself as sender.
        Me.clbFunctionPermission.Enabled = Me.chkData_Acs.Checked

        RaiseEvent DataChanged(Me, e)

    End Sub

    ''' <summary>
    ''' Relays list edits under this control's name, so a form needs one handler to hear about both
    ''' child controls.
    ''' </summary>
    Private Sub clbFunctionPermission_DataChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles clbFunctionPermission.DataChanged

        RaiseEvent DataChanged(Me, e)

    End Sub

End Class
End Namespace
