' Collects a crypto key in a modal form: callers read and write it through Key, toggle a second
' confirmation box with EnableConfirm, and treat DialogResult.OK as acceptance. The OK handler
' closes the form with OK only once the confirmation check, when enabled, has passed.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.Main.ResObj
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Common

Namespace GUI.Main.FileIO
Public Class FInputCryptoKey
    Public Sub New(ByVal _HelpFolderPath As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        myInit(_HelpFolderPath)

    End Sub

    ''' <summary>
    ''' Applies the shared form layout, wiring the OK and Cancel buttons, tooltip and help provider
    ''' to the given help folder.
    ''' </summary>
    Private Sub myInit(ByVal _HelpFolderPath As String)

        ' アドミンツールのフォームスタイルに設定
        CFormUtility.SetFormStyle(Me, CFormUtility.FormSizeType.Size_400_180, btnOK, btnCancel, Nothing, _
                                  ToolTip1, HelpProvider1, _HelpFolderPath, True, False, True)

    End Sub

    Public Property Key() As String
        Get
            Return txtPassword.Text
        End Get
        Set(ByVal value As String)
            txtPassword.Text = value
        End Set
    End Property

    Public Property EnableConfirm() As Boolean
        Get
            Return txtPasswordConfirm.Visible
        End Get
        Set(ByVal value As Boolean)
            ' The confirmation box and its label are shown or hidden together, and this same
            ' visibility later decides whether OK compares the two entries.
            txtPasswordConfirm.Visible = value
            lblPasswordConfirm_Acs.Visible = value
        End Set
    End Property

    Private Sub FInputCryptoKey_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    End Sub

    Private Sub FInputCryptoKey_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked

        CFormUtility.DoShowHelp(Me, HelpProvider1)

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' String.Equals compares ordinally and case-sensitively, so "abc" against "ABC" is
        ' rejected, while two empty boxes match.
        If txtPasswordConfirm.Visible Then

            ''確認パスワードがONの場合、パスワードが一致しているか確認

            If Not txtPassword.Text.Equals(txtPasswordConfirm.Text) Then

                ''「入力して下さい」ダイアログを表示
                Dim mMessageBox As New CMessageBox("")
                mMessageBox.ShowErrorMsg("GUI.Main.FileIO.FInputCryptoKey.PasswordError", "")
                ' btnOK has no DialogResult of its own, so the dialog stays open for re-entry.
                Return

            End If

            Me.DialogResult = DialogResult.OK

        Else

            ' With confirmation hidden, any text, including an empty one, is accepted.
            Me.DialogResult = DialogResult.OK

        End If

    End Sub

End Class
End Namespace
