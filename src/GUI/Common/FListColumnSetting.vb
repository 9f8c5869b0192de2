' Dialog that lets the user show, hide and reorder the columns of a list view's column collection.
' The constructor copies the collection into the working array myListColumnInfo, and CreateList
' mirrors every entry except the first into the checked list box. The button and check handlers
' edit that array through the LIST_OFFSET mapping, then rebuild the list and restore the
' selection. OK builds a fresh collection from the array in its current order, which the caller
' then reads from ListColumnCollection.
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library.CFormUtility

Namespace GUI.Common
Partial Public Class FListColumnSetting

    Public Sub New(ByVal _ListColumnCollection As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumnCollection, ByVal _HelpFolderPath As String)
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent must run first, because myInit uses the designer-created buttons,
        ' tooltip and list box.
        myInit(_ListColumnCollection, _HelpFolderPath)

    End Sub

#Region "メンバー"
    ''' <summary>
    ''' Holds the caller's collection until OK replaces it with a new collection built from the
    ''' edited array.
    ''' </summary>
    Private myListColumnCollection As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumnCollection
    ''' <summary>
    ''' Working copy of the columns, edited in place by the buttons and checkboxes; element 0 is
    ''' never shown or moved.
    ''' </summary>
    Private myListColumnInfo() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumn
    '自身で作るリストカラムは、+1オフセット（一番左は生成時に自動生成であるため）
    Private LIST_OFFSET As Integer = 1
#End Region

#Region "初期化処理"
    'コントロール初期化
    'ListColumnCollection-編集するリストカラムコレクションを渡します
    Private Sub myInit(ByVal _ListColumnCollection As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumnCollection, ByVal _HelpFolderPath As String)
        Dim i As Integer

        SetFormStyle(Me, FormSizeType.Size_480_360, btnOK, btnCancel, Nothing, ToolTip1, HelpProvider1, _HelpFolderPath, True, False, True)

        myListColumnCollection = _ListColumnCollection
        '編集領域の生成
        '動作はリストコレクションと同じように配列で行われる
        ReDim Me.myListColumnInfo(myListColumnCollection.Count - 1)
        For i = 0 To myListColumnCollection.Count - 1
            myListColumnInfo(i) = myListColumnCollection(i)
        Next

        CreateList()
        ' Selecting the first item sets the initial button states through the SelectedIndexChanged
        ' handler.
        If clbListColumn.Items.Count > 0 Then
            clbListColumn.SelectedIndex = 0
        End If
    End Sub

    '編集終了後に呼び出し元にカラムコレクションを返す。
    Public ReadOnly Property ListColumnCollection() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumnCollection
        Get
            ' Until OK is pressed, this returns the same collection object the constructor
            ' received.
            Return myListColumnCollection
        End Get
    End Property
#End Region

#Region "リストボックス生成"
    'チェックリストボックスにリストカラム情報を設定する
    Private Sub CreateList()
        With clbListColumn
            ' Any exception here is discarded, so the list keeps whatever items were added before
            ' the failure.
            Try
                With .Items
                    .Clear()
                    Dim i As Integer
                    'Add the column information.
                    For i = LIST_OFFSET To UBound(Me.myListColumnInfo)
                        ' The second argument sets the item's checkbox from the column's
                        ' visibility.
                        .Add(Me.myListColumnInfo(i).HeaderTitle, myListColumnInfo(i).ColumnVisible)
                    Next
                End With
                'Set the enabled status of the buttons.
                SetButtonEnabled()
            Catch ex As Exception
            End Try
        End With
    End Sub
#End Region

