Namespace GUI.Common
''' <summary>
''' キーワード検索ダイアログ：一覧の指定した2列の文字列にキーワードを含む次の行を選択する
''' </summary>
Public Class FFindKeyWord

    ''' <summary>共通メッセージボックス</summary>
    Private myMessageBox As Library.CMessageBox
    ''' <summary>検索対象の一覧</summary>
    Private myListView As ListView
    ''' <summary>検索対象の列（表示位置、-1は対象外）</summary>
    Private myFindColumn1 As Integer
    ''' <summary>
    ''' IsMatch skips a column past a row's subitem count just as it skips -1.
    ''' </summary>
    Private myFindColumn2 As Integer

    ''' <param name="_MessageBoxTitle">メッセージボックスのタイトル</param>
    ''' <param name="_HelpFolderPath">ヘルプフォルダ</param>
    ''' <param name="_ListView">検索対象の一覧</param>
    ''' <param name="_FindColumn1">検索対象の列１（-1は対象外）</param>
    ''' <param name="_FindColumn2">検索対象の列２（-1は対象外）</param>
    ''' <param name="_FindWord">初期表示するキーワード</param>
    Public Sub New(ByVal _MessageBoxTitle As String, ByVal _HelpFolderPath As String, ByVal _ListView As ListView, _
                   ByVal _FindColumn1 As Integer, ByVal _FindColumn2 As Integer, ByVal _FindWord As String)
        InitializeComponent()

        myMessageBox = New Library.CMessageBox(_MessageBoxTitle)
        myListView = _ListView
        myFindColumn1 = _FindColumn1
        myFindColumn2 = _FindColumn2
        Library.CFormUtility.SetFormStyle(Me, Library.CFormUtility.FormSizeType.Size_400_180, btnFind_AcsD, btnCancel, Nothing, ToolTip1, HelpProvider1, _HelpFolderPath, True, False, True)
        ' The dialog opens with the caller's keyword already filled in.
        txtKeyWord.Text = _FindWord
    End Sub

    ''' <summary>検索キーワード</summary>
    Public Property FindWord() As String
        Get
            ' Reads the live text box, so after the dialog closes the caller gets the last keyword
            ' typed.
            Return txtKeyWord.Text
        End Get
        Set(ByVal value As String)
            txtKeyWord.Text = value
        End Set
    End Property

    ''' <summary>
    ''' フォーカス行の次の行から一覧の末尾、先頭へと一巡して探し、見つかった行を選択する
    ''' </summary>
    Private Sub btnFind_AcsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind_AcsD.Click
        Dim intCount As Integer = myListView.Items.Count
        ' With no focused row, -1 makes the loop start at row 0.
        Dim intStart As Integer = -1
        ' An empty keyword or an empty list returns without any message.
        If txtKeyWord.Text = "" Or intCount = 0 Then
            Return
        End If
        If myListView.FocusedItem IsNot Nothing Then
            intStart = myListView.FocusedItem.Index
        End If
        ' For example, with 5 rows and row 3 focused, n = 1 to 5 visits rows 4, 0, 1, 2, 3. The
        ' focused row is checked last, so a repeated click moves on to the next match.
        For n As Integer = 1 To intCount
            Dim objItem As ListViewItem = myListView.Items((intStart + n) Mod intCount)
            If IsMatch(objItem, myFindColumn1) Or IsMatch(objItem, myFindColumn2) Then
                ' Clearing first leaves only the found row selected. Focusing it sets where the
                ' next search starts.
                myListView.SelectedItems.Clear()
                objItem.Selected = True
                objItem.Focused = True
                objItem.EnsureVisible()
                Return
            End If
        Next
        ' Shown only after every row, the focused one included, failed in both columns.
        myMessageBox.ShowErrorMsg("Message_FindKeyWordNotFound")
    End Sub

    ''' <summary>指定列の文字列がキーワードを含むか（大文字小文字は区別しない）</summary>
    Private Function IsMatch(ByVal objItem As ListViewItem, ByVal intColumn As Integer) As Boolean
        If intColumn < 0 Or intColumn >= objItem.SubItems.Count Then
            Return False
        End If
        ' The empty keyword never reaches here, because the click handler returns first.
        Return objItem.SubItems(intColumn).Text.IndexOf(txtKeyWord.Text, StringComparison.CurrentCultureIgnoreCase) >= 0
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without touching the list's selection.
        Me.Close()
    End Sub

End Class
End Namespace
