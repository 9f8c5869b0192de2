' Dialog that lists the IP filtering templates held by the device view and returns a copy of the
' one the user picks. The constructor runs myInit, which sets the form style and builds the two
' list columns. Load then calls DispList to fill the rows. DispList marks the default template
' with "*" and preselects it. Each row's Tag holds its position in the template list, and
' btnOK_Click uses that position to fetch the template again. The OK button is enabled only while
' a row is selected, and double-click and Alt+F4 go through the OK and Cancel buttons.
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.GUI.MdiChild.AdminSetting.Network.Template.CParameterInfo
Imports DRADEVIO.bt.psa.v2.Plugin.InterfaceDefine.Template

Namespace GUI.MdiChild.AdminSetting.Network.Template
Public Class FList

    Public Sub New(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As DataObject.CDevice)
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。
        myInit(_ParameterInfo, _DeviceInfo)
    End Sub

#Region " 変数定義 "
    ''' <summary>
    ''' Column indexes passed to CListColumn: the number column comes first, then the template name
    ''' column.
    ''' </summary>
    Private Const SUBITEM_NUMBER As Integer = 0
    Private Const SUBITEM_NAME As Integer = 1

    'パラメータ
    Private myParameterInfo As CParameterInfo

    'デバイス情報
    Private myDeviceInfo As DataObject.CDevice

    '共通メッセージボックス
    Private myMessageBox As Library.CMessageBox

    'リスト項目
    Private myListColumnCollection As MainControl.CListView.CListColumnCollection

    '設定したテンプレート
    Private myTemplate As CIPFilteringTemplate

#End Region

#Region " プロパティ定義 "
    '設定したテンプレート
    Public ReadOnly Property SelectedTemplate() As CIPFilteringTemplate
        Get
            ' Stays Nothing until OK is accepted, because myInit clears it and only btnOK_Click
            ' sets it, so callers should read it only after DialogResult.OK.
            Return myTemplate
        End Get
    End Property
#End Region

#Region " イベント "

    '初期化
    Private Sub myInit(ByVal _ParameterInfo As CParameterInfo, ByVal _DeviceInfo As DataObject.CDevice)

        myParameterInfo = _ParameterInfo
        myDeviceInfo = _DeviceInfo

        '共通メッセージボックスの作成
        myMessageBox = New Library.CMessageBox(myParameterInfo.MessageBoxTitle)

        '設定したテンプレート
        myTemplate = Nothing

        'コントロールの初期化
        Library.CFormUtility.SetFormStyle(Me, Library.CFormUtility.FormSizeType.Size_600_440, btnOK, btnCancel, Nothing, ttlSelect, hlpSelect, myParameterInfo.HelpFolderPath, True, False, True)
        InitListView()

    End Sub

    'ページ読み込み時
    Private Sub FList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '一覧の作成
        DispList()
    End Sub

    'OKボタン
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' SetEnabledButtons keeps OK disabled while nothing is selected, so SelectedItems(0)
        ' exists here. Tag is the zero-based position string that DispList wrote.
        Dim myIndex As Integer = CInt(lstTemplate.SelectedItems(0).Tag)
        ' GetTemplate is called again rather than cached, so the index is only valid if the
        ' template list has not changed since DispList ran.
        myTemplate = myParameterInfo.FDeviceView.GetTemplate().IPFilteringTemplateList(myIndex).Copy

        '処理を完了。
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    'キャンセルボタン
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        '処理を中止。
        DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    'リスト選択時
    Private Sub lstAuthTemplate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTemplate.SelectedIndexChanged
        'ボタン状態の設定
        SetEnabledButtons()
    End Sub

    'リストダブルクリック時
    Private Sub lstAuthTemplate_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTemplate.DoubleClick
        'OKボタンの押下処理
        btnOK.PerformClick()
    End Sub

    'キーダウン時
    Private Sub FList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Alt+F4 goes through btnCancel, so it ends with the same Cancel result as the button.
        If e.Alt() = True Then

            'キャンセルボタンと同じ処理
            If e.KeyCode = Windows.Forms.Keys.F4 Then
                'キャンセルボタンの押下処理
                btnCancel.PerformClick()
            End If

        End If

    End Sub

    'ヘルプリンクラベルのクリック時
    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        '中央ヘルプ処理を呼び出し
        Library.CFormUtility.DoShowHelp(Me, hlpSelect)
    End Sub

