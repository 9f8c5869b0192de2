' A dialog edits the text of one entry in a scan setting's content list. The caller sets EditScan
' and EditIndex before showing it. The Load handler copies that entry's number and text into the
' controls. OK writes the text back into the same entry, then runs CSubjectContent.Validator on
' the whole scan, and only closes with DialogResult OK if that passes. Cancel, or Alt+F4, closes
' with Cancel without reading the text box, but text from an earlier OK attempt that failed
' validation has already been written into EditScan.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DEF = DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines

Namespace GUI.Setting.Address.SubjectContext
Public Class FContentEdit

#Region " Member Field "

#Region " Parameters Field "

    Private myParameterInfo As CParameterInfo
    Private myDeviceInfo As DataObject.CDevice
    Private myMessageBox As CMessageBox

#End Region

#Region " Original Data Field "

    ''' <summary>
    ''' The scan object is edited in place. Both the Load and OK handlers index its
    ''' ContentSettingList with myEditIndex, so it must be assigned before the form is shown.
    ''' </summary>
    Private myEditScan As DataObject.Device.AdminSetting.Permanent.CScan 'スキャン情報

    Private myOriginalScan As DataObject.Device.AdminSetting.Permanent.CScan '元のスキャン情報

#End Region

    ''' <summary>
    ''' This is the position in ContentSettingList of the entry being edited. It stays 0 unless
    ''' EditIndex is set, and it must be a valid index into that list.
    ''' </summary>
    Private myEditIndex As Integer

#End Region

#Region " Constructor "

    Public Sub New(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As DataObject.CDevice, ByVal _DefineItem As DEF.Parameter.CDefineItem)
        InitializeComponent()
        ' myInit works on controls created by InitializeComponent, so it has to run after it.
        myInit(_ParameterInfo, _DeviceInfo, _DefineItem)
    End Sub

#End Region

#Region " Public Property "

    Public Property EditScan() As DataObject.Device.AdminSetting.Permanent.CScan
        Get
            Return Me.myEditScan
        End Get
        Set(ByVal value As DataObject.Device.AdminSetting.Permanent.CScan)
            Me.myEditScan = value
        End Set
    End Property

    Public WriteOnly Property OriginalScan() As DataObject.Device.AdminSetting.Permanent.CScan
        Set(ByVal value As DataObject.Device.AdminSetting.Permanent.CScan)
            Me.myOriginalScan = value
        End Set
    End Property

    Public WriteOnly Property EditIndex() As Integer
        Set(ByVal value As Integer)
            Me.myEditIndex = value
        End Set
    End Property

#End Region

