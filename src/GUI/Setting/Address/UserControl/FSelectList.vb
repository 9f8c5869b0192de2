' A modal selection dialog that copies the columns and rows of a caller's ListView into its own
' list, highlights the row whose ID matches a preset value, and returns the ID of the row the user
' confirms. The constructor stores the parameter and device info, picks a help topic by DataType,
' styles the form and copies the column headers. The Load handler then copies the rows and looks
' for the preset row. SelectedID must therefore be set before the form is shown for that row to be
' highlighted, and it is read back after an OK result.
Imports DRADEVIO.bt.psa.v2
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library
Imports System.Windows.Forms

Namespace GUI.Setting.Address.UserControl
Public Class FSelectList

#Region "Enum"

    ''' <summary>
    ''' データリスト区分
    ''' </summary>
    Public Enum DataType
        ''' <summary>
        ''' In the shown code these values only decide which help topic the dialog opens.
        ''' </summary>
        SelectBoxFromDial = 0
        SelectBoxFromProgram = 1
        SelectDial = 2
        SelectGroup = 3
    End Enum

#End Region

#Region "Member"

    ''' <summary>パラメータ情報</summary>
    Private myParameterInfo As CParameterInfo

    ''' <summary>選択したMFPの情報</summary>
    Private myDeviceInfo As DataObject.CDevice

    ''' <summary>呼出元のリストビュー</summary>
    Private myListView As ListView

    ''' <summary>メッセージボックス</summary>
    Private myMessageBox As CMessageBox

    ''' <summary>選択したアイテムのデータ</summary>
    Private mySelectedID As String

    ''' <summary>選択したアイテムの名称</summary>
    Private mySelectedName As String

    ''' <summary>画面タイトル</summary>
    Private myTitle As String

    ''' <summary>選択アイコン</summary>
    Private Const ITEM_SELECTED As Integer = 0

    ''' <summary>アイテムID</summary>
    Private Const ITEM_ID As Integer = 1

#End Region

#Region "Init"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal _Parent As Form, ByVal _ParameterInfo As CParameterInfo, _
                   ByVal _DeviceInfo As DataObject.CDevice, _
                   ByVal _ListView As ListView, ByVal _TitleResource As String, _
                   ByVal _ParentType As DataType)

        ' この呼び出しは、Windows フォーム デザイナーで必要です。
        Me.InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        myInit(_Parent, _ParameterInfo, _DeviceInfo, _ListView, _TitleResource, _ParentType)

    End Sub

    ''' <summary>
    ''' 初期処理
    ''' </summary>
    Private Sub myInit(ByVal _Parent As Form, ByVal _ParameterInfo As CParameterInfo, _
                       ByVal _DeviceInfo As DataObject.CDevice, _
                       ByVal _ListView As ListView, ByVal _TitleResource As String, _
                       ByVal _ParentType As DataType)

        '----------------------------------------------
        ' Paramete保存
        '----------------------------------------------
        ' パラメータ情報
        myParameterInfo = _ParameterInfo

        ' 選択したMFPの情報
        myDeviceInfo = _DeviceInfo

        ' メッセージボックス
        myMessageBox = New CMessageBox(myParameterInfo.MessageBoxTitle)

        '------------------------
        'ヘルプファイルの指定
        '------------------------
        Select Case _ParentType
            ' A DataType outside these four cases leaves the help keyword unset.
            Case DataType.SelectDial
                HelpProvider1.SetHelpKeyword(Me, "/data/ABU2_addressPEdit.html#abbrSelect")
            Case DataType.SelectGroup
                HelpProvider1.SetHelpKeyword(Me, "/data/ABU2_addressPEdit.html#groupSelect")
            Case DataType.SelectBoxFromDial
                HelpProvider1.SetHelpKeyword(Me, "/data/ABU2_addressEdit.html#boxSelect")
            Case DataType.SelectBoxFromProgram
                HelpProvider1.SetHelpKeyword(Me, "/data/ABU2_addressPEdit.html#boxSelect")
        End Select

        '------------------------
        'フォームのデフォルト設定
        '------------------------
        CFormUtility.SetFormStyle(Me, CFormUtility.FormSizeType.Size_600_440, _
                          btnOK, btnCancel, Nothing, ToolTip1, HelpProvider1, _
                          myParameterInfo.HelpFolderPath, True, False, True)

        '画面中央に設定
        CFormUtility.SetFormPosition(_Parent, Me)

        ' ListView
        myListView = _ListView

        ' Single selection with full-row select means that, after a valid choice, SelectedItems(0)
        ' in the OK handler is the one chosen row.
        lstRecord.View = View.Details
        lstRecord.MultiSelect = False
        lstRecord.GridLines = True
        lstRecord.CheckBoxes = False
        lstRecord.HideSelection = False
        lstRecord.HeaderStyle = ColumnHeaderStyle.Nonclickable
        lstRecord.FullRowSelect = True
        lstRecord.HoverSelection = False

        Dim i As Integer
        ' Only header text, width and alignment are copied. DispListView later adds one sub-item
        ' per column, so the row layout depends on this same column count.
        For i = 0 To myListView.Columns.Count - 1
            ' 列の設定
            lstRecord.Columns.Add(myListView.Columns(i).Text, myListView.Columns(i).Width, myListView.Columns(i).TextAlign)
        Next

        ' The designer texts of the form, lblMessage and lblData are used as format strings, and
        ' this resource text fills their {0} placeholder.
        myTitle = CResource.GetResource(_TitleResource, "", "")

        '----------------------------------------------
        ' タイトル設定
        '----------------------------------------------
        Me.Text = String.Format(Me.Text, myTitle)
        lblMessage.Text = String.Format(lblMessage.Text, myTitle)
        lblData.Text = String.Format(lblData.Text, myTitle)

    End Sub