#End Region

#Region " private関数 "

    'Listview初期化
    Private Sub InitListView()

        'カラム作成
        CreateListColumns()

        'コントロールのスタイルを標準化する
        Library.CFormUtility.SetListViewStyle(lstTemplate, Nothing, Nothing, False)

        'カラムリセット
        ResetListColumns()

    End Sub

    'カラムの作成
    Private Sub CreateListColumns()

        ' A new collection is built each time, so calling this again does not pile up duplicate
        ' column definitions.
        myListColumnCollection = New MainControl.CListView.CListColumnCollection

        With myListColumnCollection
            'カラム数の設定（カラム削除、カラム追加）
            .Add(New MainControl.CListView.CListColumn(SUBITEM_NUMBER, Library.CResource.GetResource("ListColumn_No", "", ""), 40, HorizontalAlignment.Center, True))
            .Add(New MainControl.CListView.CListColumn(SUBITEM_NAME, Library.CResource.GetResource("ListColumn_TemplateName", "", ""), -2, HorizontalAlignment.Left, True))
        End With

    End Sub

    'カラムのリセット
    Private Sub ResetListColumns()

        With lstTemplate
            ' ListView.Clear removes columns as well as items, which is why every column from the
            ' collection is added back afterwards.
            .Clear()

            Dim LCol As MainControl.CListView.CListColumn
            For Each LCol In myListColumnCollection
                LCol.AddColumn(.Columns)
            Next
        End With

    End Sub

    'リスト項目の表示
    Private Sub DispList()

        ' A value of -1 means no template is flagged as the default, so no row is preselected.
        Dim DefaultIndex As Integer = -1

        Dim DispCnt As Integer = 0

        '一覧をクリア
        With lstTemplate
            .BeginUpdate()
            .Items.Clear()
            ' The sorter is removed so rows stay in list order, which keeps each row's position
            ' equal to its Tag index.
            .ListViewItemSorter = Nothing

            'テンプレート一覧
            If myParameterInfo.FDeviceView.GetTemplate().IPFilteringTemplateList IsNot Nothing Then

                'リストの項目を作成
                Dim myTemplate As CIPFilteringTemplate
                For Each myTemplate In myParameterInfo.FDeviceView.GetTemplate().IPFilteringTemplateList
                    Dim LNumberText As String
                    ' The shown number is one-based while Tag is zero-based; the third template
                    ' shows "3" (or "3*" if it is the default) and gets Tag "2".
                    LNumberText = (DispCnt + 1).ToString

                    'デフォルトのテンプレートの場合
                    If myTemplate.IsDefault = True Then
                        '「*」を付ける
                        LNumberText &= "*"
                        ' If several templates are flagged as default, the last one wins the
                        ' preselection.
                        DefaultIndex = DispCnt
                    End If

                    Dim myLstItem As ListViewItem = .Items.Add(LNumberText)
                    With myLstItem
                        .SubItems.Add(myTemplate.TemplateName)
                        ' Stored as text, and btnOK_Click converts it back with CInt to index
                        ' IPFilteringTemplateList.
                        .Tag = DispCnt.ToString
                    End With
                    DispCnt = DispCnt + 1
                Next
            End If
            .EndUpdate()

            'デフォルト設定対象がある場合
            If DefaultIndex <> -1 Then
                ' Selection is set after EndUpdate so the default row is highlighted on the
                ' finished list; the explicit SetEnabledButtons call below covers the case with no
                ' default.
                .Items(DefaultIndex).Selected = True
            End If

        End With

        'ボタン状態の設定
        SetEnabledButtons()

    End Sub

    'ボタン状態の設定
    Private Sub SetEnabledButtons()

        '選択項目がない場合、OKボタン不活性
        If lstTemplate.SelectedItems.Count = 0 Then
            ' Disabled OK also blocks the double-click path, since PerformClick does not raise
            ' Click on a disabled button.
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If

    End Sub

#End Region

End Class
End Namespace
