' A modal dialog that edits one prefix/suffix pair inside a scan settings object. The caller
' builds it with parameter and device info, then sets EditScan and EditIndex before showing it,
' because the Load handler reads both through ObjectToGUI. OK rejects two blank fields, writes the
' text boxes into EditScan, runs CPrefixSuffix.Validator on the whole object and closes with
' DialogResult.OK only if it passes. Cancel and Alt+F4 close with DialogResult.Cancel, and the
' caller reads the edited values back through EditScan.
Option Explicit On 
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Validater
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Utility

Namespace GUI.Setting.Address.PrefixSuffix

    Public Class FSingleEdit
        Inherits System.Windows.Forms.Form

#Region "フィールド"

        ''' <summary>
        ''' Supplies the message box title and the help folder path, both read once in myInit.
        ''' </summary>
        Private myParameterInfo As CParameterInfo

        Private myDeviceInfo As v2.DataObject.CDevice

        ''' <summary>
        ''' Created in myInit and used by btnOK_Click to show validation errors.
        ''' </summary>
        Private myMessageBox As CMessageBox

        ''' <summary>
        ''' 編集するPrefix/Suffix情報
        ''' </summary>
        Private myEditScan As v2.DataObject.Device.AdminSetting.Permanent.CScan

        ''' <summary>
        ''' Prefix/Suffix情報の原本
        ''' </summary>
        Private myOriginalScan As v2.DataObject.Device.AdminSetting.Permanent.CScan

        ''' <summary>
        ''' 編集するインデックス
        ''' </summary>
        Private myEditIndex As Integer

#End Region

#Region "プロパティ"

        ''' <summary>
        ''' 編集されたスキャン情報を返す
        ''' </summary>
        Public Property EditScan() As v2.DataObject.Device.AdminSetting.Permanent.CScan
            Set(ByVal Value As v2.DataObject.Device.AdminSetting.Permanent.CScan)
                ' The form edits this very object rather than a separate one, so the caller sees
                ' its changes. If it is Nothing, ObjectToGUI fails when the form loads.
                myEditScan = Value
            End Set
            Get
                Return myEditScan
            End Get
        End Property

        ''' <summary>
        ''' 原本のスキャン情報を設定する
        ''' </summary>
        Public WriteOnly Property OriginalScan() As v2.DataObject.Device.AdminSetting.Permanent.CScan
            Set(ByVal Value As v2.DataObject.Device.AdminSetting.Permanent.CScan)
                myOriginalScan = Value
            End Set
        End Property

        ''' <summary>
        ''' 編集するインデックスを設定する
        ''' </summary>
        Public WriteOnly Property EditIndex() As Integer
            Set(ByVal Value As Integer)
                ' One index selects entries in both PrefixSettingList and SuffixSettingList, so
                ' both lists need an element at this position. It stays 0 if never set.
                myEditIndex = Value
            End Set
        End Property

#End Region

#Region "コンストラクタ"

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New(ByVal _ParameterInfo As CParameterInfo, _
            ByVal _DeviceInfo As v2.DataObject.CDevice)
            ' InitializeComponent must run before myInit, because myInit and InitControl work on
            ' the designer-created controls.
            MyBase.New()

            'この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

            'InitializeComponent() 呼び出しの後で初期化を追加します。
            myInit(_ParameterInfo, _DeviceInfo)
        End Sub

#End Region

#Region "初期処理"

#Region "Formの初期化"

        ''' <summary>
        ''' Formの初期化
        ''' </summary>
        Private Sub myInit(ByVal _ParameterInfo As CParameterInfo, _
            ByVal _DeviceInfo As v2.DataObject.CDevice)

            myParameterInfo = _ParameterInfo
            myDeviceInfo = _DeviceInfo

            ' The parameter info must not be Nothing, since its title is read here.
            myMessageBox = _
                New CMessageBox(myParameterInfo.MessageBoxTitle)

            'フォーム関連の初期化
            CFormUtility.SetFormStyle(Me, CFormUtility.FormSizeType.Size_400_240, _
                btnOK, btnCancel, Nothing, ttpEdit, HelpProvider1, _
                myParameterInfo.HelpFolderPath, True, False, True)

            'コントロールの初期化
            InitControl()
        End Sub

#End Region

#Region "コントロールの初期化"

        ''' <summary>
        ''' コントロールの初期化
        ''' </summary>
        Private Sub InitControl()

            ' Each box is set up from its definition constant, with its access label, the
            ' required-field label and the shared tooltip.
            txtPrefix.InitControl(DefDevicePermanentSetting_Scan.PrefixInfoList.PrefixInfo.Prefix, PsaInputText.ControlType.All, lblPrefix_Acs, lblNecessary, ttpEdit)
            txtSuffix.InitControl(DefDevicePermanentSetting_Scan.SuffixInfoList.SuffixInfo.Suffix, PsaInputText.ControlType.All, lblSuffix_Acs, lblNecessary, ttpEdit)

            ' An asterisk marks both fields, though the OK check only needs one of them to be
            ' non-blank.
            lblPrefix_Acs.Text = lblPrefix_Acs.Text + "*"
            lblSuffix_Acs.Text = lblSuffix_Acs.Text + "*"

        End Sub

