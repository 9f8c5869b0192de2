' Edits the SMB transfer settings (host, folder, user ID and password) through four text boxes.
' ObjectToGUI copies a settings object into the boxes, and GUIToObject writes the box contents
' back onto the object field for field. InitControl binds each box to its definition item, label,
' required-field label and tooltip. The browse button opens a network folder dialog and splits the
' chosen path into host and folder text.
Namespace GUI.Setting.Address.UserControl
Public Class UCtlSmb

    Public Sub New()
        InitializeComponent()
        myInit()
    End Sub

#Region "　独自のコード"
    ''' <summary>
    ''' 初期化処理を行います。
    ''' </summary>
    Private Sub myInit()

    End Sub

    ''' <summary>
    ''' ＳＭＢモードの設定値をＧＵＩへ表示します。
    ''' </summary>
    ''' <param name="objSmbMode">[IN]SMBモード</param>
    Public Sub ObjectToGUI(ByVal objSmbMode As DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter.CSmbMode)
        With objSmbMode
            txtHost.Text = .Host
            txtFilePath.Text = .Folder
            txtUserID.Text = .User
            txtPassword.Text = .Password
        End With
    End Sub
    ''' <summary>
    ''' ＳＭＢモードの設定値を取得します。
    ''' </summary>
    ''' <param name="objSmbMode">[IN]SMBモード</param>
    Public Sub GUIToObject(ByRef objSmbMode As DRADEVIO.bt.psa.v2.DataObject.Device.Address.Parameter.CSmbMode)
        With objSmbMode
            ' Properties are set on the passed object itself, so the caller's instance is updated.
            .Host = txtHost.Text
            .Folder = txtFilePath.Text
            .User = txtUserID.Text
            .Password = txtPassword.Text
        End With
    End Sub
    ''' <summary>
    ''' コントロールを初期化します。
    ''' </summary>
    ''' <param name="objDefine">[IN]定義データ</param>
    ''' <param name="objLabelNecessary">[IN]必須ラベル</param>
    ''' <param name="objToolTip">[IN]ツールチップ</param>
    Public Sub InitControl(ByVal objDefine As Plugin.GsLpPh20Plugin.Define.Objects.Address.Parameter.Abbr.CSmbMode, _
                           ByRef objLabelNecessary As System.Windows.Forms.Label, _
                           ByRef objToolTip As System.Windows.Forms.ToolTip)
        ' All four boxes share the same required-field label and tooltip.
        txtHost.InitControl(objDefine.Host, GUI.UserComponent.PsaInputText.ControlType.All, lblHost_Acs, objLabelNecessary, objToolTip)
        txtFilePath.InitControl(objDefine.Folder, GUI.UserComponent.PsaInputText.ControlType.All, lblFilePath_Acs, objLabelNecessary, objToolTip)
        txtUserID.InitControl(objDefine.User, GUI.UserComponent.PsaInputText.ControlType.All, lblUserID_Acs, objLabelNecessary, objToolTip)
        txtPassword.InitControl(objDefine.Password, GUI.UserComponent.PsaInputText.ControlType.All, lblPassword_Acs, objLabelNecessary, objToolTip)
    End Sub
    ''' <summary>
    ''' 参照ボタン押下イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnBrowse_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse_AcsD.Click
        NetworkBrowseProcess()

    End Sub
    ''' <summary>
    ''' ネットワーク参照時の処理
    ''' </summary>
    Private Sub NetworkBrowseProcess()
        Dim strHostAry() As String
        Dim path As String
        ' Any exception from the dialog call or the path handling is caught and ignored, so boxes
        ' already updated keep their new text.
        Try
            path = ""
            ' Returns without touching the boxes when the dialog reports failure or gives back no
            ' path.
            If Not GUI.Common.CDialog.GetNetworkFolder(Library.CResource.GetResource("Message_SelectNetworkFolder", "", ""), Me.Handle.ToInt32(), GUI.Common.CDialog.GET_NETWORK_FOLDER.NETWORK_FOLDER, path) Then
                Return
            End If
            If path = "" Then
                Return
            End If
            ' VB strings have no escapes, so this tests for a leading double backslash. Removing
            ' one character turns \\srv\share into \srv\share.
            If path.IndexOf("\\") = 0 Then
                path = path.Remove(1, 1)
            End If
            ' Splitting \srv\share\dir on backslashes gives "", "srv", "share" and "dir". The
            ' first non-empty entry among the first three becomes the host, here srv. If none is
            ' found, the host box keeps its previous text.
            strHostAry = path.Split("\")
            If strHostAry.GetUpperBound(0) >= 0 Then
                If strHostAry(0) <> "" Then
                    txtHost.Text = strHostAry(0)

                ElseIf strHostAry.GetUpperBound(0) >= 1 Then
                    If strHostAry(1) <> "" Then
                        txtHost.Text = strHostAry(1)
                    ElseIf strHostAry.GetUpperBound(0) >= 2 Then
                        If strHostAry(2) <> "" Then
                            txtHost.Text = strHostAry(2)
                        End If
                    End If
                End If
            End If
            ' When the host starts at index 0 or 1, the folder is whatever follows it. For
            ' \srv\share\dir that is Remove(0, 1 + 3), giving \share\dir, while a bare \srv leaves
            ' nothing and becomes a single backslash. Otherwise the folder box is left unchanged.
            If path.IndexOf(txtHost.Text) = 0 Or path.IndexOf(txtHost.Text) = 1 Then
                txtFilePath.Text = path.Remove(0, path.IndexOf(txtHost.Text) + txtHost.Text.Length)
                If txtFilePath.Text = "" Then
                    txtFilePath.Text = "\"
                End If
            End If
        Catch ex As Exception
        Finally

        End Try
    End Sub
#End Region


End Class
End Namespace