#Region " Private Method "

    Private Sub myInit(ByVal _ParameterInfo As CParameterInfo, _
                               ByVal _DeviceInfo As DataObject.CDevice, _
                               ByVal _DefineItem As DEF.Parameter.CDefineItem)

        'パラメータ情報
        Me.myParameterInfo = _ParameterInfo

        'デバイス情報
        Me.myDeviceInfo = _DeviceInfo

        'メッセージボックス
        Me.myMessageBox = New CMessageBox(Me.myParameterInfo.MessageBoxTitle)

        'フォームの共通設定
        CFormUtility.SetFormStyle(Me, CFormUtility.FormSizeType.Size_400_240, Me.btnOK, Me.btnCancel, Nothing, Me.ttlMailAddInfo, Me.hlpMailAddInfo, Me.myParameterInfo.HelpFolderPath, True, False, True)

        InitControl(_DefineItem)

    End Sub

    Private Sub InitControl(ByVal _DefineItem As DEF.Parameter.CDefineItem)

        ' The text box is configured from the define item and bound to the title label, the
        ' required-mark label and the title control passed here. ControlType.All sets what kind of
        ' input it accepts.
        Me.txtMailInfo.InitControl(_DefineItem, UserComponent.PsaInputText.ControlType.All, Me.lblTitle_Acs, Me.lblNecessary, Me.ttlMailAddInfo)
        ' The asterisk is appended after InitControl has run, matching the OK handler's rule that
        ' blank text is rejected.
        Me.lblTitle_Acs.Text = lblTitle_Acs.Text & "*"
    End Sub

    Private Sub ObjectToGUI()

        With Me.myEditScan
            ' The entry number is shown padded to two characters, e.g. "3" becomes "03". Values of
            ' two or more characters are shown unchanged.
            Me.lblNumber.Text = .ContentSettingList(myEditIndex).ContentNo.PadLeft(2, "0"c)
            Me.txtMailInfo.Text = .ContentSettingList(myEditIndex).Content
        End With

    End Sub

    ''' <summary>
    ''' Only Content is written. ContentNo and the other list entries are left as they were.
    ''' </summary>
    Private Sub GUIToObject(ByRef objScan As DataObject.Device.AdminSetting.Permanent.CScan)

        With objScan
            'メール本文
            .ContentSettingList(myEditIndex).Content = Me.txtMailInfo.Text

        End With

    End Sub

#End Region

#Region " Event "

    '******************************************************************************
    '* 機能：OKボタンクリック
    '*
    '* 引数：  －  sender  :   イベント生成元
    '*         －  e       :   イベントパラメータ
    '*
    '* 戻値：
    '******************************************************************************
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Validator fills this with a message key when its check fails, and that key is passed to
        ' ShowErrorMsg.
        Dim msgCode As String = ""
        '未入力時はエラーダイアログを表示して処理を中断する
        If Trim(txtMailInfo.Text) = "" Then
            ' Because of Trim, text made only of spaces also counts as empty. It is rejected here,
            ' before anything is written into the scan.
            Call myMessageBox.ShowErrorMsg("ValidateError_Neccesary", "")
            txtMailInfo.Focus()
            Exit Sub
        End If

        'オブジェクトにGUIの情報をセット
        Me.GUIToObject(Me.myEditScan)

        ' チェック処理
        If CSubjectContent.Validator(Me.myEditScan, msgCode) = False Then
            ' Focus returns to the text box before the error is shown, so the user can correct the
            ' text straight away.
            Me.txtMailInfo.Focus()
            '入力チェックでエラーとなった場合、メッセージを表示
            Call myMessageBox.ShowErrorMsg(msgCode, "")
            Exit Sub
        End If

        ' Setting DialogResult closes the modal form and reports OK to the caller, which can then
        ' read the updated EditScan.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    '******************************************************************************
    '* 機能：キャンセルボタンクリック
    '*
    '* 引数：  －  sender  :   イベント生成元
    '*         －  e       :   イベントパラメータ
    '*
    '* 戻値：
    '******************************************************************************
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    '******************************************************************************
    '* 機能：フォームロード
    '*
    '* 引数：  －  sender  :   イベント生成元
    '*         －  e       :   イベントパラメータ
    '*
    '* 戻値：
    '******************************************************************************
    Private Sub FSingleEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '取得した情報をGUIへ設定する
        Me.ObjectToGUI()
    End Sub

    '******************************************************************************
    '* 機能：キー押下
    '*
    '* 引数：  －  sender  :   イベント生成元
    '*         －  e       :   イベントパラメータ
    '*
    '* 戻値：
    '******************************************************************************
    Private Sub FSingleEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'Altキー付きでF4キーを押した場合
        If e.Alt = True AndAlso e.KeyCode = Keys.F4 Then
            ' Alt+F4 is routed through the Cancel button, so closing this way gives the same
            ' Cancel result as clicking Cancel.
            Me.btnCancel.PerformClick()

            Exit Sub
        End If
    End Sub

    '******************************************************************************
    '* 機能： ヘルプ押下
    '*
    '* 引数：  －  sender  :   イベント生成元
    '*         －  e       :   イベントパラメータ
    '*
    '* 戻値：
    '******************************************************************************
    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked

        '--- ヘルプ表示のメソッドが呼ばれる
        CFormUtility.DoShowHelp(Me, Me.hlpMailAddInfo)

    End Sub

#End Region

End Class
End Namespace
