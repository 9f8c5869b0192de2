' Hosts an admin-setting editor for three linked values: an automatic circuit-change flag, a bell
' on/off flag and a call-time choice from a combo box. InitControl is meant to run first, because
' it stores the parameter info, fills the combo, loads the resource strings that GetText builds
' its summary from, and only then hooks the combo's change handler. SetData loads an auto flag and
' a COuterTelephone into the controls, and GetData writes them back. GetValue and CreateValueList
' flatten the same three values into a comma-separated string. Edits to the two checkboxes, and to
' the combo once InitControl has hooked it, raise DataChanged to the host.
Imports DRADEVIO.bt.psa.v2.DataObject.Device.AdminSetting.Permanent.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility

Namespace GUI.MdiChild.AdminSetting.UserControl
''' <summary>
''' ユーザーコントロールクラス
''' </summary>
''' <remarks>選択型の項目を拡張するために使用してください。</remarks>
Public Class UCtlAdminTelFax

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        ' この呼び出しはコンポーネント デザイナーで必要です。
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Signature of DataChanged; every RaiseEvent in this class passes this control as sender,
    ''' never the inner checkbox or combo.
    ''' </summary>
    Public Delegate Sub DataChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)

    Private myParameterInfo As CParameterInfo                         ' パラメータ情報
    Private myAutoOnTitle As String                                   ' 自動切り替えを使用する時に使用する文字列
    Private myAutoOffTitle As String                                  ' 自動切り替えを使用しない時に使用する文字列
    Private mySoundOnTitle As String                                  ' ベルを使用する時に使用する文字列
    Private mySoundOffTitle As String                                 ' ベルを使用しない時に使用する文字列
    Private myCallTimeTitle As String                                 ' コール回数に使用する文字列
    ''' <summary>
    ''' Set only by InitControl; when True, GetText builds the full summary even while the control
    ''' is disabled.
    ''' </summary>
    Private myDispSpread As Boolean                                   ' スプレッドに表示するか否か

    '--------------------------------------------------------------------------------
    '  プロパティ定義
    '--------------------------------------------------------------------------------
    ''' <summary>
    ''' データ変更イベント
    ''' </summary>
    ''' <remarks>設定が変更された時に発生します。</remarks>
    Public Event DataChanged As DataChangedEventHandler

    Public Property TitleTextOnOff() As String
        Get
            Return chkOnOff_Acs.Text
        End Get
        Set(ByVal Value As String)
            chkOnOff_Acs.Text = Value
        End Set
    End Property

    Public Property TitleTextSound() As String
        Get
            Return chkSound_Acs.Text
        End Get
        Set(ByVal Value As String)
            chkSound_Acs.Text = Value
        End Set
    End Property

    Public Property TitleTextCallTime() As String
        Get
            Return lblCallTime_Acs.Text
        End Get
        Set(ByVal Value As String)
            lblCallTime_Acs.Text = Value
        End Set
    End Property

    Public Property HelpText() As String
        Get
            Return lblDetail.Text
        End Get
        Set(ByVal Value As String)
            lblDetail.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning Checked and SelectedValue follows normal WinForms behaviour, so a real change
    ''' fires the handlers below and raises DataChanged during loading. SelectedValue can only pick
    ''' a combo entry whose value matches CallTime, so it relies on the items InitControl filled in.
    ''' </summary>
    Public Sub SetData(ByVal _AutoCircuitChange As Boolean, ByVal _OuterTelephone As COuterTelephone)
        Me.chkOnOff_Acs.Checked = _AutoCircuitChange

        With _OuterTelephone
            Me.chkSound_Acs.Checked = .IsSound
            Me.cmbCallTime.SelectedValue = .CallTime
        End With

        '   コールタイム設定可能状態
        Call SetControlEnabled(Me.chkSound_Acs.Checked)

    End Sub

    ''' <summary>
    ''' The passed COuterTelephone is modified in place; CallTime becomes Nothing when no combo
    ''' entry is selected.
    ''' </summary>
    Public Sub GetData(ByRef _AutoCircuitChange As Boolean, ByRef _OuterTelephone As COuterTelephone)
        _AutoCircuitChange = Me.chkOnOff_Acs.Checked
        With _OuterTelephone
            .IsSound = Me.chkSound_Acs.Checked
            .CallTime = CType(Me.cmbCallTime.SelectedValue, String)
        End With

    End Sub

    ''' <summary>
    ''' Builds the readable summary from the titles loaded in InitControl. Example: auto on, bell on
    ''' and combo text 3 give AutoOnTitle, a comma, SoundOnTitle, a comma, then CallTimeTitle=3.
    ''' With the bell off, the call-time part is left out entirely. A disabled control that is not
    ''' shown in the spread returns the parameter's no-setting message instead.
    ''' </summary>
    Public Function GetText() As String
        If Me.Enabled Or myDispSpread Then
            Dim GetTextString As String = ""
            If Me.chkOnOff_Acs.Checked Then
                GetTextString = GetTextString & Me.myAutoOnTitle
            Else
                GetTextString = GetTextString & Me.myAutoOffTitle
            End If
            GetTextString = GetTextString & ", "
            If Me.chkSound_Acs.Checked Then
                GetTextString = GetTextString & Me.mySoundOnTitle
                GetTextString = GetTextString & ", " & Me.myCallTimeTitle & "=" & cmbCallTime.Text
            Else
                GetTextString = GetTextString & Me.mySoundOffTitle
            End If
            Return GetTextString
        Else
            Return myParameterInfo.GetNoSettingMessage
        End If
    End Function

    ''' <summary>
    ''' Unlike GetText, this ignores Enabled and always reports the current control state.
    ''' </summary>
    Public Function GetValue() As String
        Return CreateValueList(Me.chkOnOff_Acs.Checked, Me.chkSound_Acs.Checked, CType(Me.cmbCallTime.SelectedValue, String))
    End Function

    Public Function CreateValueList(ByVal _AutoCircuitChange As Boolean, ByVal _Sound As Boolean, ByVal _CallTime As String) As String
        Dim GetValueString As String = ""
        ' Booleans concatenate as True or False, so True, False and 5 yield True,False,5; a
        ' Nothing call time leaves the last field empty.
        GetValueString = _AutoCircuitChange & "," & _Sound
        GetValueString = GetValueString & "," & _CallTime
        Return GetValueString
    End Function

    Private Sub chkOnOff_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOnOff_Acs.CheckedChanged
        RaiseEvent DataChanged(Me, e)
    End Sub

    Private Sub chkSound_Acs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSound_Acs.CheckedChanged
        ' コールタイム設定可能状態
        Call SetControlEnabled(Me.chkSound_Acs.Checked)

        RaiseEvent DataChanged(Me, e)
    End Sub

    ''' <summary>
    ''' Attached with AddHandler at the end of InitControl rather than by Handles, so filling the
    ''' combo during InitControl does not raise DataChanged.
    ''' </summary>
    Private Sub cmbCallTime_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent DataChanged(Me, e)
    End Sub

    Private Sub SetControlEnabled(ByVal blnEnabled As Boolean)
    End Sub

    Public Sub InitControl(ByVal objDefineItem As CDefineItem, _
                           ByRef objToolTip As System.Windows.Forms.ToolTip, _
                           ByVal objParameterInfo As CParameterInfo, _
                           Optional ByVal blnDispSpread As Boolean = True)

        myParameterInfo = objParameterInfo

        ' チェックボックスの初期化（各パラメータ用）
        CCheckBox.InitControl(chkOnOff_Acs, objToolTip)
        CCheckBox.InitControl(chkSound_Acs, objToolTip)

        ' コンボボックスに項目を指定
        CFormUtility.SetComboBoxItem(cmbCallTime, CAdmin.GetCallTimeItemList)

        ' コンボボックスの初期化（コールタイム用）
        CComboBox.InitControl(objDefineItem, cmbCallTime, lblCallTime_Acs, objToolTip)

        ' Loaded once here and reused by every GetText call, so these keys decide the summary
        ' wording.
        myAutoOnTitle = CResource.GetResource("AdminAutoCircuitChangeOn", "", "")
        myAutoOffTitle = CResource.GetResource("AdminAutoCircuitChangeOff", "", "")
        mySoundOnTitle = CResource.GetResource("AdminSoundOn", "", "")
        mySoundOffTitle = CResource.GetResource("AdminSoundOff", "", "")
        myCallTimeTitle = CResource.GetResource("AdminCallTime", "", "")

        myDispSpread = blnDispSpread

        ' コールタイムのコンボボックスとイベントの関連付け
        AddHandler Me.cmbCallTime.SelectedValueChanged, AddressOf cmbCallTime_SelectedValueChanged

    End Sub

End Class
End Namespace