#Region "ボタン操作イベント"
    'OK
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim col As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumnCollection
        Dim i As Integer

        '直接this.ListColumnCollectionを生成するとメモリリークするため
        '一旦テンポラリにコレクションを生成し、それをthis.ListColumnCollectionに入れる
        col = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumnCollection
        ' The array length equals the collection's Count, so every entry is copied in its edited
        ' order, including the hidden first element.
        For i = 0 To myListColumnCollection.Count - 1
            col.Add(myListColumnInfo(i))
        Next

        ' The field is replaced only after the whole new collection has been filled.
        Me.myListColumnCollection = col

        ' When the form is shown with ShowDialog, setting DialogResult closes it.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    'キャンセル
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    '「→」ボタン
    '選択項目を表示
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Try
            If clbListColumn.SelectedItems.Count > 0 Then
                Dim Index As Integer = clbListColumn.SelectedIndex
                ' The list index is shifted by LIST_OFFSET to reach the matching array element.
                myListColumnInfo(Index + LIST_OFFSET).ColumnVisible = True
                ' Rebuilding the list clears the selection, so the next line selects the same row
                ' again.
                CreateList()
                clbListColumn.SelectedIndex = Index
            End If
        Catch ex As Exception
        End Try
    End Sub

    '「←」ボタン
    '選択項目を非表示
    Private Sub btnUnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnset.Click
        Try
            If clbListColumn.SelectedItems.Count > 0 Then
                Dim Index As Integer = clbListColumn.SelectedIndex
                myListColumnInfo(Index + LIST_OFFSET).ColumnVisible = False
                CreateList()
                clbListColumn.SelectedIndex = Index
            End If
        Catch ex As Exception
            'NOP
        End Try
    End Sub

    '「↑」ボタン
    '選択項目を上へ移動
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Try
            ' A guard of SelectedIndex > 0 keeps the top row from swapping into the hidden element
            ' 0; for example, list row 2 swaps array elements 3 and 2.
            If clbListColumn.SelectedItems.Count > 0 And _
               clbListColumn.SelectedIndex > 0 Then
                Dim FromIndex As Integer = clbListColumn.SelectedIndex
                Dim ToIndex As Integer = FromIndex - 1
                Dim TmpObj As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumn

                TmpObj = myListColumnInfo(FromIndex + LIST_OFFSET)
                myListColumnInfo(FromIndex + LIST_OFFSET) = myListColumnInfo(ToIndex + LIST_OFFSET)
                myListColumnInfo(ToIndex + LIST_OFFSET) = TmpObj
                CreateList()
                ' The selection follows the moved item to its new row.
                clbListColumn.SelectedIndex = ToIndex
            End If
        Catch ex As Exception
        End Try
    End Sub

    '「↓」ボタン
    '選択項目を下へ移動
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Try
            ' With array 0..3, UBound is 3, so only rows below 2 pass; the last visible row (2)
            ' cannot move down.
            If clbListColumn.SelectedItems.Count > 0 And _
               clbListColumn.SelectedIndex < UBound(myListColumnInfo) - LIST_OFFSET Then
                Dim FromIndex As Integer = clbListColumn.SelectedIndex
                Dim ToIndex As Integer = FromIndex + 1
                Dim TmpObj As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.MainControl.CListView.CListColumn

                TmpObj = myListColumnInfo(FromIndex + LIST_OFFSET)
                myListColumnInfo(FromIndex + LIST_OFFSET) = myListColumnInfo(ToIndex + LIST_OFFSET)
                myListColumnInfo(ToIndex + LIST_OFFSET) = TmpObj
                CreateList()
                clbListColumn.SelectedIndex = ToIndex
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "リストボックスイベント"
    ''' <summary>
    ''' ItemCheck is raised before the checkbox changes, so e.NewValue is the coming state and the
    ''' array is updated to match it.
    ''' </summary>
    Private Sub clbListColumn_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbListColumn.ItemCheck
        Try
            With CType(sender, CheckedListBox)
                ' The selected row is the one mapped to the array, and nothing is updated when no
                ' row is selected.
                If .SelectedIndex <> -1 Then
                    Dim Index As Integer = .SelectedIndex
                    ' An Indeterminate state matches neither case, so it leaves visibility
                    ' unchanged.
                    Select Case e.NewValue
                        Case System.Windows.Forms.CheckState.Checked
                            myListColumnInfo(Index + LIST_OFFSET).ColumnVisible = True
                        Case System.Windows.Forms.CheckState.Unchecked
                            myListColumnInfo(Index + LIST_OFFSET).ColumnVisible = False
                    End Select
                End If
                'Set the enabled status of the buttons.
                SetButtonEnabled()
            End With
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "ヘルプ"
    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        DoShowHelp(Me, HelpProvider1)
    End Sub
#End Region

#Region "ボタン制御"
    'Handles method for item selected event for the column list. 
    'item選択変更イベント。SelectedItemsが変わるとき発生する。
    Private Sub clbListColumn_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles clbListColumn.SelectedIndexChanged
        ' Re-evaluates the buttons whenever the selection moves.
        SetButtonEnabled()
    End Sub

    'ボタンの制御をまとめる（各ボタンの有効/無効）
    Private Sub SetButtonEnabled()
        With clbListColumn
            ' Up is disabled only on the first row and Down only on the last; with no selection in
            ' an empty list, SelectedIndex -1 equals Count - 1 and Down is disabled.
            If .SelectedIndex = 0 Then
                btnUp.Enabled = False
            Else
                btnUp.Enabled = True
            End If
            If .SelectedIndex = .Items.Count - 1 Then
                btnDown.Enabled = False
            Else
                btnDown.Enabled = True
            End If
            If .SelectedItems.Count = 0 Then
                btnSet.Enabled = False
                btnUnset.Enabled = False
            Else
                ' Only one of the show/hide buttons is enabled at a time: the one that would
                ' change the selected column's current visibility.
                If myListColumnInfo(.SelectedIndex + LIST_OFFSET).ColumnVisible Then
                    btnSet.Enabled = False
                    btnUnset.Enabled = True
                Else
                    btnSet.Enabled = True
                    btnUnset.Enabled = False
                End If
            End If
        End With
    End Sub
#End Region

End Class
End Namespace
