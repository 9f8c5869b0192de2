' Edits the title of one entry in a scan setting's subject list through a modal dialog. The
' constructor stores its arguments, styles the form and binds the text box to its definition item.
' The caller must set EditScan and EditIndex before showing the form, because Load copies that
' entry into the controls. OK rejects a blank title, writes the text back into EditScan, runs the
' subject validator over the whole scan, and sets DialogResult to OK only when that passes; Cancel
' and Alt+F4 give Cancel.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.UserComponent.PsaInputText

Namespace GUI.Setting.Address.SubjectContext
Partial Public Class FSubjectEdit
    Inherits System.Windows.Forms.Form

#Region " Windows Form デザイナで生成されたコード "

    ''' <summary>
    ''' InitializeComponent must run before myInit, since myInit hands btnOK, btnCancel, the text
    ''' box and labels to SetFormStyle and InitControl, and they would still be Nothing otherwise.
    ''' </summary>
    Public Sub New( _
            ByVal _ParameterInfo As CParameterInfo, _
            ByVal _DeviceInfo As DataObject.CDevice, _
            ByVal _DefineItem As Define.Objects.Defines.Parameter.CDefineItem _
            )
        MyBase.New()

        'この呼び出しは、Windows.Forms フォーム デザイナで必要です。
        InitializeComponent()

        '取得したobjの値をメンバー変数に格納する。
        Call myInit(_ParameterInfo, _DeviceInfo, _DefineItem)
    End Sub

#End Region
    '***************************************************************
    ' メンバー
    '***************************************************************
    Private myParameterInfo As CParameterInfo
    Private myDeviceInfo As DataObject.CDevice
    Private myMessageBox As Library.CMessageBox
    Private myEditScan As DataObject.Device.AdminSetting.Permanent.CScan
    Private myOriginalScan As DataObject.Device.AdminSetting.Permanent.CScan
    ''' <summary>
    ''' Selects the entry of SubjectSettingList that the dialog shows and writes. It stays 0 when
    ''' the caller never sets it.
    ''' </summary>
    Private myEditIndex As Integer


    '***************************************************************
    ' プロパティ
    '***************************************************************
    Public Property EditScan() As DataObject.Device.AdminSetting.Permanent.CScan
        Get
            ' OK writes the edited title into the object held here, and the caller reads the
            ' result back through this property.
            Return myEditScan
        End Get
        Set(ByVal Value As DataObject.Device.AdminSetting.Permanent.CScan)
            myEditScan = Value
        End Set
    End Property

    Public WriteOnly Property OriginalScan() As DataObject.Device.AdminSetting.Permanent.CScan
        Set(ByVal Value As DataObject.Device.AdminSetting.Permanent.CScan)
            myOriginalScan = Value
        End Set
    End Property

    Public WriteOnly Property EditIndex() As Integer
        Set(ByVal Value As Integer)
            myEditIndex = Value
        End Set
    End Property


    '***************************************************************
    ' プライベートメソッド
    '***************************************************************
    ''-------------------------------------------------------------------------------------------
    '' メンバー初期化処理
    ''-------------------------------------------------------------------------------------------
    Private Sub myInit(ByVal _ParameterInfo As CParameterInfo, _
                       ByVal _DeviceInfo As DataObject.CDevice, _
                       ByVal _DefineItem As Define.Objects.Defines.Parameter.CDefineItem)

        '引数のオブジェクトを格納する
        myParameterInfo = _ParameterInfo
        myDeviceInfo = _DeviceInfo

        'ダイアログタイトル設定
        myMessageBox = New Library.CMessageBox(myParameterInfo.MessageBoxTitle)

        'フォームコントロール初期化
        Call CFormUtility.SetFormStyle(Me, _
                    CFormUtility.FormSizeType.Size_400_240, _
                    btnOK, btnCancel, Nothing, _
                    ttlMailAddInfo, hlpMailAddInfo, _
                    myParameterInfo.HelpFolderPath, _
                    True, False, True)

        'コントロール初期化
        Call Me.InitControl(_DefineItem)

    End Sub
    ''-------------------------------------------------------------------------------------------
    '' コントロール初期化
    ''-------------------------------------------------------------------------------------------
    Private Sub InitControl(ByVal _DefineItem As Define.Objects.Defines.Parameter.CDefineItem)
        '題名テキストボックス初期化
        Call Me.txtMailInfo.InitControl(_DefineItem, _
                                  PsaInputText.ControlType.All, _
                                  lblTitle_Acs, lblNecessary, _
                                  ttlMailAddInfo)
        ' The asterisk is appended after InitControl has set up the label, and it marks the field
        ' as required to match the blank check in OK.
        lblTitle_Acs.Text += "*"

    End Sub
    ''-------------------------------------------------------------------------------------------
    '' 設定値をコントロールに格納
    ''-------------------------------------------------------------------------------------------
    Private Sub ObjectToGUI()

        With Me.myEditScan
            ' PadLeft pads to at least two characters, so a number of "3" shows as "03", while
            ' "12" or anything longer is left unchanged.
            lblNumber.Text = .SubjectSettingList(myEditIndex).SubjectNo.PadLeft(2, "0"c)
            txtMailInfo.Text = .SubjectSettingList(myEditIndex).SubjectTitle
        End With
    End Sub

    ''-------------------------------------------------------------------------------------------
    '' コントロールの値をメンバーに格納
    ''-------------------------------------------------------------------------------------------
    Private Sub GUIToObject(ByRef objScan As DataObject.Device.AdminSetting.Permanent.CScan)
        With objScan
            ' Only the title is written back. The number shown in lblNumber is for display only.
            .SubjectSettingList(myEditIndex).SubjectTitle = txtMailInfo.Text
        End With
    End Sub

    '***************************************************************
    ' コントロールイベント
    '***************************************************************
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' This is passed to Validator, and it is the message id shown when validation fails.
        Dim msgId As String = ""

        '画面項目の入力チェック
        If Trim(txtMailInfo.Text) = "" Then
            myMessageBox.ShowErrorMsg("ValidateError_Neccesary")
            txtMailInfo.Focus()
            Exit Sub
        End If

        '値をオブジェクトに格納
        Call Me.GUIToObject(Me.myEditScan)

        If Utility.CSubjectContent.Validator(Me.myEditScan, msgId) = False Then
            txtMailInfo.Focus()
            myMessageBox.ShowErrorMsg(msgId)
            Exit Sub
        End If
        'OKでFormを閉じる
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'Cancelでフォームを閉じる
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub FSingleEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs after the caller has set EditScan and EditIndex, so the entry shown is the one
        ' chosen at that point.
        Call Me.ObjectToGUI()
    End Sub

    Private Sub FSingleEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Alt+F4 goes through the Cancel button, so closing this way returns Cancel just like
        ' clicking it.
        If e.Alt = True AndAlso e.KeyCode = Keys.F4 Then
            btnCancel.PerformClick()
        End If
    End Sub

    'ヘルプ
    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        ' Opens the help tied to hlpMailAddInfo, the same help item given to SetFormStyle.
        CFormUtility.DoShowHelp(Me, hlpMailAddInfo)
    End Sub
End Class
End Namespace