#End Region

#Region "Propertry"

    ''' <summary>
    ''' 選択したリストのID
    ''' </summary>
    Public Property SelectedID() As String
        Get
            Return mySelectedID
        End Get
        Set(ByVal Value As String)
            mySelectedID = Value
        End Set
    End Property

#End Region

#Region "Method"

#Region "event handler"

    ''' <summary>
    ''' 画面ロード時
    ''' </summary>
    Private Sub FSelectBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ListView表示
        DispListView()

        ' 選択されているレコードの表示
        FoundSelectRow()

    End Sub

    ''' <summary>
    ''' キャンセル処理
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Setting DialogResult closes the modal form. The result is No rather than Cancel, so
        ' callers have to test for OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub

    ''' <summary>
    ''' OK処理
    ''' </summary>
    Private Sub btnOK_Acs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        With lstRecord

            ' 未選択チェック
            If .SelectedIndices.Count < 1 Then
                ' Returning without setting DialogResult keeps the dialog open so the user can
                ' still pick a row.
                myMessageBox.ShowErrorMsg("Error_NoSelectItem", "")
                Return
            End If

            With .SelectedItems(0)
                ' Column 1 holds the record ID; column 0 only carries the selection marker text.
                mySelectedID = .SubItems(ITEM_ID).Text
            End With

        End With

        ' 正常終了
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' FormKeyDown
    ''' </summary>
    Private Sub FSelectBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Alt+F4 is routed through the Cancel button, so closing this way gives the same No result
        ' as pressing Cancel.
        If e.Alt AndAlso e.KeyCode = Keys.F4 Then   ' ALT + F4 負荷低減策
            btnCancel.PerformClick()                ' ALT + F4 負荷低減策
        End If
    End Sub

    ''' <summary>
    ''' リストダブルクリック処理
    ''' </summary>
    Private Sub lstRecord_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRecord.DoubleClick
        ' A double-click goes through the OK handler, so the same no-selection check applies.
        btnOK.PerformClick()
    End Sub

    ''' <summary>
    ''' helpリンク押下
    ''' </summary>
    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        CFormUtility.DoShowHelp(Me, Me.HelpProvider1)
    End Sub

#End Region

    ''' <summary>
    ''' ListView表示
    ''' </summary>
    Private Sub DispListView()

        ' Clearing first keeps a repeated load from duplicating rows.
        lstRecord.Items.Clear()

        Dim i, j As Integer

        With myListView
            If .Items.Count > 0 Then
                ' データが存在する場合
                For i = 0 To .Items.Count - 1
                    ' Sub-item 0 of the source row becomes the new item's text, and sub-items 1 to
                    ' Columns.Count-1 are appended. For example, with 3 columns, the source
                    ' sub-items 0, 1 and 2 become the item text plus two sub-items. Each source
                    ' row needs at least as many sub-items as there are columns.
                    With lstRecord.Items.Add(.Items(i).SubItems(ITEM_SELECTED).Text)
                        For j = 1 To myListView.Columns.Count - 1
                            With .SubItems
                                .Add(myListView.Items(i).SubItems(j).Text)
                            End With
                        Next
                    End With
                Next
            End If
        End With

    End Sub

    ''' <summary>
    ''' 初期選択行
    ''' </summary>
    Private Sub FoundSelectRow()
        Dim i As Integer

        With lstRecord

            ' 選択行をクリア
            .SelectedItems.Clear()

            ' With an empty list nothing is selected, and the OK handler reports the no-selection
            ' error.
            If .Items.Count > 0 Then
                For i = 0 To .Items.Count - 1
                    With .Items.Item(i)

                        ' 選択IDとの一致チェック
                        If .SubItems(ITEM_ID).Text = mySelectedID Then
                            ' The marker is written only into this dialog's copy, never into the
                            ' caller's ListView. Under Visual Basic string comparison, a
                            ' SelectedID of Nothing equals an empty ID text, so a row with a blank
                            ' ID would also match.
                            .SubItems(ITEM_SELECTED).Text = CResource.GetResource("EditMode_Select", "", "")
                            ' Selecting and focusing the matched row, together with HideSelection
                            ' False and the Focus call below, makes the preset choice visible at
                            ' once and lets OK confirm it unchanged.
                            .Selected = True
                            .Focused = True
                        End If
                    End With
                Next
            End If
        End With

        ' ListViewにフォーカス設定
        lstRecord.Focus()

    End Sub

#End Region

End Class
End Namespace
