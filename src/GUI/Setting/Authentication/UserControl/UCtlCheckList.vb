' Shows a checked list of permission items, keyed by resource name, and keeps each item's check
' state in a table by key. A batch starts with BeginUpdate, which empties the rows and both
' tables. SetData then appends one row per item, mapping row position to key and key to its
' starting state. EndUpdate attaches the ItemCheck handler, so user clicks update the state table.
' GetData reads a state back by key and turns it into an enabled flag. Keys must be unique within
' a batch, because Hashtable.Add throws on a repeated key.
Namespace GUI.Setting.Authentication.UserControl
Public Class UCtlCheckList
#Region "定義"
    ''' <summary>カラー印刷許可のコントロール行</summary>
    Public Const ITEM_ColorPrint As String = "ListColumn_ColorEnabled"
    ''' <summary>モノクロ印刷許可のコントロール行</summary>
    Public Const ITEM_BwPrint As String = "ListColumn_BwEnabled"
    ''' <summary>コピー許可のコントロール行</summary>
    Public Const ITEM_Copy As String = "ListColumn_CopyEnabled"
    ''' <summary>スキャン許可のコントロール行</summary>
    Public Const ITEM_Scan As String = "ListColumn_ScanEnabled"
    ''' <summary>FAX送信許可のコントロール行</summary>
    Public Const ITEM_FaxSend As String = "ListColumn_FaxEnabled"
    ''' <summary>ボックス許可のコントロール行</summary>
    Public Const ITEM_Box As String = "ListColumn_BoxEnabled"
    ''' <summary>プリント許可のコントロール行</summary>
    Public Const ITEM_Print As String = "ListColumn_PrintEnabled"
    ''' <summary>プリンタ送信許可のコントロール行</summary>
    Public Const ITEM_PrintSend As String = "ListColumn_PrinterSendEnabled"
    ''' <summary>カラー送信許可のコントロール行</summary>
    Public Const ITEM_ColorSend As String = "ListColumn_ColorSendEnabled"
#End Region

#Region "変数"
    ''' <summary>コントロール行と項目との紐付け</summary>
    Private myItemIndex As New Hashtable
    ''' <summary>チェックボックスの状態</summary>
    Private myItemState As New Hashtable
#End Region

#Region "コンストラクタ"
    ''' <summary>コンストラクタ</summary>
    ''' <remarks>設定値をインスタンスに登録します。</remarks>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub
#End Region

#Region "パラメータ設定"
    ''' <summary>更新開始</summary>
    Public Sub BeginUpdate()
        ' The rows are cleared together with the name and state tables, so the same names can go
        ' through SetData again.
        myItemIndex.Clear()
        myItemState.Clear()
        With clbList
            .BeginUpdate()
            .Items.Clear()
            .EndUpdate()
        End With
    End Sub
    ''' <summary>更新終了</summary>
    Public Sub EndUpdate()
        ' The handler is attached only here, so rows added by SetData with an initial check state
        ' do not reach clbList_ItemCheck.
        AddHandler clbList.ItemCheck, AddressOf clbList_ItemCheck
    End Sub
    ''' <summary>表示項目を設定</summary>
    ''' <param name="strItem">項目名</param>
    ''' <param name="blnEnable">機能許可</param>
    ''' <param name="objCheckBox">現在の状態</param>
    Public Sub SetData(ByVal strItem As String, ByVal blnEnable As Boolean, ByVal objCheckBox As Parameter.CCheckBox)
        ' The key for the row position is the number of rows already added; for example, the third
        ' SetData call maps 2 to its item name.
        myItemIndex.Add(myItemState.Count, strItem)

        ' An indeterminate incoming state wins over blnEnable; otherwise blnEnable alone chooses
        ' Checked or Unchecked.
        If objCheckBox.CheckState = CheckState.Indeterminate Then
            myItemState.Add(strItem, objCheckBox.CheckState)

        Else
            If blnEnable Then
                myItemState.Add(strItem, CheckState.Checked)
            Else
                myItemState.Add(strItem, CheckState.Unchecked)
            End If
        End If
        ' The row shows the localized text for the key, and its check mark starts from the state
        ' just stored.
        clbList.Items.Add(Library.CResource.GetResource(strItem, "", ""), CType(myItemState(strItem), CheckState))
    End Sub
    ''' <summary>画面の設定を取得</summary>
    ''' <param name="strItem">項目名</param>
    ''' <param name="blnEnable">設定値</param>
    ''' <param name="objCheckBox">現在の状態</param>
    Public Sub GetData(ByVal strItem As String, ByRef blnEnable As Boolean, ByRef objCheckBox As Parameter.CCheckBox)
        ' A key not given to SetData since the last BeginUpdate yields Nothing, which converts to
        ' CheckState.Unchecked.
        objCheckBox.CheckState = CType(myItemState(strItem), CheckState)
        Select Case objCheckBox.CheckState
            Case CheckState.Checked
                blnEnable = True
            ' Indeterminate counts as not enabled, but objCheckBox keeps Indeterminate so the
            ' caller can still tell it apart from Unchecked.
            Case CheckState.Indeterminate
                blnEnable = False
            Case CheckState.Unchecked
                blnEnable = False
        End Select

    End Sub
    ''' <summary>ItemのCheckの状態が変わる際に発生します</summary>
    ''' <param name="sender">イベント発生元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks>チェックボックスの状態を保持します。</remarks>
    Private Sub clbList_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
        With clbList
            ' ItemCheck fires before the list applies the change, so e.NewValue is the state the
            ' row is about to take. It is stored under the item key found through the row-to-key
            ' table.
            myItemState(CStr(myItemIndex(.SelectedIndex))) = e.NewValue
        End With
    End Sub

#End Region


End Class
End Namespace