#End Region

#End Region

#Region "オブジェクト⇔ＧＵＩ"

        ''' <summary>
        ''' オブジェクト⇒ＧＵＩの変換処理
        ''' </summary>
        Private Sub ObjectToGUI()
            '表示インデックス
            lblNumber.Text = myEditScan.PrefixSettingList(myEditIndex).Index.PadLeft(2, CType("0", Char))

            ' The number label set just before pads Index to two digits, so "3" shows as "03" and
            ' "12" stays "12".
            txtPrefix.Text = myEditScan.PrefixSettingList(myEditIndex).Prefix

            txtSuffix.Text = myEditScan.SuffixSettingList(myEditIndex).Suffix

        End Sub

        ''' <summary>
        ''' ＧＵＩ⇒オブジェクトの変換処理
        ''' </summary>
        ''' <param name="objScan">設定先のスキャン情報</param>
        Private Sub GUIToObject(ByRef objScan As v2.DataObject.Device.AdminSetting.Permanent.CScan)
            ' Writes straight into the object passed in. Since this is myEditScan, the caller's
            ' object keeps these values even if validation then fails.
            objScan.PrefixSettingList(myEditIndex).Prefix = txtPrefix.Text
            objScan.SuffixSettingList(myEditIndex).Suffix = txtSuffix.Text
        End Sub

#End Region

#Region "ボタン押下時の動作処理"

        ''' <summary>
        ''' OKボタン押下時の処理
        ''' </summary>
        Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
            ' Filled by Validator through its second argument with the message key to show.
            Dim _ActionString As String = ""          'エラー時アクションの格納

            ' 「未入力」チェック
            If Trim(Me.txtPrefix.Text) = "" And Trim(Me.txtSuffix.Text) = "" Then
                ' Trim makes whitespace-only input count as empty, so "  " in both boxes is
                ' rejected here.
                myMessageBox.ShowErrorMsg("ValidateError_Neccesary", "")
                Me.txtPrefix.Focus()
                Exit Sub
            End If

            ' The object is updated before validation because Validator checks the whole scan
            ' object, not the text boxes.
            GUIToObject(myEditScan)
            'オブジェクトへの設定値チェック
            If Not CPrefixSuffix.Validator(myEditScan, _ActionString) Then
                ' The dialog stays open so the user can correct the input and press OK again.
                myMessageBox.ShowErrorMsg(_ActionString, "")
                Exit Sub

            Else
                '全てのチェックをパスした場合、DialogResult = OKでformを閉じる
                DialogResult = System.Windows.Forms.DialogResult.OK
            End If

        End Sub

        ''' <summary>
        ''' キャンセルボタン押下時の処理
        ''' </summary>
        Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
            ' Setting DialogResult on a form shown modally closes it.
            DialogResult = System.Windows.Forms.DialogResult.Cancel
        End Sub

#End Region

#Region "Formのイベントハンドラ"

        ''' <summary>
        ''' フォーム表示時の動作
        ''' </summary>
        Private Sub FSingleEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' オブジェクト⇒ＧＵＩの変換処理
            Call ObjectToGUI()
        End Sub

        ''' <summary>
        ''' Alt+F4 is routed through the Cancel button so that this close path also returns
        ''' DialogResult.Cancel.
        ''' </summary>
        Private Sub FSingleEdit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            If e.Alt AndAlso e.KeyCode = Keys.F4 Then
                btnCancel.PerformClick()
            End If
        End Sub

        ''' <summary>
        ''' オンラインヘルプ押下処理
        ''' </summary>
        Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
            ' Opens help through the HelpProvider that SetFormStyle configured with the help
            ' folder path.
            CFormUtility.DoShowHelp(Me, HelpProvider1)
        End Sub

#End Region

    End Class
End Namespace
